Namespace Forms.WlaStandardApp
''' <summary>
''' 共通要素インターフェイス
''' </summary>
Public Interface IMdiChildMain

    ''' <summary>
    ''' リスター名
    ''' </summary>
    ReadOnly Property InnerListerName() As String
End Interface
End Namespace
