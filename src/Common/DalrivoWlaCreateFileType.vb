' File-creation rule kinds, numbered 0 to 2; StartDateTime is the default value.
Namespace Common
''' <summary>
''' ファイル作成規則種別
''' </summary>
Public Enum DalrivoWlaCreateFileType
    StartDateTime = 0
    SerialNo_StartDateTime = 1
    UsePlaceName_StartDateTime = 2
End Enum
End Namespace
