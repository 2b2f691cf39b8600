' Service states numbered 1 to 7; no member has the value 0, so an unset variable of this type
' matches none of them.
Namespace Common
    ''' <summary>
    ''' サービスの状態
    ''' </summary>
    Public Enum DalrivoWlaServiceStatus
        Stopped = 1

        StartPending = 2

        StopPending = 3

        Running = 4

        ContinuePending = 5

        PausePending = 6

        Paused = 7
    End Enum
End Namespace
