Namespace Common
    ''' <summary>
    ''' 処理ステータス
    ''' </summary>
    Public Enum DalrivoWlaProcessStatus
        ''' <summary>実行中</summary>
        ProcessRunning = 0
        ''' <summary>停止中</summary>
        ProcessStop = 1
    End Enum
End Namespace
