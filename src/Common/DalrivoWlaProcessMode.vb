Namespace Common
    ''' <summary>
    ''' 処理モード
    ''' </summary>
    Public Enum DalrivoWlaProcessMode
        ''' <summary>処理開始</summary>
        ProcessStart = 0
        ''' <summary>処理停止</summary>
        ProcessStop = 1
    End Enum
End Namespace
