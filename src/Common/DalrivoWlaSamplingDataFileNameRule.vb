Namespace Common
''' <summary>
''' サンプリングデータファイル命名規則構成要素
''' </summary>
Public Enum DalrivoWlaSamplingDataFileNameRule

    ''' <summary>
    ''' なし
    ''' </summary>
    None = 0

    ''' <summary>
    ''' シリアルNo
    ''' </summary>
    SerialNo = 1

    ''' <summary>
    ''' 開始年月日時
    ''' </summary>
    SamplingStartYearMonthDayTime = 2

    ''' <summary>
    ''' 収集場所(番号)
    ''' </summary>
    SamplingLocationNumber = 3

    ''' <summary>
    ''' 収集場所
    ''' </summary>
    SamplingLocation = 4

    ''' <summary>
    ''' 保存年月日時
    ''' </summary>
    SaveDateTime = 5

    ''' <summary>
    ''' ユーザーID
    ''' </summary>
    UserID = 6

End Enum
End Namespace
