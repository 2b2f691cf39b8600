Namespace Common
''' <summary>
''' 	ログデータファイル種別
''' </summary>
Public Enum DalrivoWlaLogDataFileType
    ''' <summary>
    ''' なし
    ''' </summary>
    None = 0
    ''' <summary>
    ''' These follow None as 1 to 3. None stays 0, so an unset type reads as no file.
    ''' </summary>
    H = 1
    H2 = 2
    H3 = 3

End Enum
End Namespace
