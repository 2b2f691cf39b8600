Namespace Common
''' <summary>
''' 選択モード
''' </summary>
Public Enum DalrivoWlaSelectionMode
    ''' <summary>
    ''' 全て
    ''' </summary>
    All = 0

    ''' <summary>
    ''' 現在
    ''' </summary>
    Current = 1

End Enum
End Namespace
