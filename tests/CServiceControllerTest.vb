Imports System.IO
Imports WlaSystem.Common
Imports WlaSystem.IO.Windows
Imports Xunit

''' <summary>
''' サービス制御のテスト(サービス管理の代替 stubs/ServiceProcess が読むフォルダを SERVICES_DIR で指定する)
''' </summary>
Public Class CServiceControllerTest

    ''' <summary>
    ''' 状態を書いたサービスファイルを新しいフォルダに作り、SERVICES_DIRで指す
    ''' </summary>
    Friend Shared Sub InstallService(ByVal ServiceName As String, ByVal Status As String)
        ' A new folder for each call keeps read-only files left by an earlier test out of the way.
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(strFolder)
        File.WriteAllText(Path.Combine(strFolder, ServiceName), Status)
        Environment.SetEnvironmentVariable("SERVICES_DIR", strFolder)
    End Sub

    <Fact>
    Public Sub ServiceControllerStartsStoppedAndStopsRunningService()
        InstallService("WlaTestService", "Stopped")

        Using objService As New CServiceController("WlaTestService")
            ' ServiceStart on a stopped service leaves it Running, and ServiceStop below brings it
            ' back to Stopped.
            objService.ServiceController(DalrivoWlaServiceControl.ServiceStart)
            Assert.Equal(DalrivoWlaServiceStatus.Running, objService.GetStatus())

            objService.ServiceController(DalrivoWlaServiceControl.ServiceStop)
            Assert.Equal(DalrivoWlaServiceStatus.Stopped, objService.GetStatus())
        End Using
    End Sub

    ''' <summary>
    ''' 読み取り専用のサービスファイルは開始に失敗するサービス、停止しないサービス
    ''' </summary>
    <Fact>
    Public Sub ServiceControllerGivesUpOnServiceThatDoesNotAnswer()
        ' Each case pairs a starting status with the control that would change it.
        For Each objCase In {Tuple.Create("Stopped", DalrivoWlaServiceControl.ServiceStart), Tuple.Create("Running", DalrivoWlaServiceControl.ServiceStop)}
            InstallService("WlaTestService", objCase.Item1)
            ' A read-only service file stands for a service that never answers Start or Stop, so
            ' its status cannot change.
            File.SetAttributes(Path.Combine(Environment.GetEnvironmentVariable("SERVICES_DIR"), "WlaTestService"), FileAttributes.ReadOnly)

            Using objService As New CServiceController("WlaTestService")
                ' The unanswered control surfaces as a CException.
                Assert.Throws(Of CException)(Sub() objService.ServiceController(objCase.Item2))
                ' The status name stays as it was, which relies on the DalrivoWlaServiceStatus
                ' names matching the file's text.
                Assert.Equal(objCase.Item1, objService.GetStatus().ToString())
            End Using
        Next
    End Sub

    <Fact>
    Public Sub ServiceControllerOfUnknownServiceThrowsCException()
        ' The folder exists but holds no file for the unknown service, so that service counts as
        ' not found.
        InstallService("WlaTestService", "Stopped")

        Dim ex As CException = Assert.Throws(Of CException)(
            Sub() Call New CServiceController("WlaUnknownService").ServiceController(DalrivoWlaServiceControl.ServiceStart))

        ' A missing service is reported with ErrorLogOutput.
        Assert.Equal(DalrivoWlaRetrnCode.ErrorLogOutput, ex.ReturnCode)
    End Sub

End Class
