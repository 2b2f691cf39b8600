Namespace Common
''' <summary>
''' 測定開始種別
''' </summary>
Public Enum DalrivoWlaSamplingStartMode

    ''' <summary>
    ''' 即時
    ''' </summary>
    Immediately = 0

    ''' <summary>
    ''' 3秒後に測定開始
    ''' </summary>
    Second3 = 1

    ''' <summary>
    ''' 5秒後に測定開始
    ''' </summary>
    Second5 = 2

    ''' <summary>
    ''' 10秒後に測定開始
    ''' </summary>
    Second10 = 3

    ''' <summary>
    ''' 15秒後に測定開始
    ''' </summary>
    Second15 = 4

    ''' <summary>
    ''' 30秒後に測定開始
    ''' </summary>
    Second30 = 5

    ''' <summary>
    ''' 日時指定
    ''' </summary>
    TimeSelect = 6
End Enum
End Namespace
