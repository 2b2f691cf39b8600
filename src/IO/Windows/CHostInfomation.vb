' Collects the local host name, the OS version as "Major.Minor.Build" and the first IPv4 address
' of that host when an instance is constructed, and exposes them as settable properties of a
' Serializable class. Each lookup turns a failure into an empty string instead of an exception, so
' a failed lookup leaves "" and construction goes on.
Option Explicit On

Imports System

Namespace IO.Windows
<Serializable()> Public Class CHostInfomation

#Region "定数"

    Private Const cstrClassName As String = "CComputerInfo"

#End Region

#Region "フィールド"

    Protected mstrHostName As String = ""
    Protected mstrIpAddress As String = ""
    Protected mstrOsVersion As String = ""

#End Region

#Region "プロパティー"

    Public Property HostName() As String
        Get
            Return mstrHostName
        End Get
        Set(ByVal Value As String)
            mstrHostName = Value
        End Set
    End Property


    Public Property OsVersion() As String
        Get
            Return mstrOsVersion
        End Get
        Set(ByVal Value As String)
            mstrOsVersion = Value
        End Set
    End Property

    Public Property IpAddress() As String
        Get
            Return mstrIpAddress
        End Get
        Set(ByVal Value As String)
            mstrIpAddress = Value
        End Set
    End Property


#End Region

#Region "メソッド"

    Public Sub New()

        '' デフォルトのSTRUCTORによるインスタンスの場合、
        ''　全てのProperty値を初期化するメソッドを実行する
        mstrHostName = GetHostName()
        mstrOsVersion = GetOsVersion()
        ' The IP is looked up from the host name just read, so GetHostName has to run first.
        mstrIpAddress = GetIpAddress(mstrHostName)
        ' When the host name equals the IP text, for example when both lookups came back empty,
        ' the host name is replaced with ten dashes.
        If (mstrHostName = mstrIpAddress) Then
            mstrHostName = "----------"
        End If

    End Sub

    ''' <summary>
    ''' このコンピュータのホスト名を取得するメソッド
    ''' </summary>
    ''' <returns>[String]Computer name</returns>
    ''' <remarks></remarks>
    Protected Function GetHostName() As String
        Dim hostName As String

        Try
            hostName = System.Net.Dns.GetHostName()
        Catch ex As Exception
            hostName = ""
        End Try

        Return hostName
    End Function


    ''' <summary>
    ''' OSのバージョンを取得するメソッド
    ''' </summary>
    ''' <returns>[String]OSのバージョン</returns>
    ''' <remarks></remarks>
    Protected Function GetOsVersion() As String
        Dim osVersion As String

        Try
            ' Only three version parts are used, so Major 10, Minor 0 and Build 1234 give
            ' "10.0.1234"; the Revision part is dropped.
            osVersion = System.Environment.OSVersion.Version.Major & _
                        "." & _
                        System.Environment.OSVersion.Version.Minor & _
                        "." & _
                        System.Environment.OSVersion.Version.Build
        Catch ex As Exception
            osVersion = ""
        End Try

        Return osVersion
    End Function

    ''' <summary>
    ''' IPアドレスを取得するメソッド
    ''' </summary>
    ''' <param name="HostName">ホスト名称(規定値：ローカルのホスト名称)</param>
    ''' <returns>[String]コンピュータのIPアドレス</returns>
    ''' <remarks></remarks>
    Protected Function GetIpAddress(ByVal HostName As String) As String

        Try
            Dim addr As System.Net.IPAddress()
            addr = System.Net.Dns.GetHostAddresses(HostName)

            Dim ipv4 As String = ""
            For i As Integer = 0 To addr.Length - 1
                ' Keeps the first address whose text contains a dot, which is dotted IPv4 text,
                ' since plain IPv6 text uses colons. If there is none, the result is "".
                If (addr(i).ToString.IndexOf(".") >= 0) Then
                    ipv4 = addr(i).ToString
                    Exit For
                End If
            Next

            Return ipv4

        Catch ex As Exception
            Return ""
        End Try

    End Function

#End Region

End Class
End Namespace
