Namespace Common
''' <summary>
''' 結果状態
''' </summary>
Public Enum DalrivoWlaResultStatus
    ''' <summary>
    ''' 成功
    ''' </summary>
    Success = 0

    ''' <summary>
    ''' 失敗
    ''' </summary>
    Failure = 1
End Enum
End Namespace
