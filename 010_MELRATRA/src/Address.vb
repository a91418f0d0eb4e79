''' <summary>
''' One delivery address of a customer (customers_addresses), street lines decrypted.
''' </summary>
Public Class Address

    Public addressID As Integer
    Public address1 As String = ""
    Public address2 As String = ""
    Public city As String = ""
    Public state As String = ""
    Public zipcode As String = ""

    Public Sub New(ByVal connStr As String, ByVal address_id As Integer)
        addressID = address_id
        ' The id is bound as @id. Both street lines are decrypted inside the query.
        Dim row As String() = DataAccess.SelectRow(connStr, "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city, state, zipcode FROM customers_addresses WHERE address_id = @id", address_id)
        ' When no row is found, addressID is still set and the other fields keep their ""
        ' defaults.
        If row IsNot Nothing Then
            address1 = row(0)
            address2 = row(1)
            city = row(2)
            state = row(3)
            zipcode = row(4)
        End If
    End Sub

End Class
