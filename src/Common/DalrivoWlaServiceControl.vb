' Service start and stop requests, numbered 0 and 1.
Namespace Common
Public Enum DalrivoWlaServiceControl
    ''' <summary>サービス開始</summary>
    ServiceStart = 0
    ''' <summary>サービス停止</summary>
    ServiceStop = 1
End Enum
End Namespace
