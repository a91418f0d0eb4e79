' Fills the main form's customer information panel for one customer and one of that customer's
' addresses, reading each value from SQL Server through the Query helper. A first query loads
' name, phone, email and business. A second query loads one address row, chosen by the given
' address id or, when none is given, as the first row the database returns. Several columns are
' stored encrypted and are decrypted inside the query with DECRYPTBYPASSPHRASE, then converted to
' text. The method leaves its results in the form-level fields customerID and addressID for the
' rest of frmMain to use.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'OBJECTS

    Private Sub PopulateCustomerInfo(ByVal custID As Integer, Optional ByVal addID As Integer = 0)

        ' The panel is made visible before any query runs, so it stays shown even if a later read
        ' throws.
        pnlCustInfo.Visible = True

        ' This is stored in the form-level field before any query runs, so other members of
        ' frmMain see the customer now shown; custID is also the key both queries filter on.
        customerID = custID

        'Basic Information
        SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',email)), business FROM customers WHERE customer_id = '" & custID & "'"
        ' Each field is read with its own SelectString call on the same SQL text, and the second
        ' argument is the zero-based position in the SELECT list. Index 0 is the decrypted first
        ' name, and index 4 is the business column, which is read without decryption.
        txtInfoFName.Text = Query.SelectString(SQL, 0)
        txtInfoLName.Text = Query.SelectString(SQL, 1)
        txtInfoPhone.Text = Query.SelectString(SQL, 2)
        txtEmail.Text = Query.SelectString(SQL, 3)
        txtBusiness.Text = Query.SelectString(SQL, 4)

        ' An addID of 0, the default, means no particular address was asked for. TOP 1 without
        ' ORDER BY then takes whichever address row the server returns first for the customer.
        If addID = 0 Then
            SQL = "SELECT TOP 1 CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city, state, zipcode, address_id, notes FROM customers_addresses WHERE customer_id = '" & custID & "' "
        Else
            ' When an address id is given, both the customer and the address id must match, so an
            ' id that belongs to another customer yields no row.
            SQL = "SELECT TOP 1 CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city, state, zipcode, address_id, notes FROM customers_addresses WHERE customer_id = '" & custID & "' AND address_id = '" & addID & "' "
        End If

        ' From here on SQL holds the address query and every read below uses it. Index 6 is notes,
        ' the last column, so reading it before the address lines does not change the result.
        txtInfoNotes.Text = Query.SelectString(SQL, 6)

        txtInfoAdd1.Text = Query.SelectString(SQL, 0)
        txtInfoAdd2.Text = Query.SelectString(SQL, 1)
        txtInfoCity.Text = Query.SelectString(SQL, 2)

        ' The state code is kept in a local variable because the combo box is set by index, not by
        ' text.
        Dim state As String = Query.SelectString(SQL, 3)

        ' Each state code maps to a fixed position in cmbInfoState. These indexes must follow the
        ' order of the combo box items, which is not strictly alphabetical by code (AR comes
        ' before AZ). An empty, lowercase or unlisted code clears the selection.
        Select Case state
            Case "AL"
                cmbInfoState.SelectedIndex = 0
            Case "AK"
                cmbInfoState.SelectedIndex = 1
            Case "AR"
                cmbInfoState.SelectedIndex = 2
            Case "AZ"
                cmbInfoState.SelectedIndex = 3
            Case "CA"
                cmbInfoState.SelectedIndex = 4
            Case "CO"
                cmbInfoState.SelectedIndex = 5
            Case "CT"
                cmbInfoState.SelectedIndex = 6
            Case "DE"
                cmbInfoState.SelectedIndex = 7
            Case "DC"
                cmbInfoState.SelectedIndex = 8
            Case "FL"
                cmbInfoState.SelectedIndex = 9
            Case "GA"
                cmbInfoState.SelectedIndex = 10
            Case "HI"
                cmbInfoState.SelectedIndex = 11
            Case "IA"
                cmbInfoState.SelectedIndex = 12
            Case "ID"
                cmbInfoState.SelectedIndex = 13
            Case "IL"
                cmbInfoState.SelectedIndex = 14
            Case "IN"
                cmbInfoState.SelectedIndex = 15
            Case "KS"
                cmbInfoState.SelectedIndex = 16
            Case "KY"
                cmbInfoState.SelectedIndex = 17
            Case "LA"
                cmbInfoState.SelectedIndex = 18
            Case "MA"
                cmbInfoState.SelectedIndex = 19
            Case "MD"
                cmbInfoState.SelectedIndex = 20
            Case "ME"
                cmbInfoState.SelectedIndex = 21
            Case "MI"
                cmbInfoState.SelectedIndex = 22
            Case "MN"
                cmbInfoState.SelectedIndex = 23
            Case "MO"
                cmbInfoState.SelectedIndex = 24
            Case "MS"
                cmbInfoState.SelectedIndex = 25
            Case "MT"
                cmbInfoState.SelectedIndex = 26
            Case "NC"
                cmbInfoState.SelectedIndex = 27
            Case "ND"
                cmbInfoState.SelectedIndex = 28
            Case "NE"
                cmbInfoState.SelectedIndex = 29
            Case "NH"
                cmbInfoState.SelectedIndex = 30
            Case "NJ"
                cmbInfoState.SelectedIndex = 31
            Case "NM"
                cmbInfoState.SelectedIndex = 32
            Case "NV"
                cmbInfoState.SelectedIndex = 33
            Case "NY"
                cmbInfoState.SelectedIndex = 34
            Case "OH"
                cmbInfoState.SelectedIndex = 35
            Case "OK"
                cmbInfoState.SelectedIndex = 36
            Case "OR"
                cmbInfoState.SelectedIndex = 37
            Case "PA"
                cmbInfoState.SelectedIndex = 38
            Case "RI"
                cmbInfoState.SelectedIndex = 39
            Case "SC"
                cmbInfoState.SelectedIndex = 40
            Case "SD"
                cmbInfoState.SelectedIndex = 41
            Case "TN"
                cmbInfoState.SelectedIndex = 42
            Case "TX"
                cmbInfoState.SelectedIndex = 43
            Case "UT"
                cmbInfoState.SelectedIndex = 44
            Case "VT"
                cmbInfoState.SelectedIndex = 45
            Case "VA"
                cmbInfoState.SelectedIndex = 46
            Case "WA"
                cmbInfoState.SelectedIndex = 47
            Case "WV"
                cmbInfoState.SelectedIndex = 48
            Case "WI"
                cmbInfoState.SelectedIndex = 49
            Case "WY"
                cmbInfoState.SelectedIndex = 50
            Case Else
                cmbInfoState.SelectedIndex = -1
        End Select

        ' Index 4 is zipcode, which is read as stored, like city and state.
        txtInfoZipcode.Text = Query.SelectString(SQL, 4)

        ' Index 5 is address_id. With addID = 0 this records which row TOP 1 actually picked, so
        ' addressID matches the address now displayed; with addID = 5 it reads back 5 when that
        ' row exists.
        addressID = Query.SelectInteger(SQL, 5)

    End Sub

End Class
