' Stand-in for the SSP1126 PC-POS card-reader SDK (SSP1126.PcPos.*; no device): the reader answers on any port or address, and a purchase comes back not paid unless a test has set PcPosFactory.AnswerPaid.

Namespace SSP1126.PcPos.Infrastructure

    Public Enum ResponseLanguage
        Farsi
    End Enum

    Public Enum AsyncType
        Async
    End Enum

    ''' <summary>The reader's answer to a purchase.</summary>
    Public Class PosResult
        Public Property Paid() As Boolean
    End Class

End Namespace

Namespace SSP1126.PcPos.BaseClasses

    Public Class PcPosFactory

        ''' <summary>False unless a test sets it: the answer every purchase gets.</summary>
        Public Shared Property AnswerPaid() As Boolean

        ''' <summary>Serial/USB set-up with the text of Config.IR; the reader is always there.</summary>
        Public Function SetCom(ByVal setting As String) As Boolean
            Return True
        End Function

        ''' <summary>Network set-up with the text of Config.IR; the reader is always there.</summary>
        Public Function SetLan(ByVal setting As String) As Boolean
            Return True
        End Function

        Public Sub Initialization(ByVal language As Infrastructure.ResponseLanguage, ByVal value As String, ByVal mode As Infrastructure.AsyncType)
        End Sub

        Public Function PcStarterPurchase(ByVal amount As String, ByVal value2 As String, ByVal value3 As String, ByVal value4 As String,
                                          ByVal value5 As String, ByVal value6 As String, ByVal value7 As String, ByVal value8 As Integer,
                                          ByVal value9 As String, ByVal value10 As Integer) As Infrastructure.PosResult
            Return New Infrastructure.PosResult With {.Paid = AnswerPaid}
        End Function

    End Class

End Namespace
