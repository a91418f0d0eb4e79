' Adds items to a pending order from a scanned or typed barcode, from a search dialog, or by
' editing lines in the cart grid. ScanItem first looks the barcode up directly in menu_items. If
' that finds nothing, it tries each barcodes layout for the input's length and cuts item number,
' quantity, total and unit price out of the input by position. Every successful path inserts a
' pending_order row with scanned = 'Y' for mOrderID and the terminal, then calls ShowItems, which
' rebuilds the grid from the database. The grid column order set in the constructor is relied on
' by index in ShowItems and dgvCart_CellClick.
Imports MELRATRA

Public Class frmScan
    ''' <summary>
    ''' Set once in the constructor; written as pending_order.id on every insert and used by
    ''' ShowItems to filter the cart.
    ''' </summary>
    Private mOrderID As Integer

    Dim myConnString As String = MELRATRA.Security.returnConnStr("")
    Dim mQuery As New Query(myConnString)
    ''' <summary>
    ''' Shared by every method and overwritten by each one, so it holds the last statement built,
    ''' which AppEventLog receives when a step fails.
    ''' </summary>
    Private mSQL As String
    Private mOrder As New Orders(myConnString)
    Dim mConn As New SqlClient.SqlConnection(myConnString)
    Private mCommand As SqlClient.SqlCommand
    Private mReader As SqlClient.SqlDataReader
    Private Time As New Time

    Public Sub New(ByVal orderID As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)

        ' Enter anywhere on the form clicks btnEnter and so runs ScanItem; the timer reasserts
        ' this.
        AcceptButton = btnEnter
        mOrderID = orderID

        With dgvCart

            .BorderStyle = BorderStyle.FixedSingle

            'Add the columns to the datagridviews
            .Columns.Add("id", "Unique ID")
            ' Column order is fixed: 0 unique ID, 1 remove marker, 2 quantity, 3 name, 4 price, 5
            ' total, 6 item ID. ShowItems adds rows in this order and the cell click handler reads
            ' cell 0 as the unique ID.
            .Columns.Add("image", "X")
            .Columns.Add("qty", "#")
            .Columns.Add("name", "Item Name")
            .Columns.Add("price", "Price")
            .Columns.Add("total", "Total")
            .Columns.Add("itemID", "Item ID")

            .Columns(1).Visible = False 'This is so the X picture will not appear until we figure out how to do this.
            ' With columns 0, 1, 5 and 6 hidden, only quantity, name and price are visible.
            .Columns(5).Visible = False
            .Columns(0).Visible = False

            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Columns(6).Visible = False

            ' Sorting is turned off so the rows stay in the newest-first order that ShowItems
            ' loads.
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable

        End With

    End Sub

    ''' <summary>
    ''' Each tick pulls focus back to txtInput, so keystrokes from a scanner land there even after
    ''' the user touches another control.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If txtInput.Focused = False Then

            txtInput.Focus()
            AcceptButton = btnEnter
        End If

    End Sub

    Private Sub ScanItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnter.Click

        ' The raw input is kept with its leading zeros, because the layout is chosen by its full
        ' length and the positions index into it.
        Dim mSubString As String = txtInput.Text
        ' Leading zeros are stripped and the IN list adds back none, one or two, so input "00123"
        ' matches a stored "123", "0123" or "00123". Input that is all zeros becomes empty.
        Dim allZerosBarcode As String = txtInput.Text.TrimStart("0"c)
        Dim escapedBarcode As String = mQuery.EscapeString(allZerosBarcode)

        'Check to make sure that multiple items with this same barcode don't exist.
        'If so, they scan the one from the list.  I hate doing this, but want
        'to add this check.
        mSQL = "SELECT null " & _
            "FROM menu_items " & _
            "WHERE barcode IN ('" & escapedBarcode & "', '0" & escapedBarcode & "', '00" & escapedBarcode & "') " & _
                "AND active = 'Y'"

        ' If more than one active item matches, the user is told and then sent to the search form
        ' prefilled with the stripped barcode.
        If mQuery.NumRows(mSQL) > 1 Then

            Dim dialog As New frmDialog("Multiple items found with this barcode.  Please select one item from the list.")
            Try

                dialog.ShowDialog()

            Finally

                dialog.Dispose()

            End Try

            Search(allZerosBarcode)

        Else

            mSQL = "SELECT item_id, item_price, item_name, taxable, printer, printer2, printer3 " & _
                "FROM menu_items " & _
                "WHERE barcode IN ('" & escapedBarcode & "', '0" & escapedBarcode & "', '00" & escapedBarcode & "') " & _
                    "AND active = 'Y'"

            ' Falls to the layout scheme when the direct lookup yields item ID 0 or when the input
            ' was empty or all zeros.
            If mQuery.SelectInteger(mSQL, 0) = 0 Or allZerosBarcode = "" Then

                'If the barcode isn't in the database as is, then let's build it using the new
                'scheme.
                mSQL = "SELECT item_number_beg, item_number_end, qty_beg, qty_end, total_beg, total_end, unit_price_beg, unit_price_end " & _
                    "FROM barcodes " & _
                    "WHERE barcode_length = " & mSubString.Length

                ' Set only when a layout produces a match; it decides between refreshing the grid
                ' and showing "Item Not Found".
                Dim boolFound As Boolean = False
                Try

                    Dim iitemNoVariableBegin As Integer
                    Dim iitemNoVariableEnd As Integer
                    Dim itemNoVariable As String


                    mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))

                    mConn.Open()

                    mCommand = New SqlClient.SqlCommand(mSQL, mConn)

                    mReader = mCommand.ExecuteReader

                    ' Layouts are tried in reader order, and the first one whose item-number
                    ' segment matches an active item wins.
                    While (mReader.Read())

                        iitemNoVariableBegin = mReader.GetValue(0)
                        iitemNoVariableEnd = mReader.GetValue(1)
                        ' The segment runs from the begin position up to the end position,
                        ' exclusive. For example, with input "21234500250" and begin 1, end 6,
                        ' this gives "12345". Positions past the input's length throw, which the
                        ' Catch logs, and the user then sees "Item Not Found".
                        itemNoVariable = mSubString.Substring(iitemNoVariableBegin, iitemNoVariableEnd - iitemNoVariableBegin)

                        mSQL = "SELECT item_id, item_price, item_name, taxable, printer, printer2, printer3 " & _
                            "FROM menu_items " & _
                            "WHERE barcode = '" & mQuery.EscapeString(itemNoVariable) & "' " & _
                                "AND active = 'Y'"

                        If mQuery.SelectInteger(mSQL, 0) <> 0 Then

                            ' Despite its name, this value is written to pending_order.quantity.
                            ' It stays 1 unless the layout has a quantity segment or a total
                            ' segment.
                            Dim scannedBarcodePrice As Double = 1
                            Dim hasQty As Boolean = False

                            Dim itemID As Integer = mQuery.SelectInteger(mSQL, 0)
                            Dim itemPrice As Decimal = mQuery.SelectDecimal(mSQL, 1)
                            Dim itemName As String = mQuery.SelectString(mSQL, 2)
                            Dim itemTaxable As Integer = mQuery.SelectInteger(mSQL, 3)
                            Dim itemPrinter1 As Integer = mQuery.SelectInteger(mSQL, 4)
                            Dim itemPrinter2 As Integer = mQuery.SelectInteger(mSQL, 5)
                            Dim intPrinter3 As Integer = mQuery.SelectInteger(mSQL, 6)

                            ' Reader columns 2 and 3 are the quantity positions. Equal positions
                            ' mean the layout has no quantity segment.
                            If mReader.GetValue(3) - mReader.GetValue(2) <> 0 Then

                                scannedBarcodePrice = mSubString.Substring(mReader.GetValue(2), mReader.GetValue(3) - mReader.GetValue(2))
                                hasQty = True

                            End If

                            If mReader.GetValue(5) - mReader.GetValue(4) <> 0 Then

                                ' The total segment is read as cents. In the example input,
                                ' positions 6 to 11 give "00250", which becomes 2.50.
                                Dim scannedBarcodeTotalPrice As Double = (mSubString.Substring(mReader.GetValue(4), mReader.GetValue(5) - mReader.GetValue(4))) / 100

                                ' With a quantity present, the unit price becomes total /
                                ' quantity, for example 2.50 / 2 = 1.25. Without one, the quantity
                                ' becomes total / menu price, rounded to two places through
                                ' currency formatting: 2.50 / 0.75 = 3.333…, which is stored as
                                ' 3.33.
                                If hasQty Then

                                    itemPrice = scannedBarcodeTotalPrice / scannedBarcodePrice

                                Else

                                    scannedBarcodePrice = CDec(Format((scannedBarcodeTotalPrice / itemPrice), "c"))

                                End If

                            End If

                            ' A unit price segment, when present, replaces any price worked out
                            ' above. It is taken as written, with no division by 100.
                            If mReader.GetValue(7) - mReader.GetValue(6) <> 0 Then

                                itemPrice = mSubString.Substring(mReader.GetValue(6), mReader.GetValue(7) - mReader.GetValue(6))

                            End If

                            ' Gives the row the unique_id that dgvCart_CellClick later uses to
                            ' update or delete this line.
                            Dim uID As Integer = mOrder.GetUniqueID(My.Settings.terminal)

                            mSQL = "INSERT INTO pending_order (unique_id, id, terminal, timestamp, itemID, price, quantity, item_name, taxcode, printer1, printer2, scanned, datetime_inserted, printer3) " & _
                            " VALUES ('" & uID & "','" & mOrderID & "','" & My.Settings.terminal & "'," & Time.returnTimeStamp(Now) & ",'" & itemID & "','" & itemPrice & "'," & scannedBarcodePrice & ",'" & mQuery.EscapeString(itemName) & "','" & itemTaxable & "','" & itemPrinter1 & "','" & itemPrinter2 & "','Y',CURRENT_TIMESTAMP,'" & intPrinter3 & "')"

                            mQuery.NonQuery(mSQL)

                            txtInput.Text = ""

                            boolFound = True

                            ' Stops after the first matching layout, so only one line is inserted
                            ' per scan.
                            Exit While

                        End If

                    End While

                    mCommand.Dispose()

                    mConn.Close()

                    ' Returns early only on a match. Otherwise control falls past the Try to "Item
                    ' Not Found", including after a logged exception.
                    If boolFound Then

                        ShowItems(mOrderID)

                        Exit Sub

                    End If

                Catch ex As Exception

                    AppEventLog(ex, mSQL)

                Finally

                    mConn.Dispose()

                End Try

                ' Reached when no layout exists for this length, no layout's segment matches an
                ' item, or the loop threw.
                Dim dialog As New frmDialog("Item Not Found.")
                dialog.ShowDialog()
                txtInput.Text = ""

            Else

                ' Direct match: the menu price is used and the quantity is fixed at '1' in the
                ' insert below.
                Dim itemID As Integer = mQuery.SelectInteger(mSQL, 0)
                Dim itemPrice As Decimal = mQuery.SelectDecimal(mSQL, 1)
                Dim itemName As String = mQuery.SelectString(mSQL, 2)
                Dim itemTaxable As Integer = mQuery.SelectInteger(mSQL, 3)
                Dim itemPrinter1 As Integer = mQuery.SelectInteger(mSQL, 4)
                Dim itemPrinter2 As Integer = mQuery.SelectInteger(mSQL, 5)
                Dim intPrinter3 As Integer = mQuery.SelectInteger(mSQL, 6)

                Dim uID As Integer = mOrder.GetUniqueID(My.Settings.terminal)

                mSQL = "INSERT INTO pending_order (unique_id, id, terminal, timestamp, itemID, price, quantity, item_name, taxcode, printer1, printer2, scanned, datetime_inserted, printer3) " & _
                " VALUES ('" & uID & "','" & mOrderID & "','" & My.Settings.terminal & "'," & Time.returnTimeStamp(Now) & ",'" & itemID & "','" & itemPrice & "','1','" & mQuery.EscapeString(itemName) & "','" & itemTaxable & "','" & itemPrinter1 & "','" & itemPrinter2 & "','Y',CURRENT_TIMESTAMP,'" & intPrinter3 & "')"

                mQuery.NonQuery(mSQL)

                ShowItems(mOrderID)
                txtInput.Text = ""

            End If

        End If

    End Sub

    Public Sub ShowItems(ByVal id As Integer)

        ' The grid is cleared and refilled from pending_order on every call, so it always shows
        ' what is stored rather than what was typed.
        dgvCart.Rows.Clear()

        'ALWAYS create a temporary datatable to populate the datagridview.  You can't
        'populate the datagridview directly with the results of your query. 
        Dim dt As New DataTable
        dt.Columns.Add("Unique ID")
        dt.Columns.Add("remove")
        dt.Columns.Add("QTY")
        dt.Columns.Add("Item Name")
        dt.Columns.Add("Price")
        dt.Columns.Add("Total")
        dt.Columns.Add("Item ID")

        ' Only open (status 'O') lines flagged as scanned are shown, newest first by timestamp.
        mSQL = "SELECT unique_id, quantity, item_name, price, itemID FROM pending_order WHERE id = '" & id & "' AND status = 'O' AND scanned = 'Y' ORDER BY timestamp DESC"

        Try

            mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))

            mConn.Open()

            mCommand = New SqlClient.SqlCommand(mSQL, mConn)

            mReader = mCommand.ExecuteReader

            Dim itemID As Integer

            ' Column 4 of the reader is itemID. It fills the hidden Item ID column, and quantity
            ' (column 1) goes into both the QTY and Total columns.
            While (mReader.Read())
                itemID = mReader.GetValue(4)

                Dim dr As DataRow = dt.NewRow
                dr(0) = mReader.GetValue(0)
                dr(2) = mReader.GetValue(1)
                dr(3) = mReader.GetValue(2)
                dr(4) = mReader.GetValue(3)
                dr(5) = mReader.GetValue(1)
                dr(6) = mReader.GetValue(4)
                dt.Rows.Add(dr)

            End While

            mReader.Close()

            mConn.Close()

            mConn.Dispose()

        Catch ex As SqlClient.SqlException

            ' Only SqlException is caught here. The grid is then filled with whatever rows were
            ' read before the failure.
            MessageBox.Show("I regret to inform you that there has been an error. " & vbCrLf & "If you see this message again, please contact technical support. " & vbCrLf & "Error Description: " & ex.Message)
            mConn.Dispose()


        End Try

        Dim n As Integer = 0

        For Each dr As DataRow In dt.Rows

            ' A literal "X" goes into the hidden column 1, and the remaining values keep the
            ' DataTable's column positions.
            Dim row() As String = {dr(0), "X", dr(2), dr(3), dr(4), dr(5), dr(6)}

            dgvCart.Rows.Add(row)

        Next

        dgvCart.ClearSelection()

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The keyboard writes straight into txtInput, and ScanItem runs afterwards however the
        ' keyboard was closed.
        Dim keyboard As New frmKeyboard()
        keyboard.textBox = txtInput
        keyboard.ShowDialog()
        keyboard.Dispose()
        btnEnter.PerformClick()

    End Sub

    Private Sub frmScan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ShowItems(mOrderID)

    End Sub

    Private Sub btnBottom2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottom2.Click

        Dim currentrowcount As Integer = dgvCart.RowCount()

        ' Jumps only when there are more than 22 rows, then shows the last 20. For example, with
        ' 30 rows the first displayed row becomes 10.
        If currentrowcount > 22 Then

            dgvCart.FirstDisplayedScrollingRowIndex = currentrowcount - 20

        End If

    End Sub

    Private Sub btnDown2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown2.Click

        Dim currentrow As Integer = dgvCart.FirstDisplayedScrollingRowIndex()

        ' Lowers the first displayed index by one, towards the newest lines at the top. It stops
        ' at 0.
        If currentrow > 0 Then

            dgvCart.FirstDisplayedScrollingRowIndex = currentrow - 1

        End If

    End Sub

    Private Sub btnUp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp2.Click

        Dim currentrow As Integer = dgvCart.FirstDisplayedScrollingRowIndex()

        ' Raises the first displayed index by one while a row exists below it. -1, meaning nothing
        ' is displayed, is skipped.
        If currentrow >= 0 AndAlso currentrow + 1 < dgvCart.RowCount Then

            dgvCart.FirstDisplayedScrollingRowIndex = currentrow + 1

        End If

    End Sub

    Private Sub btnTop2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTop2.Click

        If dgvCart.RowCount > 0 Then

            dgvCart.FirstDisplayedScrollingRowIndex = 0

        End If

    End Sub

    ''' <summary>
    ''' An OK result with numeric text sets the line's quantity, and Abort deletes the line.
    ''' </summary>
    Private Sub dgvCart_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCart.CellClick
        ' Clicks on the column header row (index -1) are ignored.
        If e.RowIndex < 0 Then Return

        ' Cleared first so the keypad starts empty and the numeric check sees only what was just
        ' entered.
        txtQty.Text = ""

        Dim keypad As New frmScanQty
        keypad.textBox = txtQty
        Try

            If keypad.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' Non-numeric text after OK is ignored, and any other dialog result leaves the
                ' line unchanged.
                If IsNumeric(txtQty.Text) Then

                    Dim mUniqueID As Integer

                    mUniqueID = dgvCart.Rows(e.RowIndex).Cells(0).Value

                    mSQL = "UPDATE pending_order SET quantity = @quantity WHERE unique_id = @uniqueID"

                    Try

                        Using qtyConn As New SqlClient.SqlConnection(myConnString)
                            Using qtyCommand As New SqlClient.SqlCommand(mSQL, qtyConn)
                                ' The quantity is converted with CDec, so fractional values such
                                ' as "1.5" are stored as typed.
                                qtyCommand.Parameters.AddWithValue("@quantity", CDec(txtQty.Text))
                                qtyCommand.Parameters.AddWithValue("@uniqueID", mUniqueID)
                                qtyConn.Open()
                                qtyCommand.ExecuteNonQuery()
                            End Using
                        End Using

                    Catch ex As Exception

                        ' A failed update is logged, and the grid is still reloaded, showing the
                        ' stored quantity.
                        AppEventLog(ex, mSQL)

                    End Try

                    ShowItems(mOrderID)

                End If

            ElseIf keypad.DialogResult = Windows.Forms.DialogResult.Abort Then

                'Delete item "by hand" here.
                Dim mUniqueID As Integer

                mUniqueID = dgvCart.Rows(e.RowIndex).Cells(0).Value

                mSQL = "DELETE FROM pending_order WHERE unique_id = " & mUniqueID

                mQuery.NonQuery(mSQL)

                ShowItems(mOrderID)

            End If

        Finally

            ' The keypad is disposed on every path, including when the update or delete throws.
            keypad.Dispose()

        End Try


    End Sub

    ''' <summary>
    ''' Opens the search form with no barcode filter.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Search()

    End Sub

    Private Sub Search(Optional barcode As String = "")

        ' The barcode passed in from ScanItem seeds the search form; an empty string opens it
        ' unfiltered.
        Dim searchForm As New frmSearchItems(False, barcode)
        ' The search form reports the chosen item ID by writing it into txtSearch, which is
        ' checked to be numeric before use.
        searchForm.txtSearched = txtSearch

        Try

            If searchForm.ShowDialog() = DialogResult.OK AndAlso IsNumeric(txtSearch.Text) Then

                'GET THE ITEM INFO
                mSQL = "SELECT item_id, item_price, item_name, taxable, printer, printer2, printer3 FROM menu_items WHERE item_id = " & CDec(txtSearch.Text).ToString(Globalization.CultureInfo.InvariantCulture)

                Dim itemID As Integer = mQuery.SelectInteger(mSQL, 0)
                Dim itemPrice As Decimal = mQuery.SelectDecimal(mSQL, 1)
                Dim itemName As String = mQuery.SelectString(mSQL, 2)
                Dim itemTaxable As Integer = mQuery.SelectInteger(mSQL, 3)
                Dim itemPrinter1 As Integer = mQuery.SelectInteger(mSQL, 4)
                Dim itemPrinter2 As Integer = mQuery.SelectInteger(mSQL, 5)
                Dim intPrinter3 As Integer = mQuery.SelectInteger(mSQL, 6)

                Dim uID As Integer = mOrder.GetUniqueID(My.Settings.terminal)

                ' Items chosen this way always go in with quantity 1 at the menu price, flagged as
                ' scanned so ShowItems lists them.
                mSQL = "INSERT INTO pending_order (unique_id, id, terminal, timestamp, itemID, price, quantity, item_name, taxcode, printer1, printer2, scanned, datetime_inserted, printer3)  " & _
                "VALUES ('" & uID & "','" & mOrderID & "','" & My.Settings.terminal & "'," & Time.returnTimeStamp(Now) & ",'" & itemID & "','" & itemPrice & "','1','" & mQuery.EscapeString(itemName) & "','" & itemTaxable & "','" & itemPrinter1 & "','" & itemPrinter2 & "','Y',CURRENT_TIMESTAMP,'" & intPrinter3 & "')"

                mQuery.NonQuery(mSQL)

                ShowItems(mOrderID)
                txtInput.Text = ""
                ' Both text boxes are cleared so the next scan or search starts empty.
                txtSearch.Text = ""

            End If

        Finally

            searchForm.Dispose()

        End Try

    End Sub

End Class
