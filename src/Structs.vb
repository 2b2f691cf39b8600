''' <summary>
''' アクセス鍵
''' </summary>
Public Structure StructureAccessKey
	''' <summary>
	''' グループサービス鍵
	''' </summary>
	Dim lngGroupServiceKey As Integer

	''' <summary>
	''' ユーザーサービス鍵
	''' </summary>
	Dim lngUserServiceKey As Integer
End Structure


''' <summary>
''' リーダーライター書込みパラメータ
''' </summary>
Public Structure StructureReaderWriterMode
	''' <summary>
	''' ポート名
	''' </summary>
	Dim strPortName As String

	''' <summary>
	''' ボーレート
	''' </summary>
	Dim lngBardRate As Integer

	''' <summary>
	''' 暗号化モード
	''' </summary>
	Dim bytEncryptionMode As Byte

	''' <summary>
	''' KAR
	''' </summary>
	Dim lngKar As Integer

	''' <summary>
	''' KBR
	''' </summary>
	Dim lngKbr As Integer
End Structure

''' <summary>
''' 書き込みサービス鍵リスト
''' </summary>
Public Structure StructureAppendKeyList
	''' <summary>
	''' 追加フラグ
	''' </summary>
	Dim bytAppendFlag As Byte

	''' <summary>
	''' グループサービス鍵
	''' </summary>
	Dim lngGroupServiceKey As Integer

	''' <summary>
	''' ユーザーサービス鍵
	''' </summary>
	Dim lngUserServiceKey As Integer

	''' <summary>
	''' エリア鍵数
	''' </summary>
	Dim bytNumberOfAreaKeys As Byte

	''' <summary>
	''' エリアキーリスト格納場所
	''' </summary>
	Dim lngAreaKeyList As Integer

	''' <summary>
	''' サービス鍵数
	''' </summary>
	Dim bytNumberOfServiceKeys As Byte

	''' <summary>
	''' サービス鍵リスト格納場所
	''' </summary>
	Dim lngServiceKeyList As Integer
End Structure

''' <summary>
''' 書き込みサービス鍵リスト２（タイプ２用）
''' </summary>
Public Structure StructureAppendKeyList2
	''' <summary>
	''' 追加フラグ
	''' </summary>
	Dim bytAppendFlag As Byte

	''' <summary>
	''' グループサービス鍵
	''' </summary>
	Dim lngGroupServiceKey As Integer

	''' <summary>
	''' ユーザーサービス鍵
	''' </summary>
	Dim lngUserServiceKey As Integer

	''' <summary>
	''' エリア鍵数
	''' </summary>
	Dim bytNumberOfAreaKeys As Byte

	''' <summary>
	''' エリアキーリスト格納場所
	''' </summary>
	Dim lngAreaKeyList2 As Integer

	''' <summary>
	''' サービス鍵数
	''' </summary>
	Dim bytNumberOfServiceKeys As Byte

	''' <summary>
	''' サービス鍵リスト格納場所
	''' </summary>
	Dim lngServiceKeyList2 As Integer
End Structure

''' <summary>
''' 公開鍵交換情報（タイプ２用）
''' </summary>
Public Structure StructureKeyExchangeInformationForType2
	''' <summary>
	''' 応答コード
	''' </summary>
	Dim lngResultCode As Integer

	''' <summary>
	''' 鍵交換情報 1N(端末用)格納場所
	''' </summary>
	Dim lngKeyExchangeInformation1 As Integer

	''' <summary>
	''' 鍵交換情報 2N(端末用)格納場所
	''' </summary>
	Dim lngKeyExchangeInformation2 As Integer
End Structure

''' <summary>
''' 出力構造体　ブロックデータ読み出し
''' </summary>
Public Structure OutputStructureReadBlockWithoutEncryption
	''' <summary>
	''' ステータス１
	''' </summary>
	Dim lngStatusFlag1 As Integer

	''' <summary>
	''' ステータス２
	''' </summary>
	Dim lngStatusFlag2 As Integer

	''' <summary>
	''' 結果ブロック数
	''' </summary>
	Dim lngResultNumberOfBlocks As Integer

	''' <summary>
	''' ブロック読み出し先
	''' </summary>
	Dim lngBlockData As Integer
End Structure

''' <summary>
''' 入力構造体　ポーリング
''' </summary>
Public Structure StructurePolling
	''' <summary>
	''' システムコード
	''' </summary>
	Dim lngSystemCode As IntPtr

	''' <summary>
	''' タイムスロット
	''' </summary>
	Dim bytTimeSlot As Byte
End Structure

''' <summary>
''' 出力構造体　サービスの要求
''' </summary>
Public Structure OutputStructureRequestService
	''' <summary>
	''' 返却サービス数
	''' </summary>
	Dim lngResultNumberOfServices As Integer

	''' <summary>
	''' 返却サービス鍵のバージョン一覧
	''' </summary>
	Dim lngServiceKeyVersionList As Integer
End Structure

''' <summary>
''' 出力構造体　書き込み
''' </summary>
Public Structure OutputStructureWriteBlock
	''' <summary>
	''' ステータス１
	''' </summary>
	Dim lngStatusFlag1 As Integer

	''' <summary>
	''' ステータス２
	''' </summary>
	Dim lngStatusFlag2 As Integer
End Structure

''' <summary>
''' 出力構造体　書き込み（非暗号化）
''' </summary>
Public Structure OutputStructureWriteBlockWithoutEncryption
	''' <summary>
	''' ステータス１
	''' </summary>
	Dim lngStatusFlag1 As Integer

	''' <summary>
	''' ステータス２
	''' </summary>
	Dim lngStatusFlag2 As Integer
End Structure

