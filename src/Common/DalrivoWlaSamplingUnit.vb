Namespace Common
''' <summary>
''' サンプリング間隔単位
''' </summary>
Public Enum DalrivoWlaSamplingUnit

    ' 分
    Minute = 0

    ' 秒
    Second = 1

End Enum
End Namespace
