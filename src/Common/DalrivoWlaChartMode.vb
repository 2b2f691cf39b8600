Namespace Common
''' <summary>
''' 	チャートモード
''' </summary>
Public Enum DalrivoWlaChartMode
    ''' <summary>
    ''' 温度サンプリングデータグラフ
    ''' </summary>

    SamplingDataOfTemperature = 0

    ''' <summary>
    ''' 温湿度サンプリングデータグラフ
    ''' </summary>
    SamplingDataOfTemperatureAndHumidity = 1

    ''' <summary>
    ''' 振動サンプリングデータグラフ
    ''' </summary>
    SamplingDataOfVib = 2

    ''' <summary>
    ''' 温度ヒストグラム
    ''' </summary>
    HistgramOfTemperature = 3

    ''' <summary>
    ''' 湿度ヒストグラム
    ''' </summary>
    HistgramOfHumidity = 4


End Enum
End Namespace
