' Lets staff find a customer account, review its customer details and invoice history, and take a
' payment against it. Accounts are listed on load or by search into a list box. Picking one stores
' the account and customer IDs in form fields and fills the customer and invoice panes from the
' database. The payment button needs a selected account and a numeric amount, then builds a
' one-item order and hands it to the checkout form with the stored IDs. Invoice rows can be opened
' as a server report or reprinted, and the caller must set formMain before payment or report
' viewing.
Imports System.Data.SqlClient
Imports MELRATRA

Public Class frmAccountPayment

	Inherits System.Windows.Forms.Form
	''' <summary>
	''' ID of the account being shown; 0 means none is selected, which Button3_Click checks before
	''' taking a payment.
	''' </summary>
	Public mAccountID As Integer
	''' <summary>
	''' Scratch query text shared by every method, so each method overwrites it before use.
	''' </summary>
	Private mSQL As String
	Private mQuery As New Query(Security.returnConnStr(""))
	''' <summary>
	''' Connection, command and reader are shared by the load and search handlers, which each open
	''' and close them in one pass.
	''' </summary>
	Private mConn As SqlConnection
	Private mCommand As SqlCommand
	Private mReader As SqlDataReader
	Private mAmount As Decimal
	''' <summary>
	''' Customer of the selected account, passed to checkout as the paying customer.
	''' </summary>
	Private mCustomerID As Integer
	''' <summary>
	''' Must be assigned by the opener, since payment and report viewing use it without a null
	''' check.
	''' </summary>
	Public formMain As frmMain

	''' <summary>
	''' The designer controls must exist before the background and theme are applied to them.
	''' </summary>
	Public Sub New()
		InitializeComponent()
		frmLogin.setFormBackground(Me, True)
		frmLogin.applyTheme(Me.Controls)
	End Sub

''' <summary>
''' Closing with Cancel tells the opener that no payment was made.
''' </summary>
Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the list with every account, sorted by name, so the user can pick one without
    ''' searching.
    ''' </summary>
    Private Sub frmAccount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '========================
        '= Populate Accounts
        '==========================

        mSQL = "SELECT account_id, account_name FROM accounts ORDER BY account_name"

        Try
            mConn = New SqlConnection(Security.returnConnStr(""))
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader
            While mReader.Read
                ' Each row becomes a Category holding the ID and name, and selection later reads
                ' the ID back through _CatID.
                Dim oCat As New Category(mReader.GetValue(0), mReader.GetString(1))
                lbxAccounts.Items.Add(oCat)
            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ' Errors are logged rather than shown, leaving the list empty or partly filled.
            AppEventLog(ex, "")
            mConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the account list with accounts whose name matches the search text, or whose
    ''' customer's decrypted first name, last name, full name or phone matches. Because the text is
    ''' wrapped in wildcards, an empty search gives '%%' and matches every account with a name.
    ''' Search text containing a space can match a customer only through the first-plus-last-name
    ''' term.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        '==============================
        '= Search Accounts
        '============================

        mSQL = "SELECT account_id, account_name FROM accounts WHERE " & _
            "account_name LIKE '%' + @search + '%' OR " & _
            "customer_id IN (SELECT customer_id FROM customers WHERE " & _
                "CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) LIKE '%' + @search + '%' OR " & _
                "CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) LIKE '%' + @search + '%' OR " & _
                "CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) LIKE '%' + @search + '%' OR " & _
                "CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) LIKE '%' + @search + '%') " & _
                "ORDER BY account_name"

        Try
            mConn = New SqlConnection(Security.returnConnStr(""))
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            ' The search text is sent as a parameter, so quotes in it cannot change the query.
            mCommand.Parameters.AddWithValue("@search", txtSearch.Text)
            mReader = mCommand.ExecuteReader
            ' The list is cleared only after the query succeeds, so a failed search keeps the
            ' previous results.
            lbxAccounts.Items.Clear()
            While mReader.Read
                Dim oCat As New Category(mReader.GetValue(0), mReader.GetString(1))
                lbxAccounts.Items.Add(oCat)
            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            AppEventLog(ex, "")
            mConn.Dispose()
        End Try

    End Sub

	Private Sub lbxAccounts_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lbxAccounts.SelectedIndexChanged
		' Clearing the list raises this event with no selection, which is ignored here.
		If lbxAccounts.SelectedItem Is Nothing Then Exit Sub
		PopulateInfo(DirectCast(lbxAccounts.SelectedItem, Category)._CatID)
	End Sub

	''' <summary>
	''' Loads everything shown for one account. The same query text is passed with a column index
	''' for each value, and then the customer and invoice panes are filled for the account.
	''' </summary>
	Private Sub PopulateInfo(accountID As Integer)
		mAccountID = accountID

		mSQL = "SELECT account_name, account_balance, customer_id FROM accounts WHERE account_id = " & mAccountID

		txtAccountName.Text = mQuery.SelectString(mSQL, 0)
		' Balance is shown in the current culture's currency format.
		txtAccountBalance.Text = Format(mQuery.SelectDecimal(mSQL, 1), "c")
		mCustomerID = mQuery.SelectInteger(mSQL, 2)
		PopulateCustomer(mCustomerID)
		' Makes the name of a loaded account read-only; Button2_Click unlocks it again.
		txtAccountName.ReadOnly = True

		PopulateInvoices(mAccountID)

	End Sub

	''' <summary>
	''' Fills the customer pane from the customers table, decrypting each personal field in the
	''' query, and then loads address values from the customer's address table.
	''' </summary>
	Private Sub PopulateCustomer(customerID As Integer)
		mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone2)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',email)), business FROM customers WHERE customer_id = " & customerID

		txtInfoFName.Text = mQuery.SelectString(mSQL, 0)
		txtInfoLName.Text = mQuery.SelectString(mSQL, 1)
		txtInfoPhone.Text = mQuery.SelectString(mSQL, 2)
		txtInfoPhone2.Text = mQuery.SelectString(mSQL, 3)
		txtEmail.Text = mQuery.SelectString(mSQL, 4)
		txtBusiness.Text = mQuery.SelectString(mSQL, 5)

		' TOP 1 takes a single address row even when the customer has several.
		mSQL = "SELECT TOP 1 CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city, state, zipcode FROM customers_addresses WHERE customer_id = " & customerID

		txtInfoAdd1.Text = mQuery.SelectString(mSQL, 0)
		txtInfoAdd2.Text = mQuery.SelectString(mSQL, 1)
		txtInfoCity.Text = mQuery.SelectString(mSQL, 2)

		Dim Temp As String = mQuery.SelectString(mSQL, 3)

		' Maps the stored state code to a position in the state combo box, so the combo's items
		' must stay in exactly this order. For example, "TX" selects index 43. Any other code,
		' including an empty value, leaves no state selected.
		Select Case Temp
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

	''' <summary>
	''' Opens the customer search dialog, which writes the chosen ID into txtCustomerID. A cancelled
	''' dialog changes nothing, and a returned ID of 0 keeps the current customer.
	''' </summary>
	Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim dialogBox As New frmCustomer_Search
		dialogBox.textBox = txtCustomerID
		Try
			If dialogBox.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
		Finally
			dialogBox.Dispose()
		End Try

		If txtCustomerID.Text <> 0 Then
			mCustomerID = txtCustomerID.Text
			PopulateCustomer(txtCustomerID.Text)
		End If
	End Sub

	''' <summary>
	''' Resets the form for a new account: both IDs go back to 0 and the account name becomes
	''' editable.
	''' </summary>
	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		mCustomerID = 0
		mAccountID = 0
		txtAccountName.ReadOnly = False
		ClearFields()
	End Sub

	''' <summary>
	''' Resets the balance to "0.00" and removes the invoice rows along with the text fields.
	''' </summary>
	Private Sub ClearFields()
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

		dgvAccounts.Rows.Clear()
	End Sub

	''' <summary>
	''' Shared click handler that, when the on-screen keyboard setting is on, opens a keyboard
	''' dialog that edits the clicked text box.
	''' </summary>
	Private Sub txtEnter(sender As Object, e As System.EventArgs) Handles _
		txtSearch.Click, txtAccountName.Click, txtInfoFName.Click, txtInfoLName.Click, _
		txtInfoPhone.Click, txtInfoPhone2.Click, txtInfoAdd1.Click, txtInfoAdd2.Click, txtInfoCity.Click, _
		txtInfoZipcode.Click, txtEmail.Click, txtBusiness.Click

		If My.Settings.onscreen_keyboard Then

			Dim dialogBox As New frmKeyboard
			dialogBox.textBox = DirectCast(sender, TextBox)


			Try
				dialogBox.ShowDialog()
			Finally
				dialogBox.Dispose()
			End Try
		End If
	End Sub

	
''' <summary>
''' Takes a payment on the selected account. It checks for an account and a numeric amount, then
''' asks for confirmation. It then creates an order for this terminal holding one "Account Payment"
''' item for the amount and runs the checkout form with the account and customer IDs.
''' </summary>
Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
    If mAccountID = 0 Then
		Dim dialogBox As New frmDialog("You must select an account.")
		Try
			dialogBox.ShowDialog()
		Finally
			dialogBox.Dispose()
		End Try
		Exit Sub
	End If
	If Not IsNumeric(txtPayment.Text) Then
		Dim dialogBox2 As New frmDialog("Please enter an amount.")
		Try
			dialogBox2.ShowDialog()
		Finally
			dialogBox2.Dispose()
		End Try
		Exit Sub
	End If


	' make sure employee wants to add item to account
	Dim dialogBox3 As New frmConfirm("Make a payment of " & Format(CDec(txtPayment.Text), "c") & " to account titled " & txtAccountName.Text & "?", True, "", "")
	Try
		If dialogBox3.ShowDialog <> DialogResult.Yes Then Exit Sub
	Finally
		dialogBox3.Dispose()
	End Try

	Dim oOrder As New Orders(Security.returnConnStr(""))
	Dim oCart As New Cart(Security.returnConnStr(""))
	' Order and unique IDs are both issued per terminal, so the same terminal setting must be
	' passed to the cart and checkout.
	Dim orderID As Integer = oOrder.CreateOrderID(My.Settings.terminal)
	Dim uniqueID As Integer = oOrder.GetUniqueID(My.Settings.terminal)

	oCart.AddCustomItem(orderID, CDec(txtPayment.Text), uniqueID, My.Settings.terminal, "Account Payment", 0, 0, 0, 0, 1, -1)

	' Set on the main form before checkout runs, so checkout can read it from formMain.
	formMain._Method = "Y"

	Dim posDialog As New frmCheckout()
	posDialog.formMain = formMain
	posDialog.mAccountID = mAccountID
	posDialog._OrderID = orderID
	posDialog._CustID = mCustomerID
	posDialog._Chars = 42
	posDialog._Terminal = My.Settings.terminal
	posDialog._TicketID = 1
	Try
		posDialog.ShowDialog()
	Finally
		posDialog.Dispose()
	End Try

	' Returns OK once checkout closes, whatever checkout's own result was.
	Me.DialogResult = Windows.Forms.DialogResult.OK
	Me.Close()
