Namespace Common
''' <summary>
''' ユーザーイメージ
''' </summary>
Public Enum DalrivoWlaUserImage

    ''' <summary>
    ''' (オプション)男性1
    ''' </summary>
    Male1 = 0


    ''' <summary>
    ''' (オプション)男性2
    ''' </summary>
    Male2


    ''' <summary>
    ''' (オプション)男性3
    ''' </summary>
    Male3 = 2


    ''' <summary>
    ''' (オプション)女性1
    ''' </summary>
    female1 = 3


    ''' <summary>
    ''' (オプション)女性2
    ''' </summary>
    female2 = 4


    ''' <summary>
    ''' (オプション)女性3
    ''' </summary>
    female3 = 5

End Enum
End Namespace
