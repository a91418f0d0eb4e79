Imports MELRATRA

Public Class frmCombineTabs
    Private SQL As String
    Private Query As New Query(MELRATRA.Security.returnConnStr(""))
    Private User As New User(MELRATRA.Security.returnConnStr(""))
    Public formMain As frmMain

    Private Sub PopulateTabs()
        Dim dtSource As New DataTable
        Dim cb As DataGridViewCheckBoxColumn

        With dgvDelivery.RowTemplate
            .Height = 40
        End With

        Dim additional_sql As String = ""

        ' Users without the all_tabs privilege see only the tabs whose employee_id matches their
        ' own user id, so formMain must be set before the form loads.
        If Not User.HasPrivaledge("all_tabs", formMain._UserID) Then
            additional_sql = "AND employee_id = " & formMain._UserID
        End If

        ' Only open tabs (status 'O') are listed. The hidden tab_id column is the key that the
        ' combine step reads back from each row.
        SQL = "SELECT customer_fname + ' ' + customer_lname AS 'Customer Name', date AS 'Date Opened', numGuests AS '# Guests', employee_id AS 'Employee', total AS 'Total', tab_id FROM orders_tabs WHERE status = 'O' " & additional_sql
        dtSource = Query.SelectAll(SQL)
        dgvDelivery.DataSource = dtSource
        ' The checkbox column goes in at position 0, which shifts every bound column right by one:
        ' Customer Name is 1, Date Opened 2, # Guests 3, Employee 4, Total 5 and tab_id 6.
        If dgvDelivery.Columns(0).HeaderText <> "Out" Then
            cb = New DataGridViewCheckBoxColumn
            cb.HeaderText = "Combine"
            cb.FalseValue = "0"
            cb.TrueValue = "1"

            dgvDelivery.Columns.Insert(0, cb)
        End If


        With dgvDelivery
            .Columns.Item(0).Width = 50
            .Columns.Item(1).Width = 100
            .Columns.Item(2).Visible = False
            .Columns.Item(5).Width = 100
            .Columns.Item(6).Visible = False
        End With

        ' When no open tabs are returned, Rows(0) does not exist, and the exception is swallowed
        ' so the form still opens with an empty grid.
        Try
            dgvDelivery.Rows(0).Selected = True
        Catch

        End Try


        dgvDelivery.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)

    End Sub

    Private Sub frmCombineTabs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateTabs()
    End Sub

    Private Sub dgvDelivery_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDelivery.CellClick
        Dim index As Integer = e.RowIndex

        If e.RowIndex >= 0 Then

            ' A cell that has never been clicked holds no value, which compares as not 1, so the
            ' first click checks it and the next click clears it.
            If dgvDelivery.Rows(e.RowIndex).Cells(0).Value <> 1 Then
                dgvDelivery.Rows(e.RowIndex).Cells(0).Value = 1
            Else
                dgvDelivery.Rows(e.RowIndex).Cells(0).Value = 0
            End If
        End If
    End Sub

    Private Sub dgvDelivery_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvDelivery.CellFormatting
        If dgvDelivery.Columns(e.ColumnIndex).Name = "Employee" Then
            ' Each Employee cell is formatted by running its own query, which turns the stored
            ' employee id into the decrypted first and last name joined by a space.
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = '" & e.Value & "'"
            e.Value = Query.SelectString(SQL, 0)
        End If
    End Sub

    Private Sub dgvDelivery_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDelivery.CellContentClick

    End Sub

    Private Sub btnCancelDelivery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnDriverOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCombine.Click
        Dim cart As MELRATRA.Cart
        Dim checkCount As Integer = 0
        Dim origTabID As Integer

        For Each row As DataGridViewRow In dgvDelivery.Rows
            ' The first checked row in grid order becomes the primary tab that the others are
            ' merged into. Its tab_id is taken from column 6.
            If row.Cells(0).Value = 1 Then
                checkCount += 1

                If checkCount = 1 Then
                    origTabID = row.Cells(6).Value
                End If
            End If
        Next

        ' With fewer than two tabs checked, a message is shown and nothing is changed.
        If checkCount < 2 Then
            Using dia As New frmDialog("Please check at least 2 tabs to combine.")
                dia.ShowDialog()
            End Using
            Exit Sub
        End If

        Using keyboard As New frmKeyboard
            keyboard.textBox = txtName
            ' The on-screen keyboard writes the new tab name into txtName. Cancelling it, or the
            ' confirmation that follows, leaves the database untouched.
            If keyboard.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        End Using

        Using confirm As New frmConfirm("Are you sure you wish to combine the " & checkCount & " tabs?" & vbNewLine & _
                                        "The new tab will be named: " & txtName.Text & ".", False, "", "")
            If confirm.ShowDialog <> Windows.Forms.DialogResult.Yes Then Exit Sub
        End Using

        SQL = "SELECT order_id FROM orders_tabs WHERE tab_id = " & origTabID
        Dim origOrderID As Integer = Query.SelectInteger(SQL, 0)

        ' The counter is reused here so that the first checked row, the primary tab, is skipped
        ' and only the later checked rows are merged.
        checkCount = 0

        'move the items of the other checked tabs onto the primary tab's order and close those tabs
        For Each row As DataGridViewRow In dgvDelivery.Rows
            If row.Cells(0).Value = 1 Then
                If checkCount >= 1 Then
                    SQL = "SELECT order_id FROM orders_tabs WHERE tab_id = " & row.Cells(6).Value

                    ' The SELECT built just above runs while this string is being put together,
                    ' before SQL is reassigned. It finds the secondary tab's order id, and that
                    ' order's open pending items are then re-pointed to the primary order.
                    SQL = "UPDATE pending_order SET id = " & origOrderID & " " & _
                          "WHERE id = " & Query.SelectInteger(SQL, 0) & " " & _
                          "AND status = 'O'"
                    Query.NonQuery(SQL)

                    ' Each secondary tab is closed after its items have moved, so it no longer
                    ' appears among the open tabs.
                    SQL = "UPDATE orders_tabs SET status = 'C' WHERE tab_id = " & row.Cells(6).Value
                    Query.NonQuery(SQL)
                End If

                checkCount += 1
            End If
        Next

        Dim items As DataTable
        Dim options As DataTable
        cart = New MELRATRA.Cart(MELRATRA.Security.returnConnStr(""))
        ' The primary order's cart is loaded after all the moves, so the total computed below
        ' includes every merged item.
        cart.LoadCart(items, options, origOrderID)

        ' Apostrophes in the name are doubled for the SQL literal. Only customer_fname is
        ' replaced, so the listed Customer Name becomes the typed name followed by the old last
        ' name.
        SQL = "UPDATE orders_tabs SET customer_fname = '" & Replace(txtName.Text, "'", "''") & "', total = " & cart.GetGrandTotal(origOrderID, items, options, 1) & " WHERE tab_id = " & origTabID
        Query.NonQuery(SQL)

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button144_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button144.Click
        Dim first As Integer = dgvDelivery.FirstDisplayedScrollingRowIndex
        If first >= 0 Then
            ' Scrolls down ten rows, capped at the last row. For example, with row 25 at the top
            ' and 30 rows in all, Min(35, 29) puts row 29 at the top.
            dgvDelivery.FirstDisplayedScrollingRowIndex = Math.Min(first + 10, dgvDelivery.RowCount - 1)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim first As Integer = dgvDelivery.FirstDisplayedScrollingRowIndex

        ' Scrolls up ten rows, stopping at 0. A top row of 15 becomes 5, while a top row of 10 or
        ' less goes to 0.
        If first > 10 Then
            dgvDelivery.FirstDisplayedScrollingRowIndex = first - 10
        ElseIf first >= 0 Then
            dgvDelivery.FirstDisplayedScrollingRowIndex = 0
        End If
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' The background and theme are applied after InitializeComponent so that the controls they
        ' style already exist.
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)

    End Sub
End Class
