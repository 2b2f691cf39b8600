' Stand-in for WMI's scripting locator WbemScripting.SWbemLocator, which CSerialPortManager
' creates through CreateObject; WMI is a Windows service that can't be had here. Mono's
' CreateObject finds this class by its ProgId among the assemblies beside the caller.
' Only what CSerialPortManager calls. The devices are the lines of the tab-separated file
' named by the environment variable PNP_DEVICES: ClassGuid, DeviceID, Name.

Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Namespace Global.WbemScripting
''' <summary>
''' WMIロケーター
''' </summary>
<ProgId("WbemScripting.SWbemLocator")>
Public Class SWbemLocator

    ''' <summary>
    ''' WMIへ接続する
    ''' </summary>
    Public Function ConnectServer() As SWbemServices
        Return New SWbemServices()
    End Function

End Class

''' <summary>
''' WMIサービス
''' </summary>
Public Class SWbemServices

    ''' <summary>
    ''' where句の ClassGuid = '...' に一致するデバイスを返す(デバイス表が無い時は例外)
    ''' </summary>
    Public Function ExecQuery(ByVal Query As String) As List(Of SWbemObject)
        Dim strClassGuid As String = Regex.Match(Query, "ClassGuid\s*=\s*'([^']*)'", RegexOptions.IgnoreCase).Groups(1).Value
        Dim objDevices As New List(Of SWbemObject)
        For Each strLine As String In File.ReadAllLines(Environment.GetEnvironmentVariable("PNP_DEVICES"))
            Dim strFields() As String = strLine.Split(ControlChars.Tab)
            If (strFields.Length >= 3 AndAlso String.Equals(strFields(0), strClassGuid, StringComparison.OrdinalIgnoreCase)) Then
                objDevices.Add(New SWbemObject With {.DeviceID = strFields(1), .Name = strFields(2)})
            End If
        Next
        Return objDevices
    End Function

End Class

''' <summary>
''' デバイス(Win32_PnPEntity)
''' </summary>
Public Class SWbemObject
    Public DeviceID As String
    Public Name As String
End Class
End Namespace
