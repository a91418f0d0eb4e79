''' <summary>
''' Lets the user pick, search for or create a customer account and attach the checkout balance to
''' it. Load fills the list box with every account, and the search button refills it by matching the
''' account name or the customer's decrypted name or phone. Choosing an entry runs PopulateInfo,
''' which fills the account fields and then calls PopulateCustomer and PopulateInvoices. The save
''' button can create a customer and address, then inserts or updates the account and writes
''' mAccountID back into formCheckout before closing with OK. The caller must set formCheckout
''' before the form loads, and set formMain before Button6 is used.
''' </summary>
Public Class frmAccount
    ''' <summary>
    ''' Zero means a new account that does not exist yet; Button3 checks this value to choose
    ''' between INSERT and UPDATE.
    ''' </summary>
    Public mAccountID As Integer
    ''' <summary>
    ''' Load reads the balance from here, and Button3 writes the chosen account ID back into it.
    ''' </summary>
    Public formCheckout As frmCheckout
    ''' <summary>
    ''' Shared scratch buffer; every method overwrites it with its own query before running.
    ''' </summary>
    Private mSQL As String
    ''' <summary>
    ''' Helper that reads one column by index from a query's result, and also runs non-queries and
    ''' table selects.
    ''' </summary>
    Private mQuery As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    ''' <summary>
    ''' Used together with mCommand and mReader only by the Load and search handlers.
    ''' </summary>
    Private mConn As SqlClient.SqlConnection
    Private mCommand As SqlClient.SqlCommand
    Private mReader As SqlClient.SqlDataReader
    Private mAmount As Decimal
    ''' <summary>
    ''' Zero means no customer is linked; Button3 then creates one if any customer info was typed.
    ''' </summary>
    Private mCustomerID As Integer
    ''' <summary>
    ''' Button6 uses this to enable the main form's timer.
    ''' </summary>
    Public formMain As frmMain

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent so the controls already exist when the background and
        ' theme are applied.
        My.Forms.frmLogin.setFormBackground(Me, True)
        My.Forms.frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Cancel tells the caller that no account was attached.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub frmAccount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cList As Category

        ' Uses "C" currency format, so a balance of 12.5 shows as "Adding $12.50 to Account" under
        ' a US culture; Button3 reuses this text in its prompt.
        lblAmount.Text = "Adding " & Format(formCheckout.balance, "C") & " to Account"

        mSQL = "SELECT account_id, account_name FROM accounts ORDER BY account_name"
        Try
            mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader
            While mReader.Read
                ' Each list item pairs the account ID with its name; the selection handler reads
                ' the ID back through _CatID.
                cList = New Category(mReader.GetValue(0), mReader.GetString(1))
                lbxAccounts.Items.Add(cList)
            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch err As Exception
            ' If the query fails the error is logged and the list keeps whatever rows it already
            ' had.
            ErrorLog.AppEventLog(err, "")
            mConn.Dispose()
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim cList As Category

        ' Matches the search text as a substring of the account name, or of the linked customer's
        ' decrypted first name, last name, "first last" or phone. For example, "Ann S" matches
        ' first name "Ann" and last name "Smith" only through the combined clause.
        mSQL = "SELECT account_id, account_name FROM accounts WHERE account_name LIKE '%' + @search + '%' " & _
            "OR customer_id IN (SELECT customer_id FROM customers WHERE CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) LIKE '%' + @search + '%' " & _
            "OR CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) LIKE '%' + @search + '%' " & _
            "OR CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) LIKE '%' + @search + '%' " & _
            "OR CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) LIKE '%' + @search + '%') " & _
            "ORDER BY account_name"
        Try
            mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(mSQL, mConn)
            ' Size -1 binds the value as varchar(max), so the text is passed as a parameter and is
            ' never spliced into the SQL.
            mCommand.Parameters.Add("@search", SqlDbType.VarChar, -1).Value = txtSearch.Text
            mReader = mCommand.ExecuteReader
            ' The list is cleared only after the reader opens, so a query that fails leaves the
            ' earlier results visible.
            lbxAccounts.Items.Clear()
            While mReader.Read
                cList = New Category(mReader.GetValue(0), mReader.GetString(1))
                lbxAccounts.Items.Add(cList)
            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch err As Exception
            ErrorLog.AppEventLog(err, "")
            mConn.Dispose()
        End Try
    End Sub

    Private Sub lbxAccounts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxAccounts.SelectedIndexChanged
        ' The index is -1 after the list is cleared or emptied, and then there is nothing to load.
        If lbxAccounts.SelectedIndex < 0 Then

        Else
            PopulateInfo(CType(lbxAccounts.SelectedItem, Category)._CatID)
        End If
    End Sub

    Private Sub PopulateInfo(ByVal accountID As Integer)
        mAccountID = accountID
        ' The account ID is an Integer, so concatenating it yields a plain number in the WHERE
        ' clause.
        mSQL = "SELECT account_name, account_balance, customer_id FROM accounts WHERE account_id = " & mAccountID
        txtAccountName.Text = mQuery.SelectString(mSQL, 0)
        txtAccountBalance.Text = Format(mQuery.SelectDecimal(mSQL, 1), "c")
        ' The linked customer ID drives the customer lookup, and Button3 later saves it back to
        ' the account.
        mCustomerID = mQuery.SelectInteger(mSQL, 2)
        PopulateCustomer(mCustomerID)

        ' An existing account's name is locked because saving only updates its customer link;
        ' Button2 unlocks it again.
        txtAccountName.ReadOnly = True

        PopulateInvoices(mAccountID)
    End Sub

    Private Sub PopulateCustomer(ByVal customerID As Integer)
        ' Decrypts each personal field to varchar, while business is stored in plain form; columns
        ' are then read by index 0 to 5.
        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), " & _
            "CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone2)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',email)), business FROM customers " & _
            "WHERE customer_id = " & customerID
        txtInfoFName.Text = mQuery.SelectString(mSQL, 0)
        txtInfoLName.Text = mQuery.SelectString(mSQL, 1)
        txtInfoPhone.Text = mQuery.SelectString(mSQL, 2)
        txtInfoPhone2.Text = mQuery.SelectString(mSQL, 3)
        txtEmail.Text = mQuery.SelectString(mSQL, 4)
        txtBusiness.Text = mQuery.SelectString(mSQL, 5)

        ' TOP 1 takes a single address for the customer, and with no ORDER BY the query does not
        ' fix which one.
        mSQL = "SELECT TOP 1 CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city, state, zipcode FROM customers_addresses " & _
            "WHERE customer_id = " & customerID
        txtInfoAdd1.Text = mQuery.SelectString(mSQL, 0)
        txtInfoAdd2.Text = mQuery.SelectString(mSQL, 1)
        txtInfoCity.Text = mQuery.SelectString(mSQL, 2)
        ' Maps the two-letter code to a fixed combo index, from 0 to 50, which assumes the combo
        ' holds these 51 entries in this exact order; an unknown or empty code clears the
        ' selection with -1.
        Select Case mQuery.SelectString(mSQL, 3)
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
        txtInfoZipcode.Text = mQuery.SelectString(mSQL, 4)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Using frmCustomerSearch As New frmCustomer_Search
            frmCustomerSearch.textBox = txtCustomerID
            ' The search dialog writes the chosen customer ID into txtCustomerID; if the result is
            ' not OK, nothing is read.
            If frmCustomerSearch.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        End Using

        ' The text is compared to 0 by implicit numeric conversion; 0 means no customer was
        ' picked.
        If txtCustomerID.Text <> 0 Then
            mCustomerID = txtCustomerID.Text
            PopulateCustomer(txtCustomerID.Text)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Zeroing both IDs switches the form to new-account mode, so Button3 will insert.
        mCustomerID = 0
        mAccountID = 0

        txtAccountName.ReadOnly = False

        ClearFields()
    End Sub

    Private Sub ClearFields()
        ' A new account starts with a zero balance shown.
        txtAccountBalance.Text = "0.00"
        txtAccountName.Text = ""
        txtBusiness.Text = ""
        txtCustomerID.Text = ""
        txtEmail.Text = ""
        txtInfoAdd1.Text = ""
        txtInfoAdd2.Text = ""
        txtInfoCity.Text = ""
        txtInfoFName.Text = ""
        txtInfoLName.Text = ""
        txtInfoPhone.Text = ""
        txtInfoPhone2.Text = ""
        txtInfoZipcode.Text = ""

        ' The grid is unbound first, because Rows.Clear is not allowed on a data-bound
        ' DataGridView.
        dgvAccounts.DataSource = Nothing
        dgvAccounts.Rows.Clear()
    End Sub

    Private Sub txtEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.Click, txtInfoPhone.Click, txtInfoPhone2.Click, txtInfoZipcode.Click, txtInfoCity.Click, txtInfoLName.Click, txtInfoFName.Click, txtInfoAdd2.Click, txtInfoAdd1.Click, txtEmail.Click, txtBusiness.Click, txtAccountName.Click
        ' The keyboard dialog gets the clicked text box itself, so it edits that box in place.
        If My.Settings.onscreen_keyboard = True Then
            Using frmKeyboard As New frmKeyboard
                frmKeyboard.textBox = sender
                frmKeyboard.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' An account name is required, since it is the only value every new account must supply.
        If txtAccountName.Text = "" Then
            Using frmDialog As New frmDialog("You must enter an account name.")
                frmDialog.ShowDialog()
            End Using
            Exit Sub
        End If

        ' Builds on the label text, e.g. "Adding $12.50 to Account titled Smith?", and anything
        ' other than Yes aborts the save.
        Using frmConfirm As New frmConfirm(lblAmount.Text & " titled " & txtAccountName.Text & "?", True, "", "")
            If frmConfirm.ShowDialog <> Windows.Forms.DialogResult.Yes Then Return
        End Using

        ' A customer record is created only when none is linked and at least one of first name,
        ' last name, phone or street address was typed.
        If mCustomerID = 0 And (txtInfoFName.Text <> "" Or txtInfoLName.Text <> "" Or txtInfoPhone.Text <> "" Or txtInfoAdd1.Text <> "") Then
            mSQL = "INSERT INTO customers (fname, lname, phone, active, regdate, discard) VALUES(ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@p0)" & _
                ",ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@p1)" & _
                ",ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@p2)" & _
                ",'Y','" & _
                Format(Now(), "yyyyMMddHHmmss") & _
                "','N')"
            ' The three values bind by position to @p0, @p1 and @p2, and regdate is a 14-digit
            ' local timestamp in yyyyMMddHHmmss form.
            ExecuteWithParameters(mSQL, txtInfoFName.Text, txtInfoLName.Text, txtInfoPhone.Text)

            ' The new ID is found by matching the decrypted name and phone. ExecuteScalar returns
            ' the first row's value, so with several identical customers the query does not fix
            ' which ID comes back, and with no row the result is 0.
            mSQL = "SELECT customer_id FROM customers WHERE CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) = @p0 AND CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) = @p1 AND CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) = @p2"
            Dim customerResult As Object = ExecuteWithParameters(mSQL, txtInfoFName.Text, txtInfoLName.Text, txtInfoPhone.Text)
            Dim newCustomerID As Integer = If(customerResult Is Nothing OrElse IsDBNull(customerResult), 0, CInt(customerResult))
            mCustomerID = newCustomerID

            ' The address is saved only when street, city, state and zip are all filled.
            If txtInfoAdd1.Text <> "" And txtInfoCity.Text <> "" And cmbInfoState.Text <> "" And txtInfoZipcode.Text <> "" Then
                ' Binds street 1, street 2 and phone encrypted, and city, state and zip as plain
                ' text, in the order @p0 to @p5.
                mSQL = "INSERT INTO customers_addresses (customer_id, address1, address2, city, state, zipcode, phone, notes) VALUES ('" & _
                    newCustomerID & _
                    "',ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@p0)" & _
                    ",ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@p1)" & _
                    ",@p2" & _
                    ",@p3" & _
                    ",@p4" & _
                    ",ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@p5)" & _
                    ", '')"
                ExecuteWithParameters(mSQL, txtInfoAdd1.Text, txtInfoAdd2.Text, txtInfoCity.Text, cmbInfoState.Text, txtInfoZipcode.Text, txtInfoPhone.Text)

                mSQL = "SELECT address_id FROM customers_addresses WHERE customer_id = '" & newCustomerID & "'"
                Dim addressID As Integer = mQuery.SelectInteger(mSQL, 0)
            End If
        End If

        ' A zero account ID inserts a new account; otherwise only the existing account's customer
        ' link is updated.
        If mAccountID = 0 Then
            ' The trailing SELECT returns the new identity from this insert, so ExecuteScalar
            ' yields the new account_id; the timestamp is inlined as a 14-digit number.
            mSQL = "INSERT INTO accounts (account_name, customer_id, date) VALUES (@p0," & mCustomerID & "," & Format(Now(), "yyyyMMddHHmmss") & "); SELECT CAST(SCOPE_IDENTITY() AS int)"
            Dim accountResult As Object = ExecuteWithParameters(mSQL, txtAccountName.Text)
            ' Nothing means ExecuteWithParameters caught and logged an error.
            If accountResult Is Nothing OrElse IsDBNull(accountResult) Then
                Using frmDialog As New frmDialog("The account could not be created.")
                    frmDialog.ShowDialog()
                End Using
                Exit Sub
            End If

            mAccountID = CInt(accountResult)
        Else
            mSQL = "UPDATE accounts SET customer_id = " & mCustomerID & " WHERE account_id = " & mAccountID
            mQuery.NonQuery(mSQL)
        End If

        ' Hands the chosen or created account back to the checkout form, which reads it after this
        ' dialog returns OK.
        formCheckout.mAccountID = mAccountID

        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Function ExecuteWithParameters(ByVal sql As String, ByVal ParamArray values() As String) As Object
        Try
            Using conn As New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
                conn.Open()
                Using cmd As New SqlClient.SqlCommand(sql, conn)
                    For i As Integer = 0 To values.Length - 1
                        cmd.Parameters.Add("@p" & i, SqlDbType.VarChar, -1).Value = values(i)
                    Next
                    Return cmd.ExecuteScalar()
                End Using
            End Using
        Catch err As Exception
            ErrorLog.AppEventLog(err, "")
            Return Nothing
        End Try
    End Function

    Private Sub PopulateInvoices(ByVal accountID)
        ' Lists invoices linked through the account-to-order table, oldest first; the column
        ' aliases become the grid headers that CellFormatting matches on.
        mSQL = "SELECT invoice_id AS 'Invoice ID', grand_total AS 'Grand Total', order_date AS 'Date' FROM orders WHERE invoice_id IN (SELECT invoice_id FROM accounts_order2account WHERE account_id = " & accountID & ") ORDER BY order_date"
        Dim mDT As New DataTable
        mDT = mQuery.SelectAll(mSQL)
        dgvAccounts.DataSource = mDT
        ' Clears the default selection, so Button6 and Button7 do nothing until the user picks a
        ' row.
        dgvAccounts.ClearSelection()
    End Sub

    Private Sub dgvAccounts_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvAccounts.CellFormatting
        ' The column names come from the SQL aliases in PopulateInvoices.
        Select Case dgvAccounts.Columns(e.ColumnIndex).Name
            Case "Grand Total"
                e.Value = Format(e.Value, "c")
            Case "Date"
                ' Treats order_date as yyyyMMddHHmmss text: characters 5-6 are the month, 7-8 the
                ' day, 1-4 the year, 9-10 the hour and 11-12 the minute, shown as MM/DD/YYYY
                ' HH:MM.
                e.Value = Mid(e.Value, 5, 2) & "/" & Mid(e.Value, 7, 2) & "/" & Mid(e.Value, 1, 4) & " " & Mid(e.Value, 9, 2) & ":" & Mid(e.Value, 11, 2)
        End Select
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If dgvAccounts.SelectedRows.Count = 0 Then Exit Sub

        ' Takes the host as the text before the first comma of the server setting, so
        ' "dbhost,1433" gives "dbhost"; the setting must contain a comma. Cell 0 holds the Invoice
        ' ID.
        Process.Start("http://" & My.Settings.server.Substring(0, My.Settings.server.IndexOf(",")) & "/MELRATRA/reports_transaction_detail.php?invoice_id=" & dgvAccounts.SelectedRows(0).Cells(0).Value)

        ' The main form's timer is enabled just before this form closes while the browser opens
        ' the report.
        formMain.tmrSendToBack.Enabled = True

        Me.Close()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If dgvAccounts.SelectedRows.Count = 0 Then Exit Sub

        ' Printing is skipped when no station printer is configured.
        If (My.Settings.station_printer <> "") Then
            mSQL = "SELECT receiptR FROM orders_receipts WHERE invoice_id = '" & dgvAccounts.SelectedRows(0).Cells(0).Value & "'"
            Dim receipt As String = mQuery.SelectString(mSQL, 0)
            Dim printer As New MELRATRA.Printer(MELRATRA.Security.returnConnStr(""))
            Dim print As Object = printer.Print(My.Settings.station_printer, receipt, My.Settings.terminal, "", "Y", 0)

            ' A non-empty return value from Print is shown to the user as a message.
            If Not print = "" Then
                MessageBox.Show(print)
            End If
        End If
    End Sub
End Class
