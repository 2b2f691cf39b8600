Namespace Common
''' <summary>
''' 言語種別
''' </summary>
Public Enum DalrivoWlaLangage
    ''' <summary>
    ''' None is 0, so an unset language means no language was chosen.
    ''' </summary>
    None = 0
    Japanese = 1
    English = 2
End Enum
End Namespace
