' Finds the COM number of the first Plug and Play device, queried through WMI by the class GUID in
' the query, whose device ID starts with a fixed 25-character prefix. It returns 0 when no device
' matches or the name holds no number, and -1 when WMI fails.
Option Explicit On

Namespace IO.WatchLogger.Communication.Usb
Public Class CSerialPortManager

    Public Function GetSerialPort() As Integer

        Dim lngCOM As Long
        Dim strCOM As String = ""

        Dim objWMIService As Object
        Dim objWMI As Object
        Dim item As Object

        Try

            objWMIService = CreateObject("WbemScripting.SWbemLocator")
            objWMI = objWMIService.ConnectServer
            objWMI = objWMI.ExecQuery("Select * from Win32_PnPEntity where (ClassGuid = '{4D36E978-E325-11CE-BFC1-08002BE10318}')")

            For Each item In objWMI
                If (Left(item.deviceid, 25) = "FTDIBUS\VID_0403+PID_6001") Then
                    ' A name ending in "(COM3)" gives "COM3)" here; dropping the last character
                    ' and removing "COM" then leaves "3".
                    strCOM = Mid(item.Name, InStr(item.Name, "(COM") + 1, 10)
                    strCOM = Replace(Left(strCOM, Len(strCOM) - 1), "COM", "")
                    If IsNumeric(strCOM) = True Then
                        lngCOM = CLng(strCOM)
                    End If
                    Exit For
                End If
            Next

            Return CInt(lngCOM)

        Catch ex As Exception
            Return -1
        Finally
            objWMIService = Nothing
            objWMI = Nothing
            item = Nothing
        End Try

    End Function

End Class
End Namespace
