' Appends one entry per call to a text log file. The full path is the folder and the file name
' joined as plain strings, so the folder must end in a backslash, as the default folder under the
' Personal folder does. Non-empty arguments to LogWrite replace the stored folder or file name for
' later calls too. Failures, such as a missing folder, come back as CException.
Option Explicit On

Imports WlaSystem.Common

Namespace IO.Windows
''' <summary>
''' イベントログクラス
''' </summary>
Public Class CEventLoggerforText : Inherits MarshalByRefObject

#Region "定数"

    Const cstrClassName As String = "CEventLoggerforText"

    Const cstrLogName As String = "WlaSystem.log"

#End Region

#Region "変数"

    ''' <summary>フィールド：ログネーム</summary>
    Private mstrLogFileName As String = cstrLogName

    ''' <summary>フィールド：ログファイルパス</summary>
    Private mstrLogFilePath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\WatchLogger\Log\"

#End Region

    Public Sub New()
    End Sub

    Public Sub New(ByVal LogFilePath As String, ByVal LogFileName As String)

        mstrLogFileName = LogFileName
        mstrLogFilePath = LogFilePath

    End Sub

#Region "メソッド"

    ''' <summary>
    ''' 実際にログを書き込む関数
    ''' </summary>
    ''' <param name="LogFilePath">出力フォルダのパス</param>
    ''' <param name="LogFileName">出力ファイルのファイル名</param>
    ''' <param name="EventString">出力する内容(文字列)</param>
    ''' <remarks></remarks>
    Protected Sub LogWrite(ByVal LogFilePath As String, ByVal LogFileName As String, ByVal EventString As String)

        Try

            If (LogFilePath <> "") Then
                mstrLogFilePath = LogFilePath
            End If

            If (LogFileName <> "") Then
                mstrLogFileName = LogFileName
            End If

            Dim intFileNo As Integer

            intFileNo = FreeFile()

            ' Append mode adds to the end of the file. Each entry is EventString followed by CRLF,
            ' because Print itself adds no line break.
            FileOpen(intFileNo, mstrLogFilePath & mstrLogFileName, OpenMode.Append)

            Print(intFileNo, EventString & vbCrLf)

            FileClose(intFileNo)

        Catch ex As CException
            ' A CException is rethrown unchanged, so it is not wrapped a second time.
            Throw ex
        Catch ex As Exception
            Throw New CException(ex, DalrivoWlaRetrnCode.ErrorLogOutput)
        End Try

    End Sub

#End Region

End Class
End Namespace
