' Writes entries to the Windows event log, but only while the Eventlog service is running;
' otherwise LogWrite returns without writing and without raising anything. The first time a source
' is used, it registers that source under the current log name and sets the log's overflow policy
' and size limit. If a write fails because the log is full, it raises the limit and retries. Any
' other failure, or a retry run that never succeeds, is rethrown as CException. The log name is
' held in a field, so a name passed to one call stays in effect for later calls.
Option Explicit On

Imports System.Diagnostics
Imports System.Threading
Imports WlaSystem.Common

Namespace IO.Windows
''' <summary>
''' イベントログクラス
''' </summary>
Public Class CEventLogger : Inherits MarshalByRefObject

#Region "定数"

    Const cstrClassName As String = "CEventLogger"

    Const cstrLogName As String = "WlaSystem"

#End Region

#Region "変数"

    ''' <summary>フィールド：ログネーム</summary>
    Private mstrLogName As String = cstrLogName

#End Region

    ''' <summary>
    ''' An omitted LogName stores "" and replaces the field's default; LogWrite then falls back to
    ''' cstrLogName at write time.
    ''' </summary>
    Public Sub New(Optional ByVal LogName As String = "")

        mstrLogName = LogName

    End Sub

#Region "メソッド"

    ''' <summary>
    ''' 実際にログを書き込む関数
    ''' </summary>
    ''' <param name="SourceName">呼び出し元コンポーネント(アプリケーション)名称</param>
    ''' <param name="EventString">出力する内容(文字列)</param>
    ''' <param name="LogName">EventLogに出力するログ名称</param>
    ''' <param name="Id">この出力に対するイベントコード</param>
    ''' <param name="EventLogCategory">出力するイベントの種類</param>
    ''' <param name="LogWriting">この出力がログ出力機能に関するものの場合はTrue</param>
    ''' <remarks></remarks>
    Protected Sub LogWrite(ByVal SourceName As String, _
                           ByVal EventString As String, Optional ByVal LogName As String = "", _
                           Optional ByVal Id As Integer = 0, _
                           Optional ByVal EventLogCategory As DalrivoWlaEventLogCategory = DalrivoWlaEventLogCategory.Information, _
                           Optional ByVal LogWriting As Boolean = False)

        Dim rawData() As Byte = Nothing

        Dim useEntryType As EventLogEntryType = EventLogEntryType.Information

        Dim objSrvc As New CServiceController("Eventlog")

        If (objSrvc.GetStatus() = DalrivoWlaServiceStatus.Running) Then

            ' The order matters here. A non-empty LogName argument first overwrites the field,
            ' then an empty field falls back to cstrLogName. An empty SourceName becomes the fixed
            ' placeholder 不明.
            If (LogName <> "") Then mstrLogName = LogName
            If (mstrLogName = "") Then mstrLogName = cstrLogName
            If (SourceName = "") Then SourceName = "不明"

            '指定されたログが存在しない場合

            If EventLog.SourceExists(SourceName) = False Then


                '指定されたログが存在しない場合の設定
                EventLog.CreateEventSource(SourceName, mstrLogName) ' スレッドの再アタッチが発生する

                ' ログの最大ファイルサイズと、自動的にログを削除する設定を行う
                Dim objslDotNetEventLog As EventLog = New EventLog(mstrLogName)
                objslDotNetEventLog.ModifyOverflowPolicy(OverflowAction.OverwriteAsNeeded, 90) ' バックアップ期間 (90日)
                objslDotNetEventLog.MaximumKilobytes = 20480 ' 最大ログサイズ (20MB)
                ' This instance is opened only to change the log's settings and is disposed at
                ' once; the write below opens its own instance.
                objslDotNetEventLog.Dispose()

            End If

            ' DataUpdate is written as Information, DataImports as SuccessAudit and DataExports as
            ' Warning. A category that is not listed keeps the Information default.
            Select Case EventLogCategory
                Case DalrivoWlaEventLogCategory.Information
                    useEntryType = EventLogEntryType.Information
                Case DalrivoWlaEventLogCategory.Warning
                    useEntryType = EventLogEntryType.Warning
                Case DalrivoWlaEventLogCategory.DataUpdate
                    useEntryType = EventLogEntryType.Information
                Case DalrivoWlaEventLogCategory.DataImports
                    useEntryType = EventLogEntryType.SuccessAudit
                Case DalrivoWlaEventLogCategory.DataExports
                    useEntryType = EventLogEntryType.Warning
                Case DalrivoWlaEventLogCategory.SystemError
                    useEntryType = EventLogEntryType.Error
            End Select


            Try

                ' WriteEntry は Register を加味していないのでシグネチャを変更してはいけない
                ' ログ名・ソース名を指定してログへ書き込む
                Dim objSlEvtLog As New EventLog(mstrLogName)
                objSlEvtLog.Source = SourceName

                ' The category value, cast to Short, is also passed as the entry's category
                ' number. rawData is always Nothing here.
                objSlEvtLog.WriteEntry(EventString, useEntryType, Id, CShort(EventLogCategory), rawData)
                objSlEvtLog.Dispose()

            Catch ex As ComponentModel.Win32Exception When ex.NativeErrorCode = 1502 ' WriteEntry する先の登録サイズが満杯であることを示すエラーコード

                'この先の処理が成功するまで 100ms 間隔 で最大10秒待つ
                'サービス中断からの回復も考慮する
                Dim objslDotNetEventLog As EventLog = New EventLog(mstrLogName)
                ' The new limit is the log's current maximum plus the step, so each full-log error
                ' raises the limit further instead of resetting it.
                objslDotNetEventLog.MaximumKilobytes += 20480 ' 20MB 加算
                objslDotNetEventLog.Dispose()

                Thread.Sleep(500) ' オープンの解放待ち (OpenExisting の成功可否に関わらず必ず Open してから待つこと)

                Dim blnResult As Boolean = False
                Dim intWait As Integer = 0
                ' Stops after the first successful write or after 100 tries. Each failed try
                ' sleeps 100 ms, so together with the 500 ms wait above, the retries end after
                ' roughly 10.5 s plus the time the attempts themselves take.
                Do Until (blnResult = True) Or (intWait >= 100)

                    Try

                        Dim _objsl As New EventLog(mstrLogName)
                        _objsl.Source = SourceName
                        _objsl.Dispose()

                        Dim objSlEvtLog As New EventLog(mstrLogName)
                        objSlEvtLog.Source = SourceName
                        objSlEvtLog.WriteEntry(EventString, useEntryType, Id, CShort(EventLogCategory), rawData)
                        objSlEvtLog.Dispose()

                        blnResult = True

                    Catch

                        Thread.Sleep(100) ' オープンの解放待ち (OpenExisting の成功可否に関わらず必ず Open してから待つこと)

                    End Try

                    intWait += 1
                Loop

                ' When the tries run out without a write, the original full-log exception is
                ' wrapped and thrown.
                If (blnResult = False) Then
                    Throw New CException(ex, DalrivoWlaRetrnCode.ErrorLogOutput)
                End If

            Catch ex As Exception

                ' Any failure of the first write other than the full-log code is wrapped the same
                ' way, without a retry.
                Throw New CException(ex, DalrivoWlaRetrnCode.ErrorLogOutput)

            End Try

        End If
    End Sub

#End Region

End Class
End Namespace
