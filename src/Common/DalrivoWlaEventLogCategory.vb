Namespace Common
''' <summary>
''' イベントログカテゴリー
''' </summary>
Public Enum DalrivoWlaEventLogCategory

    ''' <summary>
    ''' Values come in spaced bands with gaps, so code must not step through them by adding one.
    ''' Information at 0 is the default.
    ''' </summary>
    Information = 0

    ''' <summary>
    ''' 警告
    ''' </summary>
    Warning = 50


    ''' <summary>
    ''' データ更新
    ''' </summary>
    DataUpdate = 100
    ''' <summary>
    ''' データ書出し
    ''' </summary>
    DataExports = 200

    ''' <summary>
    ''' データ取込み
    ''' </summary>
    DataImports = 201

    ''' <summary>
    ''' システムエラー
    ''' </summary>
    SystemError = 900
End Enum
End Namespace
