' Wraps a ServiceController for one named service. It maps the service's state onto the program's
' own status enum and offers start and stop calls that wait for the change. GetStatus refreshes
' before every read, which lets the wait loops and callers such as CEventLogger see the current
' state. Construction and control errors come back as CException, and Dispose releases the wrapped
' controller once.
Option Explicit On

Imports System.ServiceProcess
Imports WlaSystem.Common

Namespace IO.Windows
Public Class CServiceController : Implements IDisposable
    ''' <summary>状態が変わるまで待つ最大秒数(サービス制御マネージャーの応答待ちと同じ30秒)</summary>
    Const mcintWaitSeconds As Integer = 30

    Private mobjService As ServiceController

    Sub New(ByVal ServiceName As String)

        Try
            mobjService = New ServiceController(ServiceName)
        Catch ex As Exception
            Throw New CException(ex, DalrivoWlaRetrnCode.ErrorLogOutput)
        End Try

    End Sub

    ''' <summary>
    ''' Acts only from the matching resting state. ServiceStart does nothing unless the service is
    ''' Stopped, and ServiceStop does nothing unless it is Running, so a pending or paused service
    ''' is left alone and the call returns at once.
    ''' </summary>
    Sub ServiceController(ByVal Mode As DalrivoWlaServiceControl)

        Try

            Select Case Mode
                Case DalrivoWlaServiceControl.ServiceStart
                    If (Me.GetStatus() = DalrivoWlaServiceStatus.Stopped) Then
                        Me.ServiceStart()
                        ' Polls every 10 ms until Running is reached; a service that does not get
                        ' there within the wait is reported as an error.
                        Dim objWatch As Stopwatch = Stopwatch.StartNew()
                        Do While Me.GetStatus() <> DalrivoWlaServiceStatus.Running
                            If (objWatch.Elapsed.TotalSeconds >= mcintWaitSeconds) Then Throw New TimeoutException("サービスが開始しませんでした。")
                            Threading.Thread.Sleep(10)
                        Loop
                    End If
                Case DalrivoWlaServiceControl.ServiceStop
                    If (Me.GetStatus() = DalrivoWlaServiceStatus.Running) Then
                        Me.ServiceStop()
                        Dim objWatch As Stopwatch = Stopwatch.StartNew()
                        Do While Me.GetStatus() <> DalrivoWlaServiceStatus.Stopped
                            ' After mcintWaitSeconds, the TimeoutException is wrapped in
                            ' CException by the Catch below, like any Start or Stop failure.
                            If (objWatch.Elapsed.TotalSeconds >= mcintWaitSeconds) Then Throw New TimeoutException("サービスが停止しませんでした。")
                            Threading.Thread.Sleep(10)
                        Loop
                    End If
            End Select

        Catch ex As Exception
            Throw New CException(ex, DalrivoWlaRetrnCode.ErrorLogOutput)
        End Try

    End Sub

    Function GetStatus() As DalrivoWlaServiceStatus

        ' Status keeps its cached value until Refresh runs, so without this call the wait loops
        ' would spin until the timeout.
        mobjService.Refresh()

        Select Case (mobjService.Status)
            Case ServiceControllerStatus.Stopped
                Return DalrivoWlaServiceStatus.Stopped
            Case ServiceControllerStatus.StartPending
                Return DalrivoWlaServiceStatus.StartPending
            Case ServiceControllerStatus.StopPending
                Return DalrivoWlaServiceStatus.StopPending
            Case ServiceControllerStatus.Running
                Return DalrivoWlaServiceStatus.Running
            Case ServiceControllerStatus.ContinuePending
                Return DalrivoWlaServiceStatus.ContinuePending
            Case ServiceControllerStatus.PausePending
                Return DalrivoWlaServiceStatus.PausePending
            Case ServiceControllerStatus.Paused
                Return DalrivoWlaServiceStatus.Paused
            Case Else
                ' A status with no matching case is passed through as its raw number.
                Return CInt(mobjService.Status)
        End Select

    End Function

    Protected Sub ServiceStart()

        mobjService.Start()

    End Sub

    Protected Sub ServiceStop()

        mobjService.Stop()

    End Sub

#Region " IDisposable Support "

    Private disposedValue As Boolean = False        ' 重複する呼び出しを検出するには

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' disposedValue makes a second Dispose call skip the wrapped controller.
        If Not Me.disposedValue Then
            mobjService.Dispose()
        End If
        Me.disposedValue = True
    End Sub

    ' このコードは Visual Basic で正しい Dispose パターンを実装できるように追加されました。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(ByVal disposing as Boolean) に記述します。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
End Namespace
