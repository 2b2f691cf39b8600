' Input-method modes numbered 0 to 8; NoControl, value 0, is the default value.
Namespace Common
    Public Enum DalrivoWlaImeMode
        NoControl = 0

        ImeOn = 1

        ImeOff = 2

        Disable = 3

        Hiragana = 4

        Katakana = 5

        KatakanaHalf = 6

        AlphaFull = 7

        Alpha = 8
    End Enum
End Namespace
