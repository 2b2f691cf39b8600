Imports System.IO
Imports WlaSystem.IO.WatchLogger.Communication.Usb
Imports Xunit

''' <summary>
''' シリアルポート取得のテスト(WMIの代替 stubs/Wmi が読むデバイス表を PNP_DEVICES で指定する)
''' </summary>
Public Class CSerialPortManagerTest

    ''' <summary>
    ''' This is the class GUID the device query filters on; rows with any other ClassGuid are left
    ''' out.
    ''' </summary>
    Private Const cstrPortsClass As String = "{4D36E978-E325-11CE-BFC1-08002BE10318}"

    <Fact>
    Public Sub GetSerialPortGivesComNumberOfFtdiDevice()
        ' Only the second row's DeviceID starts with FTDIBUS, and its name ends in (COM7), so the
        ' result is 7.
        PointAtNewFile("PNP_DEVICES", cstrPortsClass & vbTab & "ACPI\PNP0501\1" & vbTab & "Communications Port (COM1)",
                                      cstrPortsClass & vbTab & "FTDIBUS\VID_0403+PID_6001+A5XK3RJTA\0000" & vbTab & "USB Serial Port (COM7)")

        Assert.Equal(7, New CSerialPortManager().GetSerialPort())
    End Sub

    <Fact>
    Public Sub GetSerialPortGivesZeroWithoutFtdiDeviceInPortsClass()
        ' The FTDI device sits in another class and the ports-class row is not FTDI, so the result
        ' is 0.
        PointAtNewFile("PNP_DEVICES", "{36FC9E60-C465-11CF-8056-444553540000}" & vbTab & "FTDIBUS\VID_0403+PID_6001+A5XK3RJTA\0000" & vbTab & "USB Serial Port (COM3)",
                                      cstrPortsClass & vbTab & "ACPI\PNP0501\1" & vbTab & "Communications Port (COM1)")

        Assert.Equal(0, New CSerialPortManager().GetSerialPort())
    End Sub

    <Fact>
    Public Sub GetSerialPortGivesMinusOneWhenQueryFails()
        ' A device table that does not exist makes the query throw, which GetSerialPort turns into
        ' -1.
        Environment.SetEnvironmentVariable("PNP_DEVICES", Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))

        Assert.Equal(-1, New CSerialPortManager().GetSerialPort())
    End Sub

End Class
