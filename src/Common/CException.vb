Option Explicit On

Namespace Common
''' <summary>
''' WlaSystem共通例外クラス
''' 発生した例外を内部例外として保持し、終了コードを呼び出し元へ渡す
''' </summary>
''' <remarks></remarks>
Public Class CException : Inherits Exception

#Region "フィールド"

    ''' <summary>フィールド：終了コード</summary>
    Private museReturnCode As DalrivoWlaRetrnCode

#End Region

#Region "プロパティー"

    ''' <summary>
    ''' 終了コード
    ''' </summary>
    Public ReadOnly Property ReturnCode() As DalrivoWlaRetrnCode
        Get
            ' Only the constructor sets this value, so a caught CException always carries the code
            ' chosen where the failure was wrapped.
            Return museReturnCode
        End Get
    End Property

#End Region

    ''' <summary>
    ''' 発生した例外と終了コードから作成する
    ''' </summary>
    ''' <param name="ex">発生した例外(内部例外として保持する)</param>
    ''' <param name="ReturnCode">終了コード</param>
    Public Sub New(ByVal ex As Exception, ByVal ReturnCode As DalrivoWlaRetrnCode)

        ' The inner exception's message becomes this one's, and the exception itself is kept as
        ' InnerException; ex must not be Nothing, since ex.Message would throw.
        MyBase.New(ex.Message, ex)
        museReturnCode = ReturnCode

    End Sub

End Class
End Namespace
