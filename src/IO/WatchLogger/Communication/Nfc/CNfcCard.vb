' Holds the result of one card read: a status plus the card count, IDm and PMm as hex text, all
' filled in by CPaSoRiController.GetIDm. The class is marked Serializable.
Option Explicit On

Imports WlaSystem.Common

Namespace IO.WatchLogger.Communication.Nfc
<Serializable()>
Public Class CNfcCard

#Region "定数"

    Private Const cstrClassName As String = "CICCard"

#End Region

#Region "フィールド"

    ''' <summary>
    ''' Starts as ReaderNotFound, so a new instance reports that status until a read sets another
    ''' one; the string fields start as empty strings, not Nothing.
    ''' </summary>
    Protected museICCardStatus As DalrivoICCardStatus = DalrivoICCardStatus.ReaderNotFound
    Protected mstrNumberOfCard As String = ""
    Protected mstrCardIDm As String = ""
    Protected mstrCardPmm As String = ""

#End Region

#Region "プロパティー"

    Public Property ICCardStatus() As DalrivoICCardStatus
        Get
            Return museICCardStatus
        End Get
        Set(ByVal value As DalrivoICCardStatus)
            museICCardStatus = value
        End Set
    End Property

    Public Property NumberOfCards() As String
        Get
            Return mstrNumberOfCard
        End Get
        Set(ByVal value As String)
            mstrNumberOfCard = value
        End Set
    End Property

    Public Property CardIDm() As String
        Get
            Return mstrCardIDm
        End Get
        Set(ByVal value As String)
            mstrCardIDm = value
        End Set
    End Property

    Public Property CardPmm() As String
        Get
            Return mstrCardPmm
        End Get
        Set(ByVal value As String)
            mstrCardPmm = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' The codes are not contiguous, because SystemError is 9. GetIDm sets SystemError when the
    ''' library fails to initialise.
    ''' </summary>
    Public Enum DalrivoICCardStatus As Integer
        ReaderNotFound = 0
        ReaderFound = 1
        CardNotFound = 2
        CardFound = 3
        SystemError = 9
    End Enum

End Class

End Namespace
