Namespace Common
''' <summary>
''' サンプリングデータファイルフォルダ規則構成要素
''' </summary>
Public Enum DalrivoWlaSamplingDataFolderRule

    ''' <summary>
    ''' なし
    ''' </summary>
    None = 0

    ''' <summary>
    ''' シリアルNo
    ''' </summary>
    SerialNo = 1

    ''' <summary>
    ''' 開始年月
    ''' </summary>
    SamplingStartYearMonth = 2

    ''' <summary>
    ''' 開始日
    ''' </summary>
    SamplingStartDay = 3

    ''' <summary>
    ''' 収集場所(番号)
    ''' </summary>
    SamplingLocationNumber = 4

    ''' <summary>
    ''' 収集場所
    ''' </summary>
    SamplingLocation = 5

    ''' <summary>
    ''' 保存年月日
    ''' </summary>
    SaveYearMonthDay = 6

    ''' <summary>
    ''' ユーザーID
    ''' </summary>
    UserID = 7

End Enum
End Namespace
