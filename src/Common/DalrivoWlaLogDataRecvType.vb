Namespace Common
''' <summary>
''' ログデータダウンロード方式
''' </summary>
Public Enum DalrivoWlaLogDataRecvType
    ' 件数指定
    NumberSpecified = 0
    ' 差分
    Difference = 1
End Enum
End Namespace
