Namespace Common
''' <summary>
''' ロガーシリーズ
''' </summary>
Public Enum DalrivoWlaLoggerSeries

    ''' <summary>
    ''' KT100/KT200シリーズ
    ''' </summary>
    KT100_200 = 0

    ''' <summary>
    ''' KTx75/x95/x55シリーズ
    ''' </summary>
    KTx75_x95_x55 = 1

End Enum
End Namespace