End Sub

	''' <summary>
	''' Binds the account's invoices, oldest first, through the link table that joins invoices to
	''' accounts.
	''' </summary>
	Private Sub PopulateInvoices(accountID)

		mSQL = "SELECT invoice_id AS 'Invoice ID'," & _
			" grand_total AS 'Grand Total'," & _
			" order_date AS 'Date'" & _
			" FROM orders" & _
			" WHERE invoice_id IN (SELECT invoice_id FROM accounts_order2account WHERE account_id = " & accountID & ")" & _
			" ORDER BY order_date"

		Dim dt As New DataTable
		dt = mQuery.SelectAll(mSQL)
		With dgvAccounts
			.DataSource = dt
		End With
		' No invoice is highlighted after binding. View and Print do nothing until the user picks a
		' row.
		dgvAccounts.ClearSelection()

	End Sub

	''' <summary>
	''' Formats the bound grid values for display only, leaving the underlying data unchanged.
	''' </summary>
	Private Sub dgvAccounts_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvAccounts.CellFormatting
		If dgvAccounts.Columns(e.ColumnIndex).Name = "Grand Total" Then
			e.Value = Format(e.Value, "c")
		ElseIf dgvAccounts.Columns(e.ColumnIndex).Name = "Date" Then
			' Reads the stored value as digits: characters 1–4 are the year, 5–6 the month, 7–8
			' the day, 9–10 the hour and 11–12 the minutes. It shows them as month/day/year
			' hour:minute, and Mid is 1-based.
			e.Value = Mid(e.Value, 5, 2) & "/" & Mid(e.Value, 7, 2) & "/" & Mid(e.Value, 1, 4) & " " & Mid(e.Value, 9, 2) & ":" & Mid(e.Value, 11, 2)
		End If
	End Sub

	Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
		If dgvAccounts.SelectedRows.Count = 0 Then Exit Sub
		' The host is the server setting up to its first comma, so the setting must contain a
		' comma. The first grid column is the invoice ID that the report page receives.
		System.Diagnostics.Process.Start("http://" & My.Settings.server.Substring(0, My.Settings.server.IndexOf(",")) & "/MELRATRA/reports_transaction_detail.php?invoice_id=" & dgvAccounts.SelectedRows(0).Cells(0).Value)

		' Starts the main form's timer, which sends it to the back so the browser window stays
		' visible.
		formMain.tmrSendToBack.Enabled = True

		Me.Close()
	End Sub

	Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click

		' Printing is skipped when no station printer is configured or no invoice is picked.
		If Not My.Settings.station_printer = "" And dgvAccounts.SelectedRows.Count > 0 Then

			' Fetches the stored receipt text for the selected invoice ID in the first grid
			' column.
			mSQL = "SELECT receiptR FROM orders_receipts WHERE invoice_id = '" & dgvAccounts.SelectedRows(0).Cells(0).Value & "'"

			Dim receipt As String = mQuery.SelectString(mSQL, 0)

			Dim oPrinter As New Printer(Security.returnConnStr(""))
			Dim printMsg As Object = oPrinter.Print(My.Settings.station_printer, receipt, My.Settings.terminal, "", "Y", 0)
			' A non-empty result from Print is treated as an error message and shown to the user.
			If Not printMsg = "" Then
				MessageBox.Show(printMsg)
			End If
		End If

	End Sub

	''' <summary>
	''' For the payment box, a numeric pad titled for the amount is opened instead of the full
	''' keyboard.
	''' </summary>
	Private Sub txtEnterNum(sender As Object, e As EventArgs) Handles txtPayment.Click

		If My.Settings.onscreen_keyboard Then
			Dim dialogBox As New frmNumPad("Enter Payment Amount", True, False)
			dialogBox.textBox = sender
			Try
				dialogBox.ShowDialog()
			Finally
				dialogBox.Dispose()
			End Try
		End If

	End Sub
End Class
