Imports System.IO
Imports WlaSystem.Common
Imports WlaSystem.IO.Windows
Imports Xunit

''' <summary>
''' テキストログのテスト
''' </summary>
Public Class CEventLoggerforTextTest

    ''' <summary>
    ''' LogWriteを呼び出す継承クラス
    ''' </summary>
    Private Class CTestLogger : Inherits CEventLoggerforText
        Public Sub Write(ByVal LogFilePath As String, ByVal LogFileName As String, ByVal EventString As String)
            LogWrite(LogFilePath, LogFileName, EventString)
        End Sub
    End Class

    <Fact>
    Public Sub LogWriteAppendsLinesAndKeepsGivenPathAndName()
        ' The trailing separator lets strFolder & "test.log" below form the file's full path.
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(strFolder)
        Dim objLogger As New CTestLogger()

        objLogger.Write(strFolder, "test.log", "first")
        ' An empty path and name reuse the ones from the previous call on the same logger, so this
        ' line lands in the same file.
        objLogger.Write("", "", "second")

        ' Each call appends one line ending in CRLF.
        Assert.Equal("first" & vbCrLf & "second" & vbCrLf, File.ReadAllText(strFolder & "test.log"))
        Directory.Delete(strFolder, True)
    End Sub

    <Fact>
    Public Sub LogWriteToMissingFolderThrowsCException()
        ' The folder is never created, so the write fails.
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & Path.DirectorySeparatorChar

        Dim ex As CException = Assert.Throws(Of CException)(Sub() Call New CTestLogger().Write(strFolder, "test.log", "line"))

        ' The failure comes wrapped in CException with the ErrorLogOutput return code.
        Assert.Equal(DalrivoWlaRetrnCode.ErrorLogOutput, ex.ReturnCode)
    End Sub

    <Fact>
    Public Sub LogWriteWithoutPathWritesDefaultLogUnderPersonalFolder()
        Dim strFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "WatchLogger", "Log")
        Dim strFile As String = Path.Combine(strFolder, "WlaSystem.log")
        Directory.CreateDirectory(strFolder)
        ' The file may already hold lines from earlier runs, so only its growth is checked.
        Dim lngLength As Long = If(File.Exists(strFile), New FileInfo(strFile).Length, 0)

        Call New CTestLogger().Write("", "", "default")

        Assert.EndsWith("default" & vbCrLf, File.ReadAllText(strFile))
        ' The text default is 7 characters, plus 2 for CRLF, which gives 9 bytes in a single-byte
        ' encoding.
        Assert.Equal(lngLength + 9, New FileInfo(strFile).Length)
    End Sub

End Class
