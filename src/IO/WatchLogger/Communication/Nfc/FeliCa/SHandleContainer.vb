' Holds in shared fields the three pinned GCHandles that GetIDm passes to native code, so that its
' Finally block can release them through FreeHandle whichever path the read took.
Option Explicit On

Imports System.Runtime.InteropServices

Namespace IO.WatchLogger.Communication.Nfc.FeliCa

Friend Class SHandleContainer

#Region "フィールド"

    Public Shared gchSystemCode As GCHandle 'システムコードを処理するハンドル
    Public Shared gchCardIdm As GCHandle 'カードのIDmを取得するハンドル
    Public Shared gchCardPmm As GCHandle 'カードのPmmを取得するハンドル

#End Region

#Region "メソッド"

    ''' <summary>
    ''' GCHandleの解放処理
    ''' </summary>
    Public Shared Sub FreeHandle()

        'GCHandleの解放処理
        If gchSystemCode.IsAllocated Then gchSystemCode.Free()
        If gchCardIdm.IsAllocated Then gchCardIdm.Free()
        If gchCardPmm.IsAllocated Then gchCardPmm.Free()

    End Sub

#End Region

End Class

End Namespace
