Namespace Common
''' <summary>
''' グラフ描画色
''' </summary>
Public Enum DalrivoWlaGraphColor
    ''' <summary>
    ''' Basic色
    ''' </summary>
    Basic=0

    ''' <summary>
    ''' ロガーカラー
    ''' </summary>
    LoggerColor=1
End Enum
End Namespace
