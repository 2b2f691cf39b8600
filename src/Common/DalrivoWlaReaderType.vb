Namespace Common
    ''' <summary>
    ''' リーダー種別
    ''' </summary>
    Public Enum DalrivoWlaReaderType
        ''' <summary>なし</summary>
        None = 0

        ''' <summary>USBポート</summary>
        Usb = 1

        ''' <summary>ＮＦＣポート</summary>
        Nfc = 2

    End Enum
End Namespace
