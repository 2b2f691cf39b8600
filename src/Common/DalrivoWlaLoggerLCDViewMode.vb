Namespace Common
''' <summary>
''' ロガーの画面表示
''' </summary>
Public Enum DalrivoWlaLoggerLCDViewMode
    ''' <summary>
    ''' なし
    ''' </summary>
    None = 0

    ''' <summary>
    ''' 温度
    ''' </summary>
    Temperature = 1

    ''' <summary>
    ''' 湿度
    ''' </summary>
    Humidity = 2

    ''' <summary>
    ''' 振動
    ''' </summary>
    Vib = 3

    ''' <summary>
    ''' サイクル
    ''' </summary>
    Cycle = 4
End Enum
End Namespace
