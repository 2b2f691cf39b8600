Namespace Common
''' <summary>
''' 軸モード
''' </summary>
Public Enum DalrivoWlaAxisMode
    ''' <summary>
    ''' Y1 is 0, so an axis mode that is never assigned reads as Y1.
    ''' </summary>
    Y1 = 0
    Y2 = 1
    Y3 = 2
End Enum
End Namespace
