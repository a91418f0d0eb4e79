''' <summary>
''' Carries the outcome of one card transaction as public fields that the constructor fills once.
''' There are no methods, so callers read the fields directly.
''' </summary>
Public Class Response
    Public _status As String
    Public _textResponse As String
    Public _cardType As String
    Public _tranCode As String
    Public _authCode As String
    Public _tranAmount As String
    Public _acqRefData As String
    Public _transID As String
    Public _isManual As Integer
    Public _invoice As String
    Public _ocTranID As Integer
    Public _cardHolder As String
    Public _last4 As String
    Public _issuer As String
    Public _creditTerm As String

    Public Sub New(ByVal status As String, _
                   ByVal textResponse As String, _
                   ByVal amount As Decimal, _
                   ByVal authCode As String, _
                   ByVal transID As String, _
                   ByVal transCode As String, _
                   ByVal isManual As Integer, _
                   ByVal cardType As String, _
                   ByVal invoice As String, _
                   ByVal ocTranID As Integer, _
                   ByVal cardHolder As String, _
                   ByVal last4 As String, _
                   ByVal issuer As String, _
                   ByVal credit_term As String)

        _status = status
        _textResponse = textResponse
        _transID = transID
        _authCode = authCode
        ' Set from transID, so _acqRefData and _transID always hold the same value.
        _acqRefData = transID
        ' The Decimal becomes a String using the current culture. For example, 12.5 gives "12.5",
        ' or "12,5" under a culture that uses a comma as the decimal separator.
        _tranAmount = amount
        _tranCode = transCode
        _isManual = isManual
        _cardType = cardType
        _invoice = invoice
        _ocTranID = ocTranID
        _cardHolder = cardHolder
        _last4 = last4
        _issuer = issuer
        _creditTerm = credit_term
    End Sub

End Class
