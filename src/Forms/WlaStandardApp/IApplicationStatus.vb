Imports WlaSystem.Common
Imports WlaSystem.Functions.Logger

Namespace Forms.WlaStandardApp
    ''' <summary>
    ''' アプリケーションステータスインターフェイス
    ''' </summary>
    Public Interface IApplicationStatus

        ''' <summary>
        ''' リーダー接続確認
        ''' </summary>
        Property IsReaderConnectionCheck() As DalrivoWlaProcessStatus

        ''' <summary>
        ''' ロガー存在チェック
        ''' </summary>
        Property IsLoggerExistCheck() As DalrivoWlaProcessStatus

        ''' <summary>
        ''' ロガー稼動状態
        ''' </summary>
        Property IsLoggerProcessRunning() As DalrivoWlaProcessStatus
        ''' <summary>
        ''' Unlike the three check properties above, this holds the reader object itself, not a
        ''' DalrivoWlaProcessStatus value. It can be set as well as read.
        ''' </summary>
        Property CurrentReader() As CReader
    End Interface
End Namespace
