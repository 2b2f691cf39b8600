Namespace Functions.Security
''' <summary>
''' ユーザー・権限情報クラス
''' </summary>
Public Class CUserAndAuthority
End Class
End Namespace
