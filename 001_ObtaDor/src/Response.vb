''' <summary>
''' Holds the outcome of one payment transaction in public fields that the constructor fills. The
''' constructor copies transID into both _transID and _acqRefData, stores the decimal amount as text
''' and leaves _ocTranID at 0.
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
    ''' <summary>
    ''' No constructor argument sets this field, so it stays 0 until something assigns it.
    ''' </summary>
    Public _ocTranID As Integer
    Public _creditTerm As String

    Public Sub New(ByVal status As String, ByVal textResponse As String, ByVal amount As Decimal, ByVal authCode As String, ByVal transID As String, ByVal transCode As String, ByVal isManual As Integer, ByVal cardType As String, ByVal invoice As String, ByVal credit_term As String)
        _status = status
        _textResponse = textResponse
        _transID = transID
        _authCode = authCode
        _acqRefData = transID
        ' The implicit Decimal-to-String conversion uses the current culture, so 12.5 can become
        ' "12.5" or "12,5".
        _tranAmount = amount
        _tranCode = transCode
        _isManual = isManual
        _cardType = cardType
        _invoice = invoice
        _creditTerm = credit_term
    End Sub

End Class
