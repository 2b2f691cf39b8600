Namespace Common
    ''' <summary>
    ''' ロガー登録状態
    ''' </summary>
    Public Enum DalrivoWlaLoggerStatus
        ''' <summary>登録あり</summary>
        [LoggerExist] = 0
        ''' <summary>登録なし</summary>
        [LoogerNotExist] = 1
    End Enum
End Namespace
