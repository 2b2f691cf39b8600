Imports System.IO
Imports WlaSystem.PlugIn.Common
Imports Xunit

''' <summary>
''' テスト用プラグイン(このテストアセンブリ WlaSystem.Tests.dll が Wla*.*.dll としてライブラリの隣に置かれる)
''' </summary>
Public Class CTestPlugIn : Implements IPlugInInterface

    ''' <summary>ShowSubMenuに渡された親</summary>
    Public Shared MdiParent As Object

    Public Sub ShowSubMenu(ByRef MdiParent As Object) Implements IPlugInInterface.ShowSubMenu
        ' The parent is kept in a shared field so the test can see which object ShowSubMenu
        ' received.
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

        ' Exactly one plug-in is expected: this test assembly, placed beside the library.
        Dim objPlugIn As CPlugInInterface = Assert.Single(objManager.GetPlugins())
        Assert.Equal(GetType(CTestPlugIn).FullName, objPlugIn.ClassName)
        ' Location is the full path of the plug-in's assembly file.
        Assert.Equal(GetType(CTestPlugIn).Assembly.Location, objPlugIn.Location)

        Dim objParent As Object = "parent"
        objPlugIn.CreateInstance().ShowSubMenu(objParent)
        ' Assert.Same checks that the very same object reached the plug-in.
        Assert.Same(objParent, CTestPlugIn.MdiParent)
        Assert.True(objManager.IsPlugInExist())
    End Sub

    <Fact>
    Public Sub PlugInIsCreatedFromAnotherWorkingDirectory()
        Dim strCurrent As String = Environment.CurrentDirectory
        ' Running from the temp folder shows that plug-ins are found beside the library, not in
        ' the current directory.
        Environment.CurrentDirectory = Path.GetTempPath()
        Try
            Dim objManager As New CPlugInInterfaceManager()

            Assert.NotNull(Assert.Single(objManager.GetPlugins()).CreateInstance())
            Assert.True(objManager.IsPlugInExist())
        Finally
            ' The directory is restored in Finally so later tests run in the original one.
            Environment.CurrentDirectory = strCurrent
        End Try
    End Sub

End Class
