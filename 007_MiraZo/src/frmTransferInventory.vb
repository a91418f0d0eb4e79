' Stages items for a transfer between inventory databases in the inventory_transfer_items table,
' then posts the transfer as paired count rows. Items arrive by barcode scan, the on-screen
' keyboard or the search dialog, and each arrival inserts a staging row. After every change to the
' staging table, ShowItems rebuilds the grid from it. Confirming writes a negative count for the
' source database and a positive one for the destination in one transaction, then empties the
' staging table. The fields mSQL, mConn, mCommand and mReader are shared scratch that each method
' overwrites, so their values mean something only right after they are set.
Imports MELRATRA

Public Class frmTransferInventory
    ''' <summary>
    ''' The connection string is read once per form instance and feeds mQuery, the two helper
    ''' methods and the transfer connection.
    ''' </summary>
    Dim myConnString As String = Security.returnConnStr("")
    Dim mQuery As New Query(myConnString)
    Dim mSQL As String
    Dim mConn As New SqlClient.SqlConnection(myConnString)
    Dim mCommand As SqlClient.SqlCommand
    Dim mReader As SqlClient.SqlDataReader
    Dim Time As New Time

    'Inventory Items
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        'Display the various elements
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)

        'Press enter by default
        Me.AcceptButton = btnEnter

        'Initalize the DataGridView
        With dgvCart
            .BorderStyle = BorderStyle.FixedSingle

            .Columns.Add("id", "Unique ID")
            .Columns.Add("image", "X")
            .Columns.Add("qty", "#")
            .Columns.Add("name", "Item Name")
            .Columns.Add("stock", "Stock Number")
            .Columns.Add("size", "Unit")
            .Columns.Add("itemID", "Item ID")

            .Columns(1).Visible = False
            .Columns(6).Visible = False
            .Columns(0).Visible = False

            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            ' Sorting is turned off so rows stay in the order ShowItems added them.
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        End With

        ' Each Category instance is added to both combo boxes, and Button5_Click casts
        ' SelectedItem back to Category to read its id and name.
        Dim NewCategory As Category

        mSQL = "SELECT database_id, name " & _
                "FROM inventory_databases"

        Try
            mConn = New SqlClient.SqlConnection(Security.returnConnStr(""))
            mConn.Open()

            mCommand = New SqlClient.SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader

            While mReader.Read
                ' CInt converts whatever numeric type database_id comes back as.
                NewCategory = New Category(CInt(mReader.GetValue(0)), mReader.GetString(1))

                cmbFrom.Items.Add(NewCategory)
                cmbTo.Items.Add(NewCategory)
            End While

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ' On failure the combo boxes keep any entries added before the error.
            MessageBox.Show(ex.Message) 'tell why
            ErrorLog.AppEventLog(ex, "") 'put error in log
            mConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps keyboard focus on txtInput so scanner input lands there; the combo box Click handlers
    ''' switch the timer off so an open dropdown is not interrupted.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If txtInput.Focused = False Then
            txtInput.Focus()
            Me.AcceptButton = btnEnter
        End If
    End Sub

    ''' <summary>
    ''' Strips leading zeros, then tries four lookups in turn: menu_items barcode, inventory_items
    ''' barcode or stock_num, then menu_items with one and with two zeros put back. For example, a
    ''' scan of "000123" becomes "123", and a menu_items barcode stored as "0123" matches on the
    ''' third query. The barcode is used as a LIKE pattern, so % or _ in the input act as wildcards.
    ''' </summary>
    Private Sub ScanItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        Dim input As String = txtInput.Text
        Dim itemid As Integer
        Dim barcode As String = input.TrimStart("0"c)

        MessageBox.Show(barcode.TrimStart("0"c))

        'check if 0 or fault. Keep in mind, first item mis reads second item
        Dim found As Integer
        mSQL = "SELECT inventory_id " & _
               "FROM menu_items " & _
               "WHERE barcode LIKE @barcode"
        found = SelectBarcodeInteger(mSQL, barcode)
        ' An all-zero or blank input leaves barcode empty, and this test then treats it as not
        ' found at every step. A result of 0 also means not found.
        If found = 0 Or barcode = "" Then
            mSQL = "SELECT item_id " & _
                  "FROM inventory_items " & _
                  "WHERE barcode LIKE @barcode OR " & _
                  "stock_num LIKE @barcode"
            found = SelectBarcodeInteger(mSQL, barcode)
            If found = 0 Or barcode = "" Then
                mSQL = "SELECT inventory_id " & _
               "FROM menu_items " & _
               "WHERE barcode LIKE '0' + @barcode"
                found = SelectBarcodeInteger(mSQL, barcode)
                If found = 0 Or barcode = "" Then
                    mSQL = "SELECT inventory_id " & _
                   "FROM menu_items " & _
                   "WHERE barcode LIKE '00' + @barcode"
                    found = SelectBarcodeInteger(mSQL, barcode)
                    If found = 0 Or barcode = "" Then
                        Dim msgbox As New frmDialog("Item Not Found.")
                        msgbox.ShowDialog()
                        txtInput.Text = ""
                        ' Leaves the staging table unchanged.
                        Return
                    End If
                End If
            End If
        End If

        'Get the id of the item
        itemid = found

        Dim itemname As String
        mSQL = "SELECT item_name FROM inventory_items WHERE item_id = " & itemid
        itemname = mQuery.SelectString(mSQL, 0)

        'insert item into sold items
        mSQL = "INSERT INTO inventory_transfer_items (item_id, item_name, amount) " & _
               " VALUES (@item_id, @item_name, '1')"

        NonQueryWithParameters(mSQL, New SqlClient.SqlParameter("@item_id", itemid), New SqlClient.SqlParameter("@item_name", itemname))

        'Display
        ShowItems()

        'reset textbox
        txtInput.Text = ""
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row through ExecuteScalar. It returns 0 when there is
    ''' no row, when the value is NULL or when a SqlException occurs (which is logged). Other
    ''' exceptions, such as a failed CInt, reach the caller.
    ''' </summary>
    Private Function SelectBarcodeInteger(ByVal sql As String, ByVal barcode As String) As Integer
        Using conn As New SqlClient.SqlConnection(myConnString)
            Using cmd As New SqlClient.SqlCommand(sql, conn)
                cmd.Parameters.AddWithValue("@barcode", barcode)
                Try
                    conn.Open()
                    Dim result As Object = cmd.ExecuteScalar()
                    If result Is Nothing OrElse IsDBNull(result) Then Return 0
                    Return CInt(result)
                Catch ex As SqlClient.SqlException
                    ErrorLog.AppEventLog(ex, sql)
                    Return 0
                End Try
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Opens a connection for each call. A SqlException is logged and shown but not rethrown, so
    ''' callers such as ScanItem go on to ShowItems.
    ''' </summary>
    Private Sub NonQueryWithParameters(ByVal sql As String, ByVal ParamArray parameters As SqlClient.SqlParameter())
        Using conn As New SqlClient.SqlConnection(myConnString)
            Using cmd As New SqlClient.SqlCommand(sql, conn)
                cmd.Parameters.AddRange(parameters)
                Try
                    conn.Open()
                    cmd.ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    ErrorLog.AppEventLog(ex, sql)
                    MessageBox.Show(ex.Message)
                End Try
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch. For each staging row it looks up the item's stock number,
    ''' unit type and unit id, chooses the unit table from the type letter, and fetches the unit
    ''' name. The DataTable column names are never read; only positions carry meaning.
    ''' </summary>
    Sub ShowItems()
        dgvCart.Rows.Clear()

        Dim dt As New DataTable
        dt.Columns.Add("Unique ID")
        dt.Columns.Add("remove")
        dt.Columns.Add("QTY")
        dt.Columns.Add("Item Name")
        dt.Columns.Add("Price")
        dt.Columns.Add("Total")
        dt.Columns.Add("Item ID")
        Dim dr As DataRow

        mSQL = "SELECT row_id, item_id, item_name, amount " & _
                "FROM inventory_transfer_items "

        Try 'load table with items --------------------------------------------
            mConn = New SqlClient.SqlConnection(Security.returnConnStr(""))
            mConn.Open()

            mCommand = New SqlClient.SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader

            While mReader.Read
                ' Reassigning mSQL inside the loop does not affect the open reader, because its
                ' command has already executed.
                Dim itemid As Integer = CInt(mReader.GetValue(1))    'resultant item ID in the cart

                mSQL = "SELECT stock_num, unit_type, unit_id " & _
                        "FROM inventory_items " & _
                        "WHERE item_id = " & itemid
                ' The same inventory_items query runs through mQuery once for each column it
                ' needs: 0 here, 1 next, and 2 on the unit line.
                Dim stock As String = mQuery.SelectString(mSQL, 0)
                Dim typ As String = mQuery.SelectString(mSQL, 1)
                Dim table As String
                If typ = "L" Then
                    table = "inventory_units_vol_liquid"
                ElseIf typ = "D" Then
                    table = "inventory_units_vol_dry"
                ElseIf typ = "Q" Then
                    table = "inventory_units_qty"
                End If

                ' The right-hand side is evaluated before the assignment, so SelectInteger still
                ' runs the inventory_items query. For example, type "Q" with unit_id 4 produces
                ' "SELECT name FROM inventory_units_qty WHERE unit_id = 4".
                mSQL = "SELECT name FROM " & table & " WHERE unit_id = " & mQuery.SelectInteger(mSQL, 2)
                Dim unit As String = mQuery.SelectString(mSQL, 0)

                'Create a row to hold contents that will be added to the DataGridView Cart
                dr = dt.NewRow
                dr(0) = mReader.GetValue(0) 'unique ID
                dr(2) = mReader.GetValue(3) 'amount ordered
                dr(3) = mReader.GetValue(2) 'item name
                dr(4) = stock
                dr(5) = unit
                dr(6) = itemid

                'add row to temporary datatable using values from DataReader
                dt.Rows.Add(dr)
            End While

            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlClient.SqlException
            MessageBox.Show("I regret to inform you that there has been an error. " & vbNewLine & _
                            "If you see this message again, please contact technical support. " & vbNewLine & _
                            "Error Description: " & ex.Message)
            mConn.Dispose()
        End Try

        'store datarows from the temporary datatable into the datagridview
        Dim counter As Integer = 0
        For Each dr In dt.Rows
            ' The literal "X" fills the hidden column 1, and the DataRow values are converted to
            ' String for the grid.
            Dim rows As String() = New String() {dr(0), "X", dr(2), dr(3), dr(4), dr(5), dr(6)}
            'Add row to DataGridView
            dgvCart.Rows.Add(rows)
        Next

        'stop datagridview from selecting any elements upon loading the form
        dgvCart.ClearSelection()
    End Sub

    ''' <summary>
    ''' Checks that both databases are chosen, collecting one message line per missing choice, and
    ''' proceeds only if the confirmation dialog returns Yes.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim errorstr As String = "" 'what errors we have to complain about
        If cmbFrom.SelectedIndex = -1 Then
            errorstr = "You must select a database to transfer from." & vbNewLine
        End If
        If cmbTo.SelectedIndex = -1 Then
            errorstr &= "You must select a database to transfer to."
        End If

        'if there are problems, display error array
        If Not errorstr = "" Then
            Dim msgbox As New frmDialog(errorstr)
            Try
                msgbox.ShowDialog()
            Finally
                msgbox.Dispose()
            End Try
        Else

            Dim stringconfirm As String = DirectCast(cmbFrom.SelectedItem, Category)._CatName
            Dim stringto As String = DirectCast(cmbTo.SelectedItem, Category)._CatName
            Dim confirm As New frmConfirm("Are you sure you wish to transfer the listed items from " & stringconfirm & " to " & stringto & "?", True, "", "")
            Try
                If Not confirm.ShowDialog() = DialogResult.Yes Then
                    Return
                End If
            Finally
                confirm.Dispose()
            End Try

            ' Gives a 14-digit timestamp; every count row written by this transfer gets the same
            ' value.
            Dim nowstr As String = Format(Now(), "yyyyMMddHHmmss")

            Dim id1 As Integer = DirectCast(cmbFrom.SelectedItem, Category)._CatID
            Dim id2 As Integer = DirectCast(cmbTo.SelectedItem, Category)._CatID

            'get items from the inventory scan
            mSQL = "SELECT item_id, amount " & _
                "FROM inventory_transfer_items"

            ' Two connections are used: mConn holds the open reader over the staging rows, while
            ' tConn carries the transaction for the inserts, since a connection with an open
            ' reader cannot run another command.
            Dim tConn As New SqlClient.SqlConnection(myConnString)
            Dim tTran As SqlClient.SqlTransaction
            Try 'load table with items to transfer --------------------------------------------
                mConn = New SqlClient.SqlConnection(Security.returnConnStr(""))
                mConn.Open()
                tConn.Open()
                tTran = tConn.BeginTransaction()

                mCommand = New SqlClient.SqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader

                While mReader.Read
                    ' Writes each staged item twice. For item 17 with amount 3, moved from
                    ' database 1 to 2, this gives (17, -3, stamp, 1) and then (17, 3, stamp, 2).
                    mSQL = "INSERT INTO inventory_items_count (item_id, count, date, database_id) VALUES (" & _
                        mReader.GetValue(0) & ",-" & mReader.GetValue(1) & ",'" & nowstr & "'," & id1 & ")"
                    Using cmd As New SqlClient.SqlCommand(mSQL, tConn, tTran)
                        cmd.ExecuteNonQuery()
                    End Using
                    mSQL = "INSERT INTO inventory_items_count (item_id, count, date, database_id) VALUES (" & _
                        mReader.GetValue(0) & "," & mReader.GetValue(1) & ",'" & nowstr & "'," & id2 & ")"
                    Using cmd As New SqlClient.SqlCommand(mSQL, tConn, tTran)
                        cmd.ExecuteNonQuery()
                    End Using
                End While

                mReader.Close()
                ' Commit happens only after every row is written. If an exception occurs first,
                ' the commit is skipped, tConn is disposed in Finally, and the Return leaves the
                ' staging rows in place so the transfer can be retried.
                tTran.Commit()
                mCommand.Dispose()
                mConn.Close()

            Catch ex As Exception
                ErrorLog.AppEventLog(ex, mSQL)
                MessageBox.Show(ex.Message)
                Return
            Finally
                mConn.Dispose()
                tConn.Dispose()
            End Try

            'purge table after we're done
            mSQL = "DELETE FROM inventory_transfer_items"
            ' This runs only after the loop finished and its inserts were committed.
            mQuery.NonQuery(mSQL)

            'close
            Me.DialogResult = DialogResult.OK
            ' The OK result lets the caller tell a completed transfer from the Cancel set by
            ' Button2_Click.
            Me.Close()

        End If
    End Sub

    ''' <summary>
    ''' frmKeyboard writes into txtInput. After it closes, the scan path runs on whatever text is
    ''' there.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim keyboard As New frmKeyboard
        keyboard.textBox = txtInput
        Try
            keyboard.ShowDialog()
        Finally
            keyboard.Dispose()
        End Try
        btnEnter.PerformClick()
    End Sub

    ''' <summary>
    ''' Shows any rows already in the staging table, such as ones left from an earlier session.
    ''' </summary>
    Private Sub frmScan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowItems()
    End Sub

    ''' <summary>
    ''' With more than 22 rows, scrolls so the last 20 are shown. For example, 30 rows makes row 10
    ''' the first displayed; with 22 or fewer rows nothing changes.
    ''' </summary>
    Private Sub btnBottom2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottom2.Click
        Dim currentPos As Integer = dgvCart.RowCount
        If currentPos > 22 Then
            dgvCart.FirstDisplayedScrollingRowIndex = currentPos - 20
        End If
    End Sub

    ''' <summary>
    ''' Moves the first displayed row back by one, stopping at row 0.
    ''' </summary>
    Private Sub btnDown2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown2.Click
        Dim currentPos As Integer = dgvCart.FirstDisplayedScrollingRowIndex
        If currentPos > 0 Then
            dgvCart.FirstDisplayedScrollingRowIndex = currentPos - 1
        End If
    End Sub

    ''' <summary>
    ''' Moves the first displayed row forward by one while a later row exists.
    ''' </summary>
    Private Sub btnUp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp2.Click
        Dim currentPos As Integer = dgvCart.FirstDisplayedScrollingRowIndex
        If currentPos + 1 < dgvCart.RowCount Then
            dgvCart.FirstDisplayedScrollingRowIndex = currentPos + 1
        End If
    End Sub

    Private Sub btnTop2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTop2.Click
        dgvCart.FirstDisplayedScrollingRowIndex = 0
    End Sub

    ''' <summary>
    ''' Ignores header clicks (RowIndex -1). frmScanQty writes into txtQty: OK sets the row's amount
    ''' to that text, Abort deletes the row, and any other result changes nothing. In each changing
    ''' case the grid is then rebuilt.
    ''' </summary>
    Private Sub dgvCart_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCart.CellClick
        If e.RowIndex < 0 Then Return
        txtQty.Text = ""

        Dim form As New frmScanQty
        form.textBox = txtQty
        Try
            If form.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Cell 0 of the clicked row holds its row_id.
                Dim key As Integer = dgvCart.Rows(e.RowIndex).Cells(0).Value
                mSQL = "UPDATE inventory_transfer_items SET amount = @amount" & _
                        " WHERE row_id = " & key
                ' The amount goes in as text for the server to convert. If the conversion fails,
                ' the SqlException is shown by NonQueryWithParameters and ShowItems still runs.
                NonQueryWithParameters(mSQL, New SqlClient.SqlParameter("@amount", txtQty.Text))
                ShowItems()
            ElseIf form.DialogResult = Windows.Forms.DialogResult.Abort Then
                Dim key As Integer = dgvCart.Rows(e.RowIndex).Cells(0).Value
                mSQL = "DELETE FROM inventory_transfer_items WHERE row_id = " & key
                mQuery.NonQuery(mSQL)
                ShowItems()
            End If
        Finally
            form.Dispose()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'close
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The timer stays off until a selection changes, so opening this list and picking nothing
    ''' leaves the refocusing paused.
    ''' </summary>
    Private Sub cmbFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFrom.Click
        Timer1.Enabled = False
    End Sub

    Private Sub cmbTo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTo.SelectedIndexChanged
        Timer1.Enabled = True
    End Sub

    Private Sub cmbTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTo.Click
        Timer1.Enabled = False
    End Sub

    Private Sub cmbFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFrom.SelectedIndexChanged
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' frmSearchItems writes the chosen item id into txtSearch. That text must convert with CInt,
    ''' and the item then follows the same insert path as a scan.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim form As New frmSearchItems(True, "")
        form.txtSearched = txtSearch
        Try
            If (form.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Dim itemid As Integer = CInt(txtSearch.Text)

                Dim itemname As String
                mSQL = "SELECT item_name FROM inventory_items WHERE item_id = " & itemid
                itemname = mQuery.SelectString(mSQL, 0)

                'insert item into sold items
                mSQL = "INSERT INTO inventory_transfer_items (item_id, item_name, amount) " & _
                       " VALUES (@item_id, @item_name, '1')"

                NonQueryWithParameters(mSQL, New SqlClient.SqlParameter("@item_id", itemid), New SqlClient.SqlParameter("@item_name", itemname))
                'Display
                ShowItems()

                'reset textbox
                txtInput.Text = ""
                ' Both text boxes are cleared so the next search or scan starts empty.
                txtSearch.Text = ""
            End If
        Finally
            form.Dispose()
        End Try

    End Sub
End Class
