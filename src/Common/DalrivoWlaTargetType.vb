Namespace Common
''' <summary>
''' 対象種別
''' </summary>
Public Enum DalrivoWlaTargetType
    ''' <summary>
    ''' 対象OFF
    ''' </summary>
    TargetOff = 0
    ''' <summary> 
    ''' 対象ON
    ''' </summary>
    TargetOn = 1
End Enum
End Namespace
