''' <summary>
''' The base class that Orders.ServerReport.vb names. Orders' unqualified data calls (SelectString,
''' SelectInteger, NumRows, NonQuery, GetSetting) are the Query members inherited through it, on
''' the same MySQL connection string as Orders' own mQuery.
''' </summary>
Public Class Taxes
    Inherits Query

    Public Sub New(ByVal myConnString As String)
        MyBase.New(myConnString)
    End Sub

    ''' <summary>
    ''' Two hex digits of one byte, as an RTF \'hh escape takes them (AsciiEncode).
    ''' </summary>
    Protected Shared Function ByteToHex(ByVal b As Byte) As String
        Return b.ToString("x2")
    End Function
End Class