''' <summary>
''' 出力構造体　システムコードの要求
''' </summary>
Public Structure OutputStructureRequestSystemCode
	''' <summary>
	''' 返却システムコード数
	''' </summary>
	Dim bytNumberOfSystemCodes As Byte

	''' <summary>
	''' システムコードリスト
	''' </summary>
	Dim lngSystemCodeList As Integer
End Structure

''' <summary>
''' 出力構造体　サービスコード検索
''' </summary>
Public Structure OutputStructureSearchServiceCode
	''' <summary>
	''' 返却サービスコード数
	''' </summary>
	Dim lngNumberOfServiceCodes As Integer

	''' <summary>
	''' サービスコードリスト
	''' </summary>
	Dim lngServiceCodeList As Integer

	''' <summary>
	''' 返却エリアコード数
	''' </summary>
	Dim lngNumberOfAreaCodes As Integer

	''' <summary>
	''' エリアコードリスト
	''' </summary>
	Dim lngAreaCodeList As Integer

	''' <summary>
	''' サービスコードリスト終端格納場所
	''' </summary>
	Dim lngEndServiceCodeList As Integer
End Structure

''' <summary>
''' 公開鍵交換情報
''' </summary>
Public Structure StructureKeyExchangeInformation
	''' <summary>
	''' 鍵交換情報 1（端末用）格納場所
	''' </summary>
	Dim lngKeyExchangeInformation1 As Integer

	''' <summary>
	''' 鍵交換情報 2（端末用）格納場所
	''' </summary>
	Dim lngKeyExchangeInformation2 As Integer
End Structure

''' <summary>
''' 鍵情報（タイプ２用）
''' </summary>
Public Structure StructureKeyInformationForType2
	''' <summary>
	''' パッケージ種別
	''' </summary>
	Dim bytPackageKind As Byte

	''' <summary>
	''' 旧鍵格納場所
	''' </summary>
	Dim lngOldKey As Integer

	''' <summary>
	''' 新鍵格納場所
	''' </summary>
	Dim lngNewKey As Integer

	''' <summary>
	''' 新鍵バージョン格納場所
	''' </summary>
	Dim lngNewKeyVersion As Integer

	''' <summary>
	''' 親鍵格納場所
	''' </summary>
	Dim lngParentKey As Integer

	''' <summary>
	''' インターバル時鍵交換情報 1NM(MS用)格納場所
	''' </summary>
	Dim lngIntervalKeyExchangeInformation1 As Integer

	''' <summary>
	''' インターバル時鍵交換情報 2NM(MS用)格納場所
	''' </summary>
	Dim lngIntervalKeyExchangeInformation2 As Integer
End Structure

''' <summary>
''' 鍵情報
''' </summary>
Public Structure StructureKeyInformation
	''' <summary>
	''' 旧鍵格納場所
	''' </summary>
	Dim lngOldKey As Integer

	''' <summary>
	''' 新鍵格納場所
	''' </summary>
	Dim lngNewKey As Integer

	''' <summary>
	''' 新鍵バージョン格納場所
	''' </summary>
	Dim lngNewKeyVersion As Integer

	''' <summary>
	''' 親鍵格納場所
	''' </summary>
	Dim lngParentKey As Integer
End Structure

''' <summary>
''' カード情報
''' </summary>
Public Structure StructureCardInformation
	''' <summary>
	''' VB structures lay out their fields in declared order, so reordering these fields or changing
	''' their types changes the layout. The lng prefix does not mean Long: this field is an IntPtr,
	''' the address of the IDm buffer, as wide as a pointer of the process.
	''' </summary>
	Dim lngCardIdm As IntPtr
	''' <summary>
	''' Both fields are 0 when the structure is declared without assignment. A zero here can
	''' therefore also mean the field was never filled.
	''' </summary>
	Dim lngCardPmm As IntPtr
End Structure

''' <summary>
''' 出力構造体　結果アクセス鍵
''' </summary>
Public Structure StructureResultAccessKey
	''' <summary>
	''' 結果グループサービス鍵
	''' </summary>
	Dim lngResultGroupServiceKey As Integer

	''' <summary>
	''' 結果ユーザーサービス鍵
	''' </summary>
	Dim lngResultUserServiceKey As Integer
End Structure

''' <summary>
''' Reader／Writerモード
''' </summary>
Public Structure StructureReaderWriterModeWithoutEncryption
	''' <summary>
	''' This carries the same port name and rate fields as StructureReaderWriterMode, but without
	''' the encryption mode and the KAR and KBR fields. A type change to either pair belongs in both
	''' structures. strPortName is a reference field and stays Nothing until it is assigned.
	''' </summary>
	Dim strPortName As String
	''' <summary>
	''' This is a 32-bit Integer despite the lng prefix. It holds 0 until assigned, so a zero rate
	''' can mean the field was never set.
	''' </summary>
	Dim lngBardRate As Integer
End Structure

''' <summary>
''' キーリスト
''' </summary>
Public Structure StructureKeyList
	''' <summary>
	''' システム鍵
	''' </summary>
	Dim lngSystemKey As Integer

	''' <summary>
	''' エリア0000鍵
	''' </summary>
	Dim lngArea0000Key As Integer

	''' <summary>
	''' エリア鍵数
	''' </summary>
	Dim bytNumberOfAreaKeys As Byte

	''' <summary>
	''' エリア鍵リスト格納場所
	''' </summary>
	Dim lngAreaKeyList As Integer

	''' <summary>
	''' サービス鍵数
	''' </summary>
	Dim bytNumberOfServiceKeys As Byte

	''' <summary>
	''' サービス鍵リスト格納場所
	''' </summary>
	Dim lngServiceKeyList As Integer
End Structure
