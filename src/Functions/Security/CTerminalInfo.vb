Namespace Functions.Security
''' <summary>
''' 端末情報クラス
''' </summary>
Public Class CTerminalInfo
End Class
End Namespace
