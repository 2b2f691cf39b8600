Namespace Common
''' <summary> 
''' 	編集モード
''' </summary>
Public Enum DalrivoWlaEditMode
    ''' <summary> 
    ''' 追加
    ''' </summary>
    Add = 0
    ''' <summary>
    ''' 編集
    ''' </summary>
    Edit = 1
    ''' <summary>
    ''' 削除
    ''' </summary>
    Delete = 2
    ''' <summary>
    ''' 照会
    ''' </summary>
    Inquiry = 3
End Enum
End Namespace
