''' <summary>
''' Lets the user find customers by part of their phone number and copies the chosen customer's id
''' into a text box supplied by the caller. The search fills the grid with ids and empty named
''' columns only, and the CellFormatting handler fills each name, phone or email cell with its own
''' query keyed on that row's id. The caller must set textBox before the transfer button is used,
''' then reads DialogResult as OK or Cancel.
''' </summary>
Public Class frmCustomer_Search
    ''' <summary>
    ''' The transfer button writes the selected customer_id into this box.
    ''' </summary>
    Public textBox As TextBox 'create a global variable that will store what text box we are using
    Dim mSQL As String
    ''' <summary>
    ''' Shared by the search and the cell formatting handler; mSQL is overwritten by each query.
    ''' </summary>
    Dim mQuery As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))

    Private Sub txtEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNameLookup.Click
        'show keyboard
        If My.Settings.onscreen_keyboard = True Then
            Using KeyPad As New frmKeyboard
                ' The keyboard writes straight into whichever box was clicked.
                KeyPad.textBox = sender
                KeyPad.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub txtEnterNum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhoneLookup.Click
        'show keyboard
        If My.Settings.onscreen_keyboard = True Then
            Using KeyPad As New frmNumPad("", False, False)
                KeyPad.textBox = sender
                KeyPad.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransfer.Click

        If dgvCustomer.SelectedRows.Count > 0 AndAlso dgvCustomer.SelectedRows(0).Index >= 0 Then
            ' Cell 0 is the hidden customer_id column.
            textBox.Text = dgvCustomer.SelectedRows(0).Cells(0).Value
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Single quotes are doubled so the typed text stays inside the LIKE literal, and the % on
        ' both sides matches anywhere, so typing 555 finds any phone containing 555.
        mSQL = "SELECT customer_id, null AS 'First Name', null AS 'Last Name', null AS 'Phone Number', null AS 'Email Address' FROM customers WHERE CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) LIKE '%" & txtPhoneLookup.Text.Replace("'", "''") & "%' ORDER BY CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname))"
        Dim dt As New DataTable
        dt = mQuery.SelectAll(mSQL)
        With dgvCustomer
            .DataSource = dt
        End With
        ' The id column is hidden but stays as cell 0 for the formatting lookups.
        dgvCustomer.Columns(0).Visible = False
        ' Nothing is preselected, so Transfer needs an explicit pick.
        dgvCustomer.ClearSelection()
    End Sub

    Private Sub dgvCustomer_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvCustomer.CellFormatting
        ' Cells are matched by the alias names from the search query, and each formatted cell runs
        ' a separate query.
        If dgvCustomer.Columns(e.ColumnIndex).Name = "First Name" Then
            mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) FROM customers WHERE customer_id = " & dgvCustomer.Rows(e.RowIndex).Cells(0).Value
            e.Value = mQuery.SelectString(mSQL, 0)
        ElseIf dgvCustomer.Columns(e.ColumnIndex).Name = "Last Name" Then
            mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = " & dgvCustomer.Rows(e.RowIndex).Cells(0).Value
            e.Value = mQuery.SelectString(mSQL, 0)
        ElseIf dgvCustomer.Columns(e.ColumnIndex).Name = "Phone Number" Then
            mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) FROM customers WHERE customer_id = " & dgvCustomer.Rows(e.RowIndex).Cells(0).Value
            e.Value = mQuery.SelectString(mSQL, 0)
        ElseIf dgvCustomer.Columns(e.ColumnIndex).Name = "Email Address" Then
            mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',email)) FROM customers WHERE customer_id = " & dgvCustomer.Rows(e.RowIndex).Cells(0).Value
            e.Value = mQuery.SelectString(mSQL, 0)
        End If
    End Sub
End Class
