Namespace Common
''' <summary>
''' 処理関連ステータス
''' </summary>
Public Enum DalrivoWlaModeRequestStatus
    ''' <summary>
    ''' なし
    ''' </summary>
    None = 0

    ''' <summary>
    ''' データリフレッシュ
    ''' </summary>
    DataRefresh = 1

    ''' <summary>
    '''　アプリケーション設定
    ''' </summary>
    AppSettingsOpen = 2

    ''' <summary>
    ''' ロガー設定
    ''' </summary>
    LoggerSettingsOpen = 3

    ''' <summary>
    ''' ログデータオープン
    ''' </summary>
    LogDataOpen = 4

    ''' <summary>
    ''' ログデータ保存
    ''' </summary>
    LogDataSave = 5

    ''' <summary>
    ''' CSV出力(一括データ出力)
    ''' </summary>
    CsvOutput = 6

    ''' <summary>
    ''' レポートファイル印刷
    ''' </summary>
    ReportOpen = 7

    ''' <summary>
    ''' CSV出力
    ''' </summary>
    SingleDataCsvOutput = 8
End Enum
End Namespace
