Namespace Common
''' <summary>
''' センサーの種類
''' </summary>
Public Enum DalrivoWlaSensorType
    ''' <summary>
    ''' 温度センサー
    ''' </summary>
    Temperature = 0

    ''' <summary> 
    ''' 湿度センサー
    ''' </summary>
    Humidity = 1

    ''' <summary>
    ''' 振動センサー
    ''' </summary>
    Vibration = 2
End Enum
End Namespace
