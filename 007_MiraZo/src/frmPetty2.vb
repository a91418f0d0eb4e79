''' <summary>
''' Records a petty-cash pay in or pay out for the current terminal. The constructor stores the pay
''' type, and Load picks whose ID the entry is booked under, so formMain must be assigned before the
''' form is shown. Button8 checks the amount and fills a confirmation panel. Button3 then reads
''' those confirmation fields to write the order row and till entry, print a receipt and log a
''' drawer row. Button1 and Button2 close the form with Cancel.
''' </summary>
Public Class frmPetty2

    ''' <summary>
    ''' Compared against "In" and "Out"; any other value shows as "Pay Out" but keeps the amount
    ''' positive.
    ''' </summary>
    Private mPayType As String
    Private mUserID As Integer
    ''' <summary>
    ''' One query object shared by the confirmation lookup, the order insert and the printer log.
    ''' </summary>
    Private mQuery As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))

    Private mSQL As String

    Public formMain As frmMain

    Sub New(ByVal payType As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)

        mPayType = payType
    End Sub

    ''' <summary>
    ''' When the on-screen keyboard setting is on, clicking the notes box opens a modal keyboard
    ''' bound to that box.
    ''' </summary>
    Private Sub txtEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.Click
        If My.Settings.onscreen_keyboard = True Then
            Dim keyboard As New frmKeyboard()
            keyboard.textBox = CType(sender, TextBox)
            keyboard.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same as txtEnter, but opens a numeric pad for the amount box.
    ''' </summary>
    Private Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Click
        If My.Settings.onscreen_keyboard = True Then
            Dim keyboard As New frmNumPad("", False, False)
            keyboard.textBox = CType(sender, TextBox)
            keyboard.ShowDialog()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run in order (blank, then numeric, then greater than zero); any failure shows a
    ''' dialog and leaves the confirmation panel hidden, so "-5" passes IsNumeric but stops at the
    ''' third check.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        If txtAmount.Text = "" Then
            Using frmD As New frmDialog("Amount can not be blank.")
                frmD.ShowDialog()
            End Using
            Exit Sub
        End If

        If Not IsNumeric(txtAmount.Text) Then
            Using frmD As New frmDialog("Amount must be a number.")
                frmD.ShowDialog()
            End Using
            Exit Sub
        End If

        If CDbl(txtAmount.Text) <= 0 Then
            Using frmD As New frmDialog("Amount must be a positive number.")
                frmD.ShowDialog()
            End Using
            Exit Sub
        End If

        If mPayType = "In" Then txtCfmType.Text = "Pay In" Else txtCfmType.Text = "Pay Out"

        txtCfmAmount.Text = txtAmount.Text
        txtCfmNotes.Text = txtNotes.Text

        ' Builds the confirming user's display name by decrypting the first and last name columns
        ' and joining them with a space.
        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = '" & mUserID & "'"
        txtCfmUser.Text = mQuery.SelectString(mSQL, 0)

        pnlConfirm.Visible = True

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim decAmount As Decimal
        ' Pay outs are stored as negative amounts, so 12.50 entered as "Out" becomes -12.50 in
        ' every later write.
        If mPayType = "Out" Then decAmount = txtCfmAmount.Text * -1 Else decAmount = txtCfmAmount.Text

        ' The fourteen-digit timestamp is shared by the order row and the printer log row.
        Dim strTimeAccess As String = Format(Now, "yyyyMMddHHmmss")
        Dim objOrdr As New MELRATRA.Orders(MELRATRA.Security.returnConnStr(""))

        Dim mInvoiceID As Integer = objOrdr.CreateInvoiceID(My.Settings.terminal)
        ' Marks the row as petty cash with billing_fname 'Pay', the pay type as billing_lname and
        ' method 'P', and puts the signed amount in subtotal, grand_total and cash_paid.
        mSQL = "INSERT INTO orders (employee_id, invoice_id, terminal, billing_fname, billing_lname, method, subtotal, grand_total, order_date, notes, cash_paid, order_datetime) VALUES ('" & mUserID & "','" & mInvoiceID & "','" & My.Settings.terminal & "','Pay','" & mPayType & "','P','" & decAmount & "','" & decAmount & "','" & strTimeAccess & "','" & mQuery.EscapeString(txtCfmNotes.Text) & "'," & decAmount & ",CURRENT_TIMESTAMP)"
        mQuery.NonQuery(mSQL)


        '==========================================================================================
        'Add to till....
        Dim objTill As New MELRATRA.Tills(MELRATRA.Security.returnConnStr(""))

        ' Looks up the till by the logged-in user rather than mUserID, and stores the result on
        ' the main form.
        formMain.tillID = objTill.GetTillUser(formMain._UserID, My.Settings.terminal)

        ' With tills enabled and a till found, the amount goes to that till; otherwise it is added
        ' to the employee's own till.
        If My.Settings.has_till = True And formMain.tillID <> 0 Then
            objTill.AddTill(formMain.tillID, My.Settings.terminal, mUserID, decAmount, 0, 0, 0, 0, 0, mInvoiceID, 0, 0)
        Else
            objTill.AddEmployeeTill(My.Settings.terminal, formMain._UserID, decAmount, 0, 0, 0, 0, 0, mInvoiceID, 0, 0)
        End If
        '==========================================================================================


        Dim strReceipt As String = objOrdr.CreatePayOutReceipt(decAmount, mPayType, My.Settings.terminal, mUserID, 42, txtCfmNotes.Text)

        Dim objPrint As New MELRATRA.Printer(MELRATRA.Security.returnConnStr(""))


        objPrint.Print(My.Settings.station_printer, strReceipt, My.Settings.terminal, "", "N", 0)

        ' Logs a 'D' entry for drawer1 using the same timestamp as the order.
        mSQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) VALUES ('" & _
                                                strTimeAccess & "','" & My.Settings.drawer1 & "','D','" & _
                                                My.Settings.terminal & "')"
        mQuery.NonQuery(mSQL)

        Using frmD As New frmDialog("Pay In / Out has been completed!")
            frmD.ShowDialog()
        End Using

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' When override_petty is "Y", the entry is booked under the manager ID instead of the
    ''' logged-in user.
    ''' </summary>
    Private Sub frmPetty2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If mQuery.GetSetting("override_petty", "settings_pos", False, "") = "Y" Then
            mUserID = formMain.managerID
        Else
            mUserID = formMain._UserID
        End If
    End Sub
End Class
