Namespace Common
''' <summary>
''' 処理種別
''' </summary>
Public Enum DalrivoWlaModeStatus
    ''' <summary>
    ''' なし
    ''' </summary>
    None = 0

    ''' <summary>
    ''' ロガー接続モード
    ''' </summary>
    LoggerConnectionMode = 1

    ''' <summary>
    ''' ファイルオープンモード
    ''' </summary>
    FileOpenMode = 2

End Enum
End Namespace
