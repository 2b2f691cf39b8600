Option Explicit On

Imports System.Runtime.InteropServices

Namespace IO.WatchLogger.Communication.Nfc.FeliCa
''' <summary>
''' フェリカライブラリ(felica.dll)の基本関数宣言クラス
''' 各関数はライブラリのBOOLを返す([0]失敗 / [0以外]成功)
''' </summary>
''' <remarks></remarks>
Public Class CFeliCaDllWrapperBasic

#Region "定数"

    ''' <summary>
    ''' All five DllImport declarations below share this library file name, so changing it retargets
    ''' every call at once. The runtime loads the library on the first call through any of them, not
    ''' when the class is first used. No CharSet or CallingConvention is given, so the defaults
    ''' apply. PollingAndGetCardInformation passes its three ByRef arguments as pointers. The
    ''' library reads the polling structure and fills in both the card count byte and the card
    ''' information structure, whose layout must match the library's.
    ''' </summary>
    Private Const cstrDllName As String = "felica.dll"

#End Region

#Region "メソッド"

    ''' <summary>
    ''' ライブラリ処理初期化
    ''' </summary>
    <DllImport(cstrDllName, EntryPoint:="initialize_library")>
    Public Shared Function InitializeLibrary() As Integer
    End Function

    ''' <summary>
    ''' ReaderWriterオープン(ポート自動選択)
    ''' </summary>
    <DllImport(cstrDllName, EntryPoint:="open_reader_writer_auto")>
    Public Shared Function OpenReaderWriterAuto() As Integer
    End Function

    ''' <summary>
    ''' ポーリング & カード情報取得
    ''' </summary>
    ''' <param name="Polling">ポーリング入力構造体</param>
    ''' <param name="NumberOfCards">見つかったカードの枚数</param>
    ''' <param name="CardInformation">カード情報出力構造体(IDm・PMmの格納先)</param>
    <DllImport(cstrDllName, EntryPoint:="polling_and_get_card_information")>
    Public Shared Function PollingAndGetCardInformation(ByRef Polling As StructurePolling, _
                                                        ByRef NumberOfCards As Byte, _
                                                        ByRef CardInformation As StructureCardInformation) As Integer
    End Function

    ''' <summary>
    ''' ReaderWriterクローズ
    ''' </summary>
    <DllImport(cstrDllName, EntryPoint:="close_reader_writer")>
    Public Shared Function CloseReaderWriter() As Integer
    End Function

    ''' <summary>
    ''' ライブラリ処理解放
    ''' </summary>
    <DllImport(cstrDllName, EntryPoint:="dispose_library")>
    Public Shared Function DisposeLibrary() As Integer
    End Function

#End Region

End Class
End Namespace
