Namespace Common
''' <summary>
''' 終了コード
''' </summary>
Public Enum DalrivoWlaRetrnCode
    ''' <summary>
    ''' 成功
    ''' </summary>
    Success = 0

    ''' <summary>
    ''' 接続エラー
    ''' </summary>
    ErrorConnection = 100

    ''' <summary>
    ''' 既存データ有
    ''' </summary>
    ErrorExist = 200

    ''' <summary>
    ''' データなし
    ''' </summary>
    ErrorNotExist = 210

    ''' <summary>
    ''' データエラー
    ''' </summary>
    ErrorData = 300

    ''' <summary>
    ''' 読込みエラー
    ''' </summary>
    ErrorRead = 400

    ''' <summary>
    ''' 書込みエラー
    ''' </summary>
    ErrorWrite = 401

    ''' <summary>
    ''' ビジネスロジックエラー
    ''' </summary>
    ErrorBusinessLogic = 500

    ''' <summary>
    ''' タイムアウト
    ''' </summary>
    ErrorTimeOut = 600

    ''' <summary>
    ''' その他
    ''' </summary>
    ErrorLogOutput = 999
End Enum
End Namespace
