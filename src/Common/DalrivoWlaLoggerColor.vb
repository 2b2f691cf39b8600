Namespace Common
''' <summary>
''' ロガーの色
''' </summary>
Public Enum DalrivoWlaLoggerColor
    ''' <summary>
    ''' なし
    ''' </summary>
    None = 0
    ''' <summary>
    ''' 茶色
    ''' </summary>
    Brown = 1
    ''' <summary>
    ''' 赤
    ''' </summary>
    Red = 2
    ''' <summary>
    ''' オレンジ
    ''' </summary>
    Orange = 3
    ''' <summary>
    ''' 黄色
    ''' </summary>
    Yellow = 4
    ''' <summary>
    ''' 緑 
    ''' </summary>
    Green = 5
    ''' <summary>
    ''' 青
    ''' </summary>
    Blue = 6
    ''' <summary>
    ''' 紫
    ''' </summary>
    Purple = 7
    ''' <summary>
    ''' 灰色
    ''' </summary>
    Gray = 8
    ''' <summary>
    ''' 黒
    ''' </summary>
    Black = 9
End Enum
End Namespace
