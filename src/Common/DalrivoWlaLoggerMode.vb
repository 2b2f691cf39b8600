Namespace Common
''' <summary>
''' 計測モード
''' </summary>
Public Enum DalrivoWlaLoggerMode
    ''' <summary>
    ''' 温湿度計測
    ''' </summary>

    TemperatureAndHumidity = 0

    ''' <summary>
    ''' 温度計測
    ''' </summary>
    Temperature = 1

    ''' <summary>
    ''' 温湿度振動計測
    ''' </summary>
    TemperatureAndHumidityAndVib = 2

    ''' <summary>
    ''' 温度振動計測
    ''' </summary>
    TemperatureAndVib = 3

End Enum
End Namespace
