Imports System.Net
Imports WlaSystem.IO.Windows
Imports Xunit

''' <summary>
''' ホスト情報のテスト
''' </summary>
Public Class CHostInfomationTest

    <Fact>
    Public Sub NewReadsHostNameOsVersionAndIpv4Address()
        Dim objHost As New CHostInfomation()
        ' The first address whose text contains a dot is the IPv4 one.
        Dim strIpv4 As String = Dns.GetHostAddresses(Dns.GetHostName()).First(Function(a) a.ToString().Contains(".")).ToString()
        Dim objVersion As Version = Environment.OSVersion.Version

        ' When the host name is itself the IPv4 address, HostName is expected to be dashes.
        Assert.Equal(If(Dns.GetHostName() = strIpv4, "----------", Dns.GetHostName()), objHost.HostName)
        ' The expected version has only major, minor and build, with no revision.
        Assert.Equal(objVersion.Major & "." & objVersion.Minor & "." & objVersion.Build, objHost.OsVersion)
        Assert.Equal(strIpv4, objHost.IpAddress)
    End Sub

End Class
