Option Explicit On

Imports System.Runtime.InteropServices

#Region "Public Structure"

#Region "－－Dll外部公開関数の入出力構造体－－"

#Region "Dumb (Enable)"

''' <summary>
''' OutputStructureDumbの出力構造体
''' Array指定を極力避けるため上限数を設定
''' Dumb 用
''' </summary>
''' <remarks></remarks>
<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> Public Structure OutputStructureDumb
    ''' <summary>CommandResponsePacketData</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngCardResponsePacketData As Integer
    ''' <summary>受信データ長</summary>
    <MarshalAs(UnmanagedType.U4)> Public lngCardResponsePacketLength As Integer
End Structure

''' <summary>
''' InputStructureDumbの入力構造体
''' Array指定を極力避けるため上限数を設定
''' Dumb 用
''' </summary>
''' <remarks></remarks>
<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> Public Structure InputStructureDumb
    ''' <summary>カード通信タイムアウト(10msec単位、0はデフォルト値を使用</summary> 
    <MarshalAs(UnmanagedType.U2)> Public intTimeOut As Short
    ''' <summary>リトライ回数(0はデフォルト値を使用)</summary> 
    <MarshalAs(UnmanagedType.U2)> Public intRetryCount As Short
    ''' <summary>カードコマンドパケットデータ</summary>
    <MarshalAs(UnmanagedType.U4)> Public lngCardCommandPacketData As Integer
    ''' <summary>カードコマンドパケットデータ長</summary> 
    <MarshalAs(UnmanagedType.U1)> Public bytCardCommandPacketLength As Byte

End Structure

#End Region

''' <summary>
''' BlockDataを読み込む関数入力用構造体
''' Array指定インスタンスのため最初に容量確保が必須
''' ReadBlockWithoutEncryption用
''' </summary>
''' <remarks></remarks>
<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> Public Structure InputStructureReadBlockWithoutEncryption
    ''' <summary>カードのIDm</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngCardIdm As Integer
    ''' <summary>サービス数　リストの数</summary> 
    <MarshalAs(UnmanagedType.U1)> Public bytNumberOfServices As Byte
    ''' <summary>サービス一覧</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngServiceCodeList As Integer
    ''' <summary>ブロック数　リストの数</summary> 
    <MarshalAs(UnmanagedType.U1)> Public bytNumberOfBlocks As Byte
    ''' <summary>ブロック一覧</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngBlockList As Integer
End Structure

''' <summary>
''' BlockDataを読み込む関数入力用構造体
''' Array指定インスタンスのため最初に容量確保が必須
''' ReadBlock用
''' </summary>
''' <remarks></remarks>
<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> Public Structure InputStructureReadBlock
    ''' <summary>ブロック数　リストの数</summary> 
    <MarshalAs(UnmanagedType.U1)> Public bytNumberOfBlocks As Byte
    ''' <summary>ブロック一覧</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngBlockList As Integer
End Structure

''' <summary>
''' BlockDataを書き込む関数入力用構造体
''' Array指定インスタンスのため最初に容量確保が必須
''' WriteBlockWithoutEncryption用
''' </summary>
''' <remarks></remarks>
<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> Public Structure InputStructureWriteBlockWithoutEncryption
    ''' <summary>カードのIDm</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngCardIdm As Integer
    ''' <summary>サービス数　リストの数</summary> 
    <MarshalAs(UnmanagedType.U1)> Public bytNumberOfServices As Byte
    ''' <summary>サービス一覧</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngServiceCodeList As Integer
    ''' <summary>ブロック数　リストの数</summary> 
    <MarshalAs(UnmanagedType.U1)> Public bytNumberOfBlocks As Byte
    ''' <summary>ブロック一覧</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngBlockList As Integer
    ''' <summary>ブロック単位のデータ</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngBlockData As Integer
End Structure

''' <summary>
''' BlockDataを書き込む関数入力用構造体
''' Array指定インスタンスのため最初に容量確保が必須
''' WriteBlock 用
''' </summary>
''' <remarks></remarks>
<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> Public Structure InputStructureWriteBlock
    ''' <summary>ブロック数　リストの数</summary> 
    <MarshalAs(UnmanagedType.U1)> Public bytNumberOfBlocks As Byte
    ''' <summary>ブロック一覧</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngBlockList As Integer
    ''' <summary>ブロック単位のデータ</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngBlockData As Integer

