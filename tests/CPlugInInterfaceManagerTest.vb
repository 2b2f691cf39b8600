Imports WlaSystem.PlugIn.Common
Imports Xunit

''' <summary>
''' テスト用プラグイン(このテストアセンブリ WlaSystem.Tests.dll が Wla*.*.dll としてライブラリの隣に置かれる)
''' </summary>
Public Class CTestPlugIn : Implements IPlugInInterface

    ''' <summary>ShowSubMenuに渡された親</summary>
    Public Shared MdiParent As Object

    Public Sub ShowSubMenu(ByRef MdiParent As Object) Implements IPlugInInterface.ShowSubMenu
        CTestPlugIn.MdiParent = MdiParent
    End Sub

End Class

''' <summary>
''' プラグイン管理のテスト
''' </summary>
Public Class CPlugInInterfaceManagerTest

    <Fact>
    Public Sub GetPluginsListsAndCreatesPlugInBesideLibrary()
        Dim objManager As New CPlugInInterfaceManager()

        Dim objPlugIn As CPlugInInterface = Assert.Single(objManager.GetPlugins())
        Assert.Equal(GetType(CTestPlugIn).FullName, objPlugIn.ClassName)
        Assert.Equal("./WlaSystem.Tests.dll", objPlugIn.Location)

        Dim objParent As Object = "parent"
        objPlugIn.CreateInstance().ShowSubMenu(objParent)
        Assert.Same(objParent, CTestPlugIn.MdiParent)
        Assert.True(objManager.IsPlugInExist())
    End Sub

End Class
