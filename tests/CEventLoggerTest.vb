Imports System.IO
Imports WlaSystem.Common
Imports WlaSystem.IO.Windows
Imports Xunit

''' <summary>
''' イベントログのテスト(Monoのローカルイベントログ MONO_EVENTLOG_TYPE=local:フォルダ に書く)
''' </summary>
Public Class CEventLoggerTest

    ''' <summary>
    ''' LogWriteを呼び出す継承クラス
    ''' </summary>
    Private Class CTestEventLogger : Inherits CEventLogger
        Public Sub New(ByVal LogName As String)
            MyBase.New(LogName)
        End Sub
        ''' <summary>
        ''' Exposes LogWrite under the fixed source WlaTestSource, which PrepareEventLog registers
        ''' beforehand.
        ''' </summary>
        Public Sub Write(ByVal EventString As String, ByVal LogName As String, ByVal Id As Integer, ByVal EventLogCategory As DalrivoWlaEventLogCategory)
            LogWrite("WlaTestSource", EventString, LogName, Id, EventLogCategory)
        End Sub
    End Class

    ''' <summary>
    ''' 新しいイベントログを用意し、インストーラーと同様にソースを先に登録する
    ''' </summary>
    Private Shared Sub PrepareEventLog(ByVal EventlogStatus As String, ByVal SourceLogName As String)
        ' A fresh random folder for each test gives Mono's local event log an empty store, so
        ' entries from other tests never show up in the counts below.
        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
        ' CEventLogger consults the Eventlog service status; when it is Stopped nothing is
        ' written, as the second test shows.
        CServiceControllerTest.InstallService("Eventlog", EventlogStatus)
        ' The source is tied to SourceLogName here, which is why the third test registers it under
        ' WlaOtherLog, the log its call names.
        EventLog.CreateEventSource("WlaTestSource", SourceLogName)
    End Sub

    <Fact>
    Public Sub LogWriteWritesEntryWithCategoryAndEntryType()
        PrepareEventLog("Running", "WlaTestLog")
        Dim objLogger As New CTestEventLogger("WlaTestLog")

        ' With an empty LogName, the entry still lands in WlaTestLog.
        objLogger.Write("imported", "", 10, DalrivoWlaEventLogCategory.DataImports)
        objLogger.Write("failed", "", 20, DalrivoWlaEventLogCategory.SystemError)

        Dim objEntries() As EventLogEntry = New EventLog("WlaTestLog").Entries.Cast(Of EventLogEntry)().ToArray()
        Assert.Equal(2, objEntries.Length)
        ' DataImports gives category 201 with entry type SuccessAudit, and the Id 10 becomes the
        ' InstanceId. Entries read back in the order they were written.
        Assert.Equal({"WlaTestSource", "imported", "10", "201", EventLogEntryType.SuccessAudit.ToString()},
                     {objEntries(0).Source, objEntries(0).Message, objEntries(0).InstanceId.ToString(), objEntries(0).CategoryNumber.ToString(), objEntries(0).EntryType.ToString()})
        ' SystemError maps to category 900 and entry type Error.
        Assert.Equal({"failed", "20", "900", EventLogEntryType.Error.ToString()},
                     {objEntries(1).Message, objEntries(1).InstanceId.ToString(), objEntries(1).CategoryNumber.ToString(), objEntries(1).EntryType.ToString()})
    End Sub

    <Fact>
    Public Sub LogWriteWritesNothingWhileEventlogServiceIsStopped()
        PrepareEventLog("Stopped", "WlaTestLog")

        Call New CTestEventLogger("WlaTestLog").Write("lost", "", 1, DalrivoWlaEventLogCategory.Information)

        ' Nothing is written, and no exception escapes either, since the call above returned
        ' normally.
        Assert.Equal(0, New EventLog("WlaTestLog").Entries.Count)
    End Sub

    <Fact>
    Public Sub LogWriteWritesToLogNameGivenInCall()
        PrepareEventLog("Running", "WlaOtherLog")

        Call New CTestEventLogger("WlaTestLog").Write("moved", "WlaOtherLog", 1, DalrivoWlaEventLogCategory.Warning)

        Assert.Equal("moved", New EventLog("WlaOtherLog").Entries(0).Message)
    End Sub

End Class
