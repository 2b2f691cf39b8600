' Folder-creation rule kinds, numbered 0 to 5; the lowercase none member is 0.
Namespace Common
''' <summary>
''' フォルダ作成規則種別
''' </summary>
Public Enum DalrivoWlaCreateFolderType
    none = 0
    SerialNo_StartYearMonth = 1
    StartYearMonth_day = 2
    SerialNo = 3
    UsePlace = 4
    UserID = 5
End Enum
End Namespace
