Imports System.IO
Imports WlaSystem.IO.WatchLogger.Communication.Nfc
Imports WlaSystem.IO.WatchLogger.Communication.Nfc.FeliCa
Imports Xunit

''' <summary>
''' PaSoRi制御のテスト(felica.dll の代替 stubs/felica が読むリーダーファイルを FELICA_READER で指定する)
''' </summary>
Public Class CPaSoRiControllerTest

    <Fact>
    Public Sub IsPaSoRiExistFollowsReaderFile()
        ' An empty reader file means a reader that is present but holds no card.
        PointAtNewFile("FELICA_READER")
        Assert.True(New CPaSoRiController().IsPaSoRiExist())

        ' A path to a file that does not exist means there is no reader.
        Environment.SetEnvironmentVariable("FELICA_READER", Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
        Assert.False(New CPaSoRiController().IsPaSoRiExist())
    End Sub

    <Fact>
    Public Sub GetIDmReadsFirstCardOnReader()
        ' Each line is one card, given as IDm and PMm; the blank line is not counted, so two cards
        ' are found.
        PointAtNewFile("FELICA_READER", "0123456789ABCDEF 00F1000000014300", "", "1111111111111111 2222222222222222")

        Dim objCard As CNfcCard = New CPaSoRiController().GetIDm()

        Assert.Equal(CNfcCard.DalrivoICCardStatus.CardFound, objCard.ICCardStatus)
        ' The count is a two-digit string, and the first card's IDm and PMm are the ones returned.
        Assert.Equal("02", objCard.NumberOfCards)
        Assert.Equal("0123456789ABCDEF", objCard.CardIDm)
        Assert.Equal("00F1000000014300", objCard.CardPmm)
    End Sub

    <Fact>
    Public Sub GetIDmReportsMissingCardAndMissingReader()
        PointAtNewFile("FELICA_READER")
        Assert.Equal(CNfcCard.DalrivoICCardStatus.CardNotFound, New CPaSoRiController().GetIDm().ICCardStatus)

        ' With the variable unset, GetIDm reports ReaderNotFound instead of throwing.
        Environment.SetEnvironmentVariable("FELICA_READER", Nothing)
        Assert.Equal(CNfcCard.DalrivoICCardStatus.ReaderNotFound, New CPaSoRiController().GetIDm().ICCardStatus)
    End Sub

End Class
