Imports System.IO

''' <summary>
''' 代替(stubs)が環境変数で読むファイルをテストごとに用意する
''' </summary>
Friend Module TestEnvironment

    ''' <summary>
    ''' 行を書いた新しい一時ファイルを作り、環境変数で指す
    ''' </summary>
    Friend Sub PointAtNewFile(ByVal Variable As String, ByVal ParamArray Lines() As String)
        ' GetTempFileName creates the file empty, so a call with no lines still points at an
        ' existing empty file.
        Dim strFile As String = Path.GetTempFileName()
        File.WriteAllLines(strFile, Lines)
        Environment.SetEnvironmentVariable(Variable, strFile)
    End Sub

End Module