End Structure

''' <summary>
''' BlockDataを使用する相互デバイス認証を行う関数入力用構造体
''' Array指定インスタンスのため最初に容量確保が必須
''' MutualAuthentication 用
''' </summary>
''' <remarks></remarks>
<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> Public Structure InputStructureMutualAuthentication
    ''' <summary>カードのIDm</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngCardIdm As Integer
    ''' <summary>アクセスするエリア数　リストの数　カード装置登録時のエリア数</summary> 
    <MarshalAs(UnmanagedType.U1)> Public bytNumberOfAreas As Byte
    ''' <summary>エリアコード一覧</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngAreaCodeList As Integer
    ''' <summary>アクセスするエリア数　リストの数　カード装置登録時のサービス数</summary> 
    <MarshalAs(UnmanagedType.U1)> Public bytNumberOfServices As Byte
    ''' <summary>サービスコード一覧</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngServiceCodeList As Integer
    ''' <summary>上記アクセス先で使われるグループサービス鍵</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngGroupServiceKey As Integer
    ''' <summary>上記アクセス先で使われるユーザーサービス鍵</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngUserServiceKey As Integer
End Structure

''' <summary>
''' SearchServiceCode 用 (パラメータ仮)
''' </summary>
''' <remarks></remarks>
<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> Public Structure InputStructureSearchServiceCode
    ''' <summary>エリアコードバッファの大きさ(バイト単位)</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngBufferSizeOfAreaCodes As Integer
    ''' <summary>サービスコードバッファの大きさ(バイト単位)</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngBufferSizeOfServiceCodes As Integer
    ''' <summary>エリア/サービスインデクス開始オフセット(2バイト単位)</summary> 
    <MarshalAs(UnmanagedType.U2)> Public intOffsetOfAreaServiceIndex As Short
End Structure

''' <summary>
''' RequestSystemCode 用
''' </summary>
''' <remarks></remarks>
<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> Public Structure InputStructureRequestSystemCode
    ''' <summary>カードのIDm</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngCardIdm As Integer
End Structure

''' <summary>
''' RequestService 用
''' </summary>
''' <remarks></remarks>
<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> Public Structure InputStructureRequestService
    ''' <summary>カードのIDm</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngCardIdm As Integer
    ''' <summary>サービス数　リストの数</summary> 
    <MarshalAs(UnmanagedType.U1)> Public bytNumberOfServices As Byte
    ''' <summary>サービス一覧</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngServiceCodeList As Integer
End Structure

''' <summary>
''' ReadBlockWithoutEncryptionで使用されるBlockDataを読み込む関数出力用構造体
''' Array指定を極力避けるため上限数を設定
''' ReadBlock用
''' </summary>
''' <remarks></remarks>
<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> Public Structure OutputStructureReadBlock
    ''' <summary>ステータスフラグ1</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngStatusFlag1 As Integer
    ''' <summary>ステータスフラグ2</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngStatusFlag2 As Integer
    ''' <summary>結果ブロック数　リストの数</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngResultNumberOfBlocks As Integer
    ''' <summary>ブロック単位のデータ</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngBlockData As Integer
End Structure

''' <summary>
''' MutualAuthentication 用
''' </summary>
''' <remarks></remarks>
<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> Public Structure OutputStructureMutualAuthentication
    ''' <summary>結果コード</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngResultCode As Integer
    ''' <summary>生成したセッション鍵</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngIdi As Integer
    ''' <summary>PMi</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngPmi As Integer
    ''' <summary>カード相互認証にて取得したセッション鍵</summary> 
    <MarshalAs(UnmanagedType.U4)> Public lngIdt As Integer
End Structure

#End Region

#End Region ' Public Structure
