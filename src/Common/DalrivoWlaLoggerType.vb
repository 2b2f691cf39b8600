Namespace Common
''' <summary>
''' ロガー機種
''' </summary>
Public Enum DalrivoWlaLoggerType

    ''' <summary>
    ''' KT100
    ''' </summary>
    KT100 = 0

    ''' <summary>
    ''' KT200
    ''' </summary>
    KT200 = 1

    ''' <summary>
    ''' KT175
    ''' </summary>
    KT175 = 2

    ''' <summary>
    ''' KT275
    ''' </summary>
    KT275 = 3

    ''' <summary>
    ''' KT195
    ''' </summary>
    KT195 = 5

    ''' <summary>
    ''' KT295
    ''' </summary>
    KT295 = 6

    ''' <summary>
    ''' KT155
    ''' </summary>
    KT155 = 7

    ''' <summary>
    ''' KT255
    ''' </summary>
    KT255 = 8

    ''' <summary>
    ''' KT175BUW
    ''' </summary>
    KT175BUW = 13

    ''' <summary>
    ''' KT275BUW
    ''' </summary>
    KT275BUW = 14
End Enum
End Namespace
