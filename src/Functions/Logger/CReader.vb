Namespace Functions.Logger
''' <summary>
''' リーダー情報クラス
''' </summary>
Public Class CReader
End Class
End Namespace
