Namespace Common
''' <summary>
''' トランザクション操作
''' </summary>
Public Enum DalrivoWlaDbTransaction
    ''' <summary>
    ''' 開始
    ''' </summary>
    Begin = 0

    ''' <summary>
    ''' コミット
    ''' </summary>
    Commit = 1

    ''' <summary>
    ''' ロールバック
    ''' </summary>
    Rollback = 2
End Enum
End Namespace
