' Drives a FeliCa reader through CFeliCaDllWrapperBasic in a fixed order: initialise the library,
' open the reader, do the work, then in Finally close the reader, dispose the library and free the
' pinned handles. IsPaSoRiExist stops after the open step and reports only whether both steps
' succeeded. GetIDm goes on to poll for a card, pinning byte buffers through SHandleContainer so
' that native code can write into them. ChangeByteToString turns those bytes into the hex text of
' the returned CNfcCard.
Option Explicit On

Imports WlaSystem.Common
Imports System.Runtime.InteropServices

Namespace IO.WatchLogger.Communication.Nfc.FeliCa
''' <summary>
''' PaSoRi制御クラス
''' FeliCa専用クラス(仮)
''' </summary>
''' <remarks></remarks>
Public Class CPaSoRiController : Inherits MarshalByRefObject
    ' クラス名
    Const cstrClassName As String = "CPaSoRiController"

#Region "メソッド"

    ''' <summary>
    ''' PaSoRiが接続されているか
    ''' </summary>
    ''' <returns>[True]PaSoRiあり / [False]PaSoRiなし</returns>
    ''' <remarks></remarks>
    Public Function IsPaSoRiExist() As Boolean

        ' 戻り値
        Dim blnIsPaSoRiExist As Boolean = False


        ' The inner Catch already turns every error into False, so this outer Catch only sees
        ' errors thrown from the cleanup in Finally, such as from FreeHandle, and wraps them in
        ' CException.
        Try

            Try

                ' ライブラリ処理初期化
                If (CFeliCaDllWrapperBasic.InitializeLibrary() = 0) Then
                    ' A zero result from a wrapper call means failure. Finally still runs the
                    ' close and dispose calls even when this early Return skips the open step.
                    blnIsPaSoRiExist = False
                    Return (blnIsPaSoRiExist)
                End If

                ' ReaderWriterオープン
                If (CFeliCaDllWrapperBasic.OpenReaderWriterAuto() = 0) Then
                    blnIsPaSoRiExist = False
                    Return (blnIsPaSoRiExist)
                End If

                blnIsPaSoRiExist = True

            Catch ex As Exception
                Return (False)
            Finally

                ' ReaderWriterクローズ
                Try
                    CFeliCaDllWrapperBasic.CloseReaderWriter()
                Catch ex As Exception

                End Try

                ' ライブラリ処理解放
                Try
                    CFeliCaDllWrapperBasic.DisposeLibrary()
                Catch ex As Exception

                End Try

                ' This method pins nothing itself; the IsAllocated checks in FreeHandle skip any
                ' handle that is not allocated.
                SHandleContainer.FreeHandle()

            End Try

            Return blnIsPaSoRiExist


        Catch ex As Exception
            Throw New CException(ex, DalrivoWlaRetrnCode.ErrorLogOutput)
        End Try

    End Function

    ''' <summary>
    ''' カードのIDmを取得する
    ''' </summary>
    ''' <returns>[CNfcCard]カード情報</returns>
    ''' <remarks></remarks>
    Public Function GetIDm() As CNfcCard

        ' Each early return leaves a different status so callers can tell where the read stopped:
        ' SystemError if the library does not initialise, ReaderNotFound if no reader opens,
        ' CardNotFound if polling fails, and CardFound only after all three fields are filled.
        Dim objNfcCard As New CNfcCard()

        Try

            Try

                ' ライブラリ処理初期化
                If (CFeliCaDllWrapperBasic.InitializeLibrary() = 0) Then
                    objNfcCard.ICCardStatus = CNfcCard.DalrivoICCardStatus.SystemError
                    Return (objNfcCard)
                End If

                ' ReaderWriterオープン
                If (CFeliCaDllWrapperBasic.OpenReaderWriterAuto() = 0) Then
                    objNfcCard.ICCardStatus = CNfcCard.DalrivoICCardStatus.ReaderNotFound
                    Return (objNfcCard)
                End If

                ' データ取得
                ' ポーリング & カード情報取得
                Dim objStructurePolling As StructurePolling
                Dim bytNumberOfCards(0) As Byte
                Dim objStructureCardInformation As StructureCardInformation
                Dim bytCardIdm(7) As Byte       ' カードのIDmを取得するバッファ
                Dim bytCardPmm(7) As Byte       ' カードのPmmを取得するバッファ


                ''----------
                ' IDcを取得
                ''----------
                ' ポーリング
                SHandleContainer.gchSystemCode = GCHandle.Alloc(New Byte() {&HFFS, &HFFS}, GCHandleType.Pinned)
                ' Pinning keeps the array from moving while native code reads it through this
                ' address. The handle is kept in SHandleContainer so that Finally can free it.
                objStructurePolling.lngSystemCode = SHandleContainer.gchSystemCode.AddrOfPinnedObject()
                objStructurePolling.bytTimeSlot = &H0S       ' 最初に見つかったカードの情報を返す


                ' カード情報取得
                SHandleContainer.gchCardIdm = GCHandle.Alloc(bytCardIdm, GCHandleType.Pinned)
                ' The IDm and PMm buffers are pinned the same way, so the native call writes the
                ' card's bytes straight into bytCardIdm and bytCardPmm, which are read back below.
                objStructureCardInformation.lngCardIdm = SHandleContainer.gchCardIdm.AddrOfPinnedObject()
                SHandleContainer.gchCardPmm = GCHandle.Alloc(bytCardPmm, GCHandleType.Pinned)
                objStructureCardInformation.lngCardPmm = SHandleContainer.gchCardPmm.AddrOfPinnedObject()


                ' ポーリング & カード情報取得
                If (CFeliCaDllWrapperBasic.PollingAndGetCardInformation(objStructurePolling, _
                                                                bytNumberOfCards(0), _
                                                                objStructureCardInformation _
                                                               ) = 0) Then
                    objNfcCard.ICCardStatus = CNfcCard.DalrivoICCardStatus.CardNotFound
                    Return (objNfcCard)
                End If

                ' Each 8-byte buffer becomes 16 hex characters, and the one count byte becomes
                ' two, so a count of 1 gives "01".
                objNfcCard.NumberOfCards = ChangeByteToString(bytNumberOfCards)     ' カードの枚数
                objNfcCard.CardIDm = ChangeByteToString(bytCardIdm)                 ' カードのIDm
                objNfcCard.CardPmm = ChangeByteToString(bytCardPmm)                 ' カードのPmm

                objNfcCard.ICCardStatus = CNfcCard.DalrivoICCardStatus.CardFound


            Catch ex As Exception
                ' Any exception during the read returns Nothing instead of a CNfcCard, so callers
                ' must check for Nothing as well as for the status.
                Return (Nothing)
            Finally

                ' ReaderWriterクローズ
                Try
                    CFeliCaDllWrapperBasic.CloseReaderWriter()
                Catch ex As Exception

                End Try

                ' ライブラリ処理解放
                Try
                    CFeliCaDllWrapperBasic.DisposeLibrary()
                Catch ex As Exception

                End Try

                SHandleContainer.FreeHandle()

            End Try

            Return objNfcCard

        Catch ex As Exception
            Throw New CException(ex, DalrivoWlaRetrnCode.ErrorLogOutput)
        End Try

    End Function


    ''' <summary>
    ''' BYTE型配列を文字列に変換する
    ''' </summary>
    ''' <param name="bytVector">BYTE配列(Dim hoge() As BYTE = {a, b, c, ...})</param>
    ''' <returns>16進数表記の文字列</returns>
    ''' <remarks></remarks>
    Protected Function ChangeByteToString(ByRef bytVector() As Byte) As String

        Dim strChangeByteToString As String = ""

        ' Pads each byte to two hex digits, so 10 becomes "0A" and 255 becomes "FF", and the
        ' output is twice as long as the array. An empty array gives "".
        For i As Short = CShort(LBound(bytVector)) To CShort(UBound(bytVector))
            ' 先頭に0を加えて、右から2文字を取得する
            strChangeByteToString &= Right("0" & Hex$(bytVector(i)), 2)
        Next

        Return strChangeByteToString

    End Function

#End Region ' メソッド

End Class
End Namespace
