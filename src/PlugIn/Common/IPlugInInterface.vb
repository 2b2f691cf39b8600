Namespace PlugIn.Common
''' <summary>
''' プラグイン共通インターフェイス
''' </summary>
Public Interface IPlugInInterface
    ''' <summary>
    ''' 親フォームのサブメニューを設定
    ''' </summary>
    ''' <param name="MdiParent">MID親インスタンス</param>
    Sub ShowSubMenu(ByRef MdiParent As Object)

End Interface
End Namespace
