Namespace Common
''' <summary>
''' 	バックアップ種別
''' </summary>
Public Enum DalrivoWlaBackupMode
    ''' <summary>
    ''' バックアップ処理実行なし
    ''' </summary>

    None = 0

    ''' <summary>
    ''' フルバックアップ
    ''' </summary>
    Full = 1

    ''' <summary>
    ''' 差分バックアップ実行
    ''' </summary>
    Differential = 2


    ''' <summary>
    ''' 差分バックアップ上書き
    ''' </summary>
    DifferentialOverwrite = 3

End Enum
End Namespace
