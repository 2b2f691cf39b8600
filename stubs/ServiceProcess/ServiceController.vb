' Stand-in for the Windows service control manager behind System.ServiceProcess.ServiceController,
' which Mono leaves unimplemented on Linux. Only the members that CServiceController calls.
' Services are files in the folder named by the environment variable SERVICES_DIR: one file a
' service, named after it, holding its status name (Running, Stopped, ...). A read-only file is a
' service that does not answer Start or Stop (it fails to start, or will not stop): its status stays.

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
        WriteStatus(ServiceControllerStatus.Running)
    End Sub

    Public Sub [Stop]()
        WriteStatus(ServiceControllerStatus.Stopped)
    End Sub

    ''' <summary>
    ''' 状態を書く(読み取り専用のサービスファイルは応答しないサービスで、状態はそのまま)
    ''' </summary>
    Private Sub WriteStatus(ByVal Status As ServiceControllerStatus)
        Dim strFile As String = ServiceFile()
        If ((File.GetAttributes(strFile) And FileAttributes.ReadOnly) = 0) Then File.WriteAllText(strFile, Status.ToString())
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
