' Stand-in for the Windows service control manager behind System.ServiceProcess.ServiceController,
' which Mono leaves unimplemented on Linux. Only the members that CServiceController calls.
' Services are files in the folder named by the environment variable SERVICES_DIR: one file a
' service, named after it, holding its status name (Running, Stopped, ...).

Imports System.IO

Namespace Global.System.ServiceProcess
''' <summary>
''' サービスの状態(Windowsの値)
''' </summary>
Public Enum ServiceControllerStatus
    Stopped = 1
    StartPending = 2
    StopPending = 3
    Running = 4
    ContinuePending = 5
    PausePending = 6
    Paused = 7
End Enum

''' <summary>
''' サービス制御(SERVICES_DIR のサービスファイルを読み書きする)
''' </summary>
Public Class ServiceController : Implements IDisposable

    Private mstrServiceName As String
    Private museStatus As ServiceControllerStatus
    Private mblnStatusRead As Boolean = False

    Public Sub New(ByVal Name As String)
        mstrServiceName = Name
    End Sub

    ''' <summary>
    ''' 状態(最後に読んだ値、Refreshで読み直す)
    ''' </summary>
    Public ReadOnly Property Status() As ServiceControllerStatus
        Get
            If (Not mblnStatusRead) Then Refresh()
            Return museStatus
        End Get
    End Property

    Public Sub Refresh()
        museStatus = CType([Enum].Parse(GetType(ServiceControllerStatus), File.ReadAllText(ServiceFile()).Trim()), ServiceControllerStatus)
        mblnStatusRead = True
    End Sub

    Public Sub Start()
        File.WriteAllText(ServiceFile(), ServiceControllerStatus.Running.ToString())
    End Sub

    Public Sub [Stop]()
        File.WriteAllText(ServiceFile(), ServiceControllerStatus.Stopped.ToString())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

    ''' <summary>
    ''' サービスファイルのパス(ファイルが無いサービスは存在しない)
    ''' </summary>
    Private Function ServiceFile() As String
        Dim strFolder As String = Environment.GetEnvironmentVariable("SERVICES_DIR")
        If (String.IsNullOrEmpty(strFolder) OrElse Not File.Exists(Path.Combine(strFolder, mstrServiceName))) Then
            Throw New InvalidOperationException("Service " & mstrServiceName & " was not found on computer '.'.")
        End If
        Return Path.Combine(strFolder, mstrServiceName)
    End Function

End Class
End Namespace
