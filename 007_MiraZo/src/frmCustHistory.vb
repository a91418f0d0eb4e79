' Shows the order history of one customer and lets the user add a dated entry for that customer.
' On load it builds the cart grid, fills the order combo with up to 25 recent orders and writes
' count, total, average, highest and lowest order values into text boxes. Picking an order runs
' the selection handler, which rebuilds the grid from that order's items and options. Every method
' reuses the shared connection, command, reader and SQL fields, and mCustomerID must be set by the
' constructor before Load runs. Button100 passes the chosen order back through formMain and closes
' with Retry; Button2 closes with OK.
Imports System.Data.SqlClient

Public Class frmCustHistory
    Dim mConnString As String = MELRATRA.Security.returnConnStr("")
    Dim mConn As SqlConnection
    Dim mCommand As SqlCommand
    Dim mReader As SqlDataReader
    Dim mSQL As String
    ''' <summary>
    ''' Field initializers run before the constructor body, so this helper is built with the same
    ''' connection string as mConnString.
    ''' </summary>
    Dim mQuery As New MELRATRA.Query(mConnString)
    Dim mCustomerID As Integer
    Public formMain As frmMain

    ''' <summary>
    ''' The customer ID is kept here because Load and PopulateOrders build their queries from it.
    ''' </summary>
    Public Sub New(ByVal customerID As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Set the background
        frmLogin.setFormBackground(Me, True)

        Call frmLogin.applyTheme(Me.Controls)

        ' Add any initialization after the InitializeComponent() call.
        mCustomerID = customerID
    End Sub

    ''' <summary>
    ''' Columns are added in a fixed order; every rowFormat array written later puts its values by
    ''' the same indexes 0 to 6.
    ''' </summary>
    Private Sub frmCustHistory_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Set up the datagrid
        With dgvCart
            .BorderStyle = BorderStyle.FixedSingle
            .Columns.Add("id", "Unique ID")
            .Columns.Add("image", "X")
            .Columns.Add("qty", "#")
            .Columns.Add("name", "Item Name")
            .Columns.Add("price", "Price")
            .Columns.Add("total", "Total")
            .Columns.Add("itemID", "Item ID")

            ' The unique ID, image and item ID columns stay hidden but still carry values for each
            ' row.
            .Columns(1).Visible = False
            .Columns(2).Width = 10
            .Columns(4).Width = 30
            .Columns(5).Width = 30
            .Columns(0).Visible = False
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(6).Visible = False

            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable

        End With

        PopulateOrders()

        ' One statement yields four aggregates; each call below reads a different column index: 0
        ' count, 1 sum, 2 max, 3 min.
        mSQL = "SELECT COUNT(*), SUM(grand_total), MAX(grand_total), MIN(grand_total) " & _
               "FROM orders " & _
               "WHERE customer_id = " & mCustomerID

        txtOrderCnt.Text = mQuery.SelectInteger(mSQL, 0)
        txtOrderTtl.Text = Format(mQuery.SelectDecimal(mSQL, 1), "c")
        ' The count text is converted back to a number here, and the check keeps the division from
        ' running when the customer has no orders.
        If txtOrderCnt.Text > 0 Then
            ' Average is sum divided by count, for example 150.00 over 3 orders gives 50.00.
            txtOrderAvg.Text = Format(mQuery.SelectDecimal(mSQL, 1) / mQuery.SelectInteger(mSQL, 0), "c")
        Else
            txtOrderAvg.Text = Format(0, "c")
        End If
        txtOrderHighest.Text = Format(mQuery.SelectDecimal(mSQL, 2), "c")
        txtOrderLowest.Text = Format(mQuery.SelectDecimal(mSQL, 3), "c")

    End Sub

    Private Sub PopulateOrders()
        ' Newest first, so index 0 in the combo is the latest order.
        mSQL = "SELECT TOP 25 invoice_id, order_date, grand_total " & _
               "FROM orders " & _
               "WHERE customer_id = '" & mCustomerID & "' " & _
               "ORDER BY order_date DESC "

        mConn = New SqlConnection(mConnString)

        Try

            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()

            While mReader.Read()
                ' order_date is read as text by position with 1-based Mid: characters 5-6, 7-8 and
                ' 1-4 become month/day/year, then 9-10 and 11-12 become hours:minutes.
                Dim DateTimeFormat As String = Mid(mReader.GetString(1), 5, 2) & "/" & Mid(mReader.GetString(1), 7, 2) & "/" & Mid(mReader.GetString(1), 1, 4) & " " & Mid(mReader.GetString(1), 9, 2) & ":" & Mid(mReader.GetString(1), 11, 2)
                ' The invoice_id is kept as the item's ID, which the selection handler and
                ' Button100 read back through _CatID; the shown text is date, dash and currency
                ' total.
                Dim item As New Category(mReader.GetValue(0), DateTimeFormat & " - " & Format(mReader.GetDecimal(2), "c"))
                cmbOrders.Items.Add(item)
            End While

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            ' Log error
            ErrorLog.AppEventLog(ex, mSQL)
            ' The reader may never have been created if the failure came before ExecuteReader.
            If mReader IsNot Nothing Then mReader.Close()
            mConn.Dispose()
        End Try

        ' Setting the index raises SelectedIndexChanged, so the grid is filled with the newest
        ' order as soon as the form loads.
        If cmbOrders.Items.Count > 0 Then
            cmbOrders.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Maps the selected invoice to its order_id and ticket, then lists each item followed by its
    ''' option rows.
    ''' </summary>
    Private Sub cmbOrders_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbOrders.SelectedIndexChanged
        Dim orderID As String = CType(cmbOrders.SelectedItem, Category)._CatID

        mSQL = "SELECT order_id, ticket FROM orders WHERE invoice_id = '" & orderID & "'"
        ' order_id and ticket are both needed because pending_order rows are matched on the pair.
        Dim pOrderID As Integer = mQuery.SelectInteger(mSQL, 0)
        Dim pOrderTicket As Integer = mQuery.SelectInteger(mSQL, 1)

        ' Clearing first keeps rows from the previously selected order from piling up.
        dgvCart.Rows.Clear()

        Dim orderItemsTable As New DataTable
        orderItemsTable.Columns.Add("Unique ID")
        orderItemsTable.Columns.Add("remove")
        orderItemsTable.Columns.Add("QTY")
        orderItemsTable.Columns.Add("Item Name")
        orderItemsTable.Columns.Add("Price")
        orderItemsTable.Columns.Add("Total")
        orderItemsTable.Columns.Add("Item ID")

        mSQL = "SELECT unique_id, quantity, item_name, price, itemID " & _
               "FROM pending_order " & _
               "WHERE id = '" & pOrderID & "' AND ticket = '" & pOrderTicket & "'"
        Dim rowFormat() As String
        Dim optionPrice As Decimal
        Dim optionSQL As String

        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            Dim itemID As Integer

            While mReader.Read()
                ' The summed option prices for this item are added to its unit price before the
                ' line total is worked out.
                optionSQL = "SELECT sum(price) AS total_price FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "'"
                optionPrice = mQuery.SelectDecimal(optionSQL, 0)
                itemID = mReader.GetValue(4)
                Dim pRow As DataRow = orderItemsTable.NewRow
                pRow(0) = mReader.GetValue(0)
                pRow(2) = mReader.GetValue(1)
                pRow(3) = mReader.GetValue(2)
                pRow(4) = mReader.GetValue(3)
                ' Total is quantity times unit price plus options, for example 2 × (5.00 + 1.50) =
                ' 13.00.
                pRow(5) = mReader.GetValue(1) * (mReader.GetValue(3) + optionPrice)
                pRow(6) = mReader.GetValue(4)
                orderItemsTable.Rows.Add(pRow)
            End While

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

        Catch ex As SqlException
            ' Log error
            MessageBox.Show("I regret to inform you that there has been an error. " & vbCrLf & _
                            "If you see this message again, please contact technical support. " & vbCrLf & _
                            "Error Description: " & ex.Message)
            ErrorLog.AppEventLog(ex, "")
            mConn.Dispose()
        End Try

        ' rowCount always holds the index of the next grid row, so the styling calls below hit the
        ' row just added; it must grow for item rows and option rows alike.
        Dim rowCount As Integer = 0
        Dim cartID As Integer
        For Each pRow As DataRow In orderItemsTable.Rows
            cartID = pRow(0)
            rowFormat = New String(6) {pRow(0), "X", pRow(2), pRow(3), pRow(4), pRow(5), pRow(6)}
            dgvCart.Rows.Add(rowFormat)
            rowCount += 1

            ' Create a row for Prep items
            mSQL = "SELECT unique_id, option_name, price " & _
                   "FROM pending_options " & _
                   "WHERE unique_id = '" & cartID & "' AND (optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'S') or optionid = '0')"

            Try
                mConn = New SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader()

                While mReader.Read()
                    ' Option rows leave quantity and total empty and repeat the parent item's ID
                    ' in the last column.
                    rowFormat = New String(6) {mReader.GetValue(0), Nothing, Nothing, mReader.GetValue(1), mReader.GetValue(2), Nothing, pRow(6)}
                    dgvCart.Rows.Add(rowFormat)
                    dgvCart.Rows(rowCount).DefaultCellStyle.ForeColor = Color.Green
                    dgvCart.Rows(rowCount).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    rowCount += 1
                End While

                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()

            Catch ex As SqlException
                ' Log error
                MessageBox.Show("I regret to inform you that there has been an error. " & vbCrLf & _
                                "If you see this message again, please contact technical support. " & vbCrLf & _
                                "Error Description: " & ex.Message)
                ErrorLog.AppEventLog(ex, "")
                mConn.Dispose()
            End Try

            ' Second pass: options of type 'O', shown in blue after the green ones, so each item
            ' lists its green rows before its blue rows.
            mSQL = "SELECT unique_id, option_name, price, modifier FROM pending_options WHERE unique_id = '" & cartID & "' AND optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'O')"

            Try
                mConn = New SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader()
                Dim modifChar As String
                While mReader.Read()

                    modifChar = ""

                    ' A non-empty modifier is wrapped in dashes and put before the option name, so
                    ' modifier NO with Onion shows as -NO- Onion.
                    If mReader.GetString(3) <> "" Then
                        modifChar = "-" & mReader.GetString(3) & "- "
                    Else

                    End If

                    rowFormat = New String(6) {mReader.GetValue(0), Nothing, Nothing, modifChar & mReader.GetValue(1), mReader.GetValue(2), Nothing, pRow(6)}
                    dgvCart.Rows.Add(rowFormat)
                    dgvCart.Rows(rowCount).DefaultCellStyle.ForeColor = Color.Blue
                    dgvCart.Rows(rowCount).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    rowCount += 1
                End While

                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()

            Catch ex As SqlException
                ' Log error
                MessageBox.Show("I regret to inform you that there has been an error. " & vbCrLf & _
                                "If you see this message again, please contact technical support. " & vbCrLf & _
                                "Error Description: " & ex.Message)
                ErrorLog.AppEventLog(ex, "")
                mConn.Dispose()
            End Try
        Next

        ' Leaves no row highlighted after the rebuild.
        dgvCart.ClearSelection()

    End Sub

    ''' <summary>
    ''' Looks up the selected order's order_id and ticket and hands them to formMain; formMain must
    ''' be assigned by the caller before this runs.
    ''' </summary>
    Private Sub Button100_Click(sender As System.Object, e As System.EventArgs) Handles Button100.Click
        If cmbOrders.SelectedItem Is Nothing Then
            Exit Sub
        End If

        Dim orderID As String = CType(cmbOrders.SelectedItem, Category)._CatID

        mSQL = "SELECT order_id, ticket FROM orders WHERE invoice_id = '" & orderID & "'"
        formMain.repeatOrderID = mQuery.SelectInteger(mSQL, 0)
        formMain.repeatTicket = mQuery.SelectInteger(mSQL, 1)
        ' Retry lets the caller tell a repeat request apart from the plain OK close of Button2.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the date type combo with one item per row, ID from column 0 and name from column 1.
    ''' </summary>
    Private Sub PopulateDateCategory()
        mSQL = "SELECT category_id, category_name FROM customers_dates_category"

        mConn = New SqlConnection(mConnString)
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()

            While mReader.Read()
                Dim item As New Category(mReader.GetValue(0), mReader.GetString(1))
                cmbDateType.Items.Add(item)
            End While

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            ' Log error
            ErrorLog.AppEventLog(ex, mSQL)
            mConn.Dispose()
        End Try
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim msgDialog As frmDialog
        Dim pDate As String
        ' The picked date becomes yyyyMMdd text with six zeros appended for the time part.
        pDate = Format(dtpDate.Value, "yyyyMMdd") & "000000"

        mSQL = "INSERT INTO customers_dates (customer_id, date, name, cat_id) VALUES " & _
               "(@customer_id, @date, @name, @cat_id)"

        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mCommand.Parameters.AddWithValue("@customer_id", mCustomerID)
            mCommand.Parameters.AddWithValue("@date", pDate)
            mCommand.Parameters.AddWithValue("@name", txtDesc.Text)
            ' The category is stored as the string form of the selected combo item.
            mCommand.Parameters.AddWithValue("@cat_id", Convert.ToString(cmbDateType.SelectedItem))
            mCommand.ExecuteNonQuery()

            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            ' Log error
            ErrorLog.AppEventLog(ex, mSQL)
            mConn.Dispose()
            MessageBox.Show("I regret to inform you that there has been an error. " & vbCrLf & _
                            "If you see this message again, please contact technical support. " & vbCrLf & _
                            "Error Description: " & ex.Message)
            ' Leaving here means the confirmation dialog only appears when the insert succeeded.
            Exit Sub
        End Try

        msgDialog = New frmDialog("Date has been added to customer.")
        Try
            msgDialog.ShowDialog()
        Finally
            msgDialog.Dispose()
        End Try
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
