' Displays one pending order read-only. The constructor stores the order number, builds the grid
' columns, then fills the item grid and the customer, address and cashier fields. Items are read
' from pending_order into a DataTable first. Only after that reader is closed does each item get
' two more queries on fresh connections for its options, which are added as coloured rows directly
' under it. The order header comes from orders_pending and is turned into customer, address and
' employee objects for display. Four buttons move the grid's first visible row, and one closes the
' form with a Cancel result.
Imports MELRATRA

Public Class frmOrderDetail
    ''' <summary>
    ''' Key of the order shown; set once in the constructor and used as the id filter by every query
    ''' here.
    ''' </summary>
    Private orderID As Integer
    Private qry As New Query(Security.returnConnStr(""))


    Sub New(ByVal transOrderID As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        frmLogin.setFormBackground(Me, True)
        'apply theme colors
        frmLogin.applyTheme(Me.Controls)

        ' Must be assigned before ShowItems and ShowOrderDetails run below, since both filter on
        ' it.
        orderID = transOrderID

        With dgvTrans
            ' Seven columns whose positions match the arrays added in ShowItems: 0 id, 1 X, 2 qty,
            ' 3 name, 4 price, 5 total, 6 item id. Columns 0, 1 and 6 are hidden below but still
            ' carry data for each row.
            .BorderStyle = BorderStyle.FixedSingle
            'add our headings
            .Columns.Add("id", "Unique ID")
            .Columns.Add("image", "X")
            .Columns.Add("qty", "#")
            .Columns.Add("name", "Item Name")
            .Columns.Add("price", "Price")
            .Columns.Add("total", "Total")
            .Columns.Add("itemID", "Item ID")

            'change our width
            .Columns.Item(1).Visible = False
            .Columns.Item(2).Width = 10
            .Columns.Item(4).Width = 30
            .Columns.Item(5).Width = 30

            .Columns.Item(0).Visible = False
            .Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns.Item(6).Visible = False

            'add sort mode
            .Columns.Item(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns.Item(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns.Item(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns.Item(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns.Item(5).SortMode = DataGridViewColumnSortMode.NotSortable
        End With

        'fill our datagrid
        ShowItems()

        ShowOrderDetails()

    End Sub

    Private Sub ShowItems()

        'fill our grid 
        Dim dt As New DataTable
        Dim curConn As New SqlClient.SqlConnection(Security.returnConnStr(""))


        ' These columns mirror the grid layout; column 1 stays empty here and gets its X only when
        ' the row is copied to the grid.
        dt.Columns.Add("Unique ID")
        dt.Columns.Add("remove")
        dt.Columns.Add("QTY")
        dt.Columns.Add("Item Name")
        dt.Columns.Add("Price")
        dt.Columns.Add("Total")
        dt.Columns.Add("Item ID")

        Dim curItemId As Integer
        Dim row As DataRow

        Dim sqlQuery = "SELECT unique_id, quantity, item_name, price, itemID FROM pending_order WHERE id = @orderID"

        Try
            curConn.Open()

            Dim cmd As New SqlClient.SqlCommand(sqlQuery, curConn)
            cmd.Parameters.AddWithValue("@orderID", orderID)
            Dim reader As SqlClient.SqlDataReader

            reader = cmd.ExecuteReader

            Dim sqlOption As String
            Dim Optionsum As Decimal
            ' Items are collected into dt first so this reader is closed before the per-item
            ' option queries open their own connections.
            While reader.Read

                'get the total to be applied for options
                sqlOption = "SELECT sum(price) AS total_price FROM pending_options WHERE unique_id = '" & reader.GetValue(0) & "'"
                Optionsum = qry.SelectDecimal(sqlOption, 0)
                curItemId = reader.GetValue(4)

                'create a row with our info to display
                row = dt.NewRow
                row(0) = reader.GetValue(0)
                row(2) = reader.GetValue(1)
                row(3) = reader.GetValue(2)
                row(4) = reader.GetValue(3)
                ' Line total is quantity times unit price plus the summed option prices. For
                ' example, quantity 2, price 5.00 and options totalling 1.50 give 2 × 6.50 =
                ' 13.00.
                row(5) = reader.GetValue(1) * (reader.GetValue(3) + Optionsum)
                row(6) = reader.GetValue(4)
                dt.Rows.Add(row)

            End While

            reader.Close()
            cmd.Dispose()
            curConn.Close()
            curConn.Dispose()

        Catch sqlex As SqlClient.SqlException
            ErrorLog.AppEventLog(sqlex, sqlQuery)
        Finally
            ' Runs on success and failure alike; if the query fails part way, the rows already
            ' read stay in dt and are still shown below.
            curConn.Dispose()
        End Try

        'now that we have all of that, let's display it in the grid
        Dim rowCount As Integer = 0
        ' rowCount is the grid index of the next row to add, counting item and option rows alike,
        ' so each option row can be styled right after it is added.
        For Each row In dt.Rows

            Dim curArray As String()
            Dim curId As Integer = row(0)

            ' The item row gets X in hidden column 1, and its unique id is reused below to find
            ' this item's options.
            curArray = {row(0), "X", row(2), row(3), row(4), row(5), row(6)}
            dgvTrans.Rows.Add(curArray)
            rowCount += 1

            'get our options where the option is in the menu_options as 'S'
            sqlQuery = "SELECT unique_id, option_name, price FROM pending_options WHERE unique_id = @uniqueID AND (optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'S') or optionid = '0')"

            Try
                curConn = New SqlClient.SqlConnection(Security.returnConnStr(""))
                curConn.Open()

                Dim cmd As New SqlClient.SqlCommand(sqlQuery, curConn)
                cmd.Parameters.AddWithValue("@uniqueID", curId)
                Dim reader As SqlClient.SqlDataReader

                reader = cmd.ExecuteReader

                While reader.Read

                    'create a row with our info to display
                    Dim curArray2 As String() = {reader.GetValue(0), Nothing, Nothing, reader.GetValue(1), reader.GetValue(2), Nothing, row(6)}
                    ' Option rows leave quantity and total blank and repeat the parent's item id
                    ' in hidden column 6. They are green when the option's menu_options type is S
                    ' or its optionid is 0.
                    dgvTrans.Rows.Add(curArray2)
                    dgvTrans.Rows(rowCount).DefaultCellStyle.ForeColor = Color.Green
                    dgvTrans.Rows(rowCount).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    rowCount += 1

                End While

                reader.Close()
                cmd.Dispose()
                curConn.Close()
                curConn.Dispose()

            Catch sqlex As SqlClient.SqlException
                ErrorLog.AppEventLog(sqlex, sqlQuery)
            Finally
                curConn.Dispose()
            End Try

            'get our options where the option is in the menu_options as 'O'
            sqlQuery = "SELECT unique_id, option_name, price, modifier FROM pending_options WHERE unique_id = @uniqueID AND optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'O')"

            Try
                curConn = New SqlClient.SqlConnection(Security.returnConnStr(""))
                curConn.Open()

                Dim cmd As New SqlClient.SqlCommand(sqlQuery, curConn)
                cmd.Parameters.AddWithValue("@uniqueID", curId)
                Dim reader As SqlClient.SqlDataReader

                reader = cmd.ExecuteReader

                While reader.Read

                    'create a row with our info to display
                    Dim modifier As String = ""

                    ' A non-empty modifier becomes a prefix, so modifier NO with option name Onion
                    ' shows as -NO- Onion.
                    If Not reader.GetString(3) = "" Then
                        modifier = "-" & reader.GetString(3) & "- "
                    Else
                        'do nothing
                    End If

                    Dim curArray2 As String() = {reader.GetValue(0), Nothing, Nothing, modifier & reader.GetValue(1), reader.GetValue(2), Nothing, row(6)}
                    dgvTrans.Rows.Add(curArray2)
                    ' Blue marks options whose menu_options type is O, setting them apart from the
                    ' green rows added just before.
                    dgvTrans.Rows(rowCount).DefaultCellStyle.ForeColor = Color.Blue
                    dgvTrans.Rows(rowCount).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    rowCount += 1

                End While

                reader.Close()
                cmd.Dispose()
                curConn.Close()
                curConn.Dispose()

            Catch sqlex As SqlClient.SqlException
                ErrorLog.AppEventLog(sqlex, sqlQuery)
            Finally
                curConn.Dispose()
            End Try

        Next

    End Sub

    Private Sub ShowOrderDetails()
        txtOrderID.Text = orderID


        ' The same query is passed three times below, once for each column read: method, customer
        ' id and address id.
        Dim sqlQuery = "SELECT method, customer_id, address_id FROM orders_pending WHERE id = " & orderID


        'get our data
        Dim method As String = qry.SelectString(sqlQuery, 0)
        Dim customerID As Integer = qry.SelectInteger(sqlQuery, 1)
        Dim addressID As Integer = qry.SelectInteger(sqlQuery, 2)

        'now get userid from pending_order TOP 1 item in for this OrderID
        sqlQuery = "SELECT TOP 1 user_id FROM pending_order WHERE id = " & orderID
        ' The cashier is taken from the user_id of a single pending_order row of this order.
        Dim user_id As Integer = qry.SelectInteger(sqlQuery, 0)

        'now convert the method 
        Select Case method
            Case "D"
                txtMethod.Text = "Dine In"
            Case "T"
                txtMethod.Text = "Takeout"
            Case "V"
                txtMethod.Text = "Delivery"
            Case "L"
                txtMethod.Text = "Table"
            Case "B"
                txtMethod.Text = "Bar"
            Case "F"
                txtMethod.Text = "For Here"
            Case "G"
                txtMethod.Text = "To Go"
            Case "U"
                txtMethod.Text = "Drive Thru"
        End Select

        'load our address and customer objects
        Dim origCustomer As New Customer(Security.returnConnStr(""), customerID)
        Dim origAddress As New Address(Security.returnConnStr(""), addressID)
        Dim origEmployee As New Employee(Security.returnConnStr(""), user_id)

        'now set our remaining fields
        txtName.Text = origCustomer.ToString
        txtAdd1.Text = origAddress.address1
        txtAdd2.Text = origAddress.address2
        txtCity.Text = origAddress.city
        txtState.Text = origAddress.state
        txtZip.Text = origAddress.zipcode
        txtPhone.Text = origCustomer.phone
        txtCashier.Text = origEmployee.ToString

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Closes with Cancel as the dialog result returned to whatever showed this form.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnUp1_Click(sender As Object, e As EventArgs) Handles btnUp1.Click
        Dim curIndex As Integer = dgvTrans.FirstDisplayedScrollingRowIndex

        ' Moves the view one row further down the list, stopping once the next index would pass
        ' the last row.
        If curIndex + 1 < dgvTrans.Rows.Count Then
            dgvTrans.FirstDisplayedScrollingRowIndex = curIndex + 1
        End If
    End Sub

    Private Sub btnDown1_Click(sender As Object, e As EventArgs) Handles btnDown1.Click
        Dim curIndex As Integer = dgvTrans.FirstDisplayedScrollingRowIndex

        ' Moves the view back one row, stopping at the first row.
        If curIndex > 0 Then
            dgvTrans.FirstDisplayedScrollingRowIndex = curIndex - 1
        End If
    End Sub

    Private Sub btnTop1_Click(sender As Object, e As EventArgs) Handles btnTop1.Click
        ' Places the view near the end of the list, leaving the last 19 rows visible. With 25 rows
        ' the first visible row becomes 6; with 19 or fewer rows nothing changes.
        Dim index As Integer = dgvTrans.Rows.Count - 19

        If index > 0 Then
            dgvTrans.FirstDisplayedScrollingRowIndex = index
        Else
            'do nothing
        End If

    End Sub

    Private Sub btnBottom1_Click(sender As Object, e As EventArgs) Handles btnBottom1.Click
        ' Returns the view to the first row.
        dgvTrans.FirstDisplayedScrollingRowIndex = 0
    End Sub
End Class
