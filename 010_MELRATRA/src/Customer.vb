''' <summary>
''' One customer with the decrypted name (its text) and phone.
''' </summary>
Public Class Customer

    Public customerID As Integer
    Public fname As String = ""
    Public lname As String = ""
    Public phone As String = ""

    ''' <summary>
    ''' Loads the three decrypted columns for customer_id through DataAccess.SelectRow. When no row
    ''' comes back or the query fails, the name and phone stay "".
    ''' </summary>
    Public Sub New(ByVal connStr As String, ByVal customer_id As Integer)
        customerID = customer_id
        Dim row As String() = DataAccess.SelectRow(connStr, "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) FROM customers WHERE customer_id = @id", customer_id)
        If row IsNot Nothing Then
            fname = row(0)
            lname = row(1)
            phone = row(2)
        End If
    End Sub

    ''' <summary>
    ''' Trim drops the joining space when either name part is empty, so a customer with no row
    ''' prints as "".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return (fname & " " & lname).Trim()
    End Function

End Class
