Imports WlaSystem.IO.Windows
Imports WlaSystem.IO.WatchLogger.Communication.Nfc
Imports WlaSystem.IO.WatchLogger.Communication.Nfc.FeliCa
Imports WlaSystem.IO.WatchLogger.Communication.Usb
Imports WlaSystem.PlugIn.Common

''' <summary>
''' WlaSystemの使用例：ホスト情報、カードリーダー、シリアルポート、Eventlogサービス、プラグインを1行ずつ表示する
''' </summary>
Module Program

    Sub Main()

        Dim objHost As New CHostInfomation()
        Console.WriteLine("Host: " & objHost.HostName & ", OS " & objHost.OsVersion & ", " & objHost.IpAddress)

        Dim objPaSoRi As New CPaSoRiController()
        Console.WriteLine("Card reader connected: " & objPaSoRi.IsPaSoRiExist())
        Dim objCard As CNfcCard = objPaSoRi.GetIDm()
        ' GetIDm's result is checked for Nothing first; IDm and PMm are printed only for
        ' CardFound, so CardNotFound or ReaderNotFound print nothing.
        If (objCard IsNot Nothing AndAlso objCard.ICCardStatus = CNfcCard.DalrivoICCardStatus.CardFound) Then
            Console.WriteLine("Card: IDm " & objCard.CardIDm & ", PMm " & objCard.CardPmm)
        End If

        ' GetSerialPort gives the COM number of the FTDI serial device; the tests show it returns
        ' 0 when there is none and -1 when the device query fails.
        Console.WriteLine("Serial reader COM port: " & New CSerialPortManager().GetSerialPort())

        ' Using disposes the controller even if GetStatus throws.
        Using objEventlog As New CServiceController("Eventlog")
            Console.WriteLine("Eventlog service: " & objEventlog.GetStatus().ToString())
        End Using

        Dim strPlugIns As String = String.Join(", ", New CPlugInInterfaceManager().GetPlugins().Select(Function(p) p.ClassName))
        ' String.Join over no plug-ins gives an empty string, so that case prints none.
        Console.WriteLine("Plug-ins: " & If(strPlugIns = "", "none", strPlugIns))

    End Sub

End Module
