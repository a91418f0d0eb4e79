''' <summary>
''' Shows employees with their clock-in status next to their open and closed orders, and hands a
''' chosen order back to the main form. On load it fills the job filter, then the employee grid,
''' then both order grids with no employee filter. Selecting an employee reloads both order grids
''' for that employee's id. Each Populate method builds SQL in the shared sql field and binds the
''' result, then a Format method walks the rows and fills the display columns with further queries
''' per row. The PopulatingEmps, PopulatingOrders and ChangeEmps flags stop grid and combo events
''' raised during loading from starting reloads or dialogs, and a Retry result from
''' frmEmployeeStats_Order sets state on formMain and closes this form with OK.
''' </summary>
Public Class frmEmployeeStats

    ''' <summary>
    ''' Scratch buffer shared by every method: each query overwrites it, so its value only matters
    ''' between an assignment and the call that follows it.
    ''' </summary>
    Private sql As String
    ''' <summary>
    ''' mQuery and Cart each get a connection string from returnConnStr("") once, when the form is
    ''' created.
    ''' </summary>
    Private mQuery As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    Private Cart As New MELRATRA.Cart(MELRATRA.Security.returnConnStr(""))

#Region "DB Conn"
    ''' <summary>
    ''' Used only by PopulateJobs. They are fields so that its Catch block can still dispose the
    ''' connection.
    ''' </summary>
    Private mConn As SqlClient.SqlConnection
    Private mCommand As SqlClient.SqlCommand
    Private mReader As SqlClient.SqlDataReader
#End Region

    ''' <summary>
    ''' Stays False until Load has set both combo indexes, so the SelectedIndexChanged events raised
    ''' during load do not call PopulateEmployees early.
    ''' </summary>
    Private ChangeEmps As Boolean = False
    ''' <summary>
    ''' True while PopulateEmployees rebinds the grid, so the SelectionChanged events raised by
    ''' binding and ClearSelection do not reload the order grids.
    ''' </summary>
    Private PopulatingEmps As Boolean = False
    ''' <summary>
    ''' Shared by both order grids. While it is True, the CellEnter handlers do not open the order
    ''' dialog, so rebinding cannot pop up dialogs.
    ''' </summary>
    Private PopulatingOrders As Boolean = False

    ''' <summary>
    ''' Must be set by the code that opens this form before a Retry result is handled. The CellEnter
    ''' handlers use it without a null check, and their Catch blocks log any exception.
    ''' </summary>
    Public formMain As frmMain

    ''' <summary>
    ''' Background and theme are applied after InitializeComponent, because applyTheme walks
    ''' Me.Controls, which must already exist.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        My.Forms.frmLogin.setFormBackground(Me, True)
        My.Forms.frmLogin.applyTheme(Me.Controls)
    End Sub

    ''' <summary>
    ''' PopulateJobs must run before SelectedIndex = 0, because index 0 is the "All Jobs" item it
    ''' adds. ChangeEmps is set only after both indexes are set, so exactly one PopulateEmployees
    ''' call runs here. The order grids are loaded with employee_id 0, which means no filter.
    ''' </summary>
    Private Sub frmEmployeeStats_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateJobs()
        cmbJobs.SelectedIndex = 0
        cmbClockStatus.SelectedIndex = 0
        ChangeEmps = True
        PopulateEmployees()
        PopulateOpenOrders()
        PopulateClosedOrders()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' An employee_id of 0 keeps both filter strings empty, so every pending order with status 'P'
    ''' and every row of tables_orders is listed. Any other id limits pending orders to that user's
    ''' open pending_order rows, and limits table orders to tables linked to the user in
    ''' tables_users.
    ''' </summary>
    Private Sub PopulateOpenOrders(Optional ByVal employee_id As Integer = 0)
        PopulatingOrders = True
        Dim sqlAdd As String = ""
        Dim sqlAdd2 As String = ""
        If employee_id <> 0 Then
            ' sqlAdd starts with AND because it follows "WHERE status = 'P'". sqlAdd2 starts with
            ' WHERE because the tables_orders branch has no WHERE of its own.
            sqlAdd = "AND id IN (SELECT id FROM pending_order WHERE user_id = " & employee_id & " AND status = 'O')"
            sqlAdd2 = "WHERE table_id IN (SELECT table_id FROM tables_users WHERE user_id = " & employee_id & ")"
        End If

        Dim dt As New DataTable
        dgvOpen.RowTemplate.Height = 40

        ' Table orders get the type code 'L' in the SQL. The columns Time, #, Section, Name and
        ' Total are empty placeholders that FormatCellsOpen fills. It relies on these positions: 0
        ' is the hidden id, 2 is the type code, and 1 and 3 to 6 are the display columns.
        sql = "SELECT id_of_order, '' AS 'Time', type_of_order AS 'Type', '' AS '#', '' AS 'Section', '' AS 'Name', '' AS 'Total' " & _
         "FROM (SELECT id AS id_of_order, method AS type_of_order FROM orders_pending WHERE status = 'P' " & sqlAdd & " UNION SELECT order_id AS id_of_order, 'L' AS type_of_order FROM tables_orders " & sqlAdd2 & ") a ORDER BY id_of_order"
        dt = mQuery.SelectAll(sql)
        dgvOpen.DataSource = dt
        'CONFIGURE THE DATAGRIDVIEW PROPERTIES.
        dgvOpen.Columns(0).Visible = False
        ' Widths are set by column index. Section (4) and Name (5) keep the default width.
        dgvOpen.Columns(1).Width = 60
        dgvOpen.Columns(2).Width = 100
        dgvOpen.Columns(3).Width = 60
        dgvOpen.Columns(6).Width = 75
        dgvOpen.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)
        ' Runs after the DataSource is bound, because it reads and rewrites the cells of the bound
        ' rows.
        FormatCellsOpen()
        ' Nothing is highlighted afterwards. PopulatingOrders is still True here, so no dialog can
        ' open from this.
        dgvOpen.ClearSelection()
        PopulatingOrders = False
    End Sub

    ''' <summary>
    ''' The employee filter matches an order when the employee is either its server_id or its
    ''' employee_id. Only orders with eod_status 'O' are listed. Name comes straight from the
    ''' billing names in SQL, and the ticket in column 9 is later passed to the order dialog.
    ''' </summary>
    Private Sub PopulateClosedOrders(Optional ByVal employee_id As Integer = 0)
        PopulatingOrders = True
        Dim sqlAdd As String = ""
        If employee_id <> 0 Then
            sqlAdd = "AND (server_id = " & employee_id & " OR employee_id = " & employee_id & ")"
        End If
        Dim dt As New DataTable
        dgvClosed.RowTemplate.Height = 40
        sql = "SELECT order_id, '' AS 'Time', method AS 'Type', '' AS '#', '' AS 'Section', billing_fname + ' ' + billing_lname AS 'Name', '' AS 'Total', invoice_id as 'Invoice ID', order_lookup AS 'Order Lookup', ticket FROM orders WHERE eod_status = 'O' " & sqlAdd
        dt = mQuery.SelectAll(sql)
        dgvClosed.DataSource = dt
        'CONFIGURE THE DATAGRIDVIEW PROPERTIES.
        FormatCellsClosed()
        ' Errors from indexing or styling the columns are caught here, so the method still reaches
        ' the line that resets PopulatingOrders.
        Try
            dgvClosed.Columns(0).Visible = False
            dgvClosed.Columns(9).Visible = False
            dgvClosed.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)
        Catch

        End Try
        Try
            ' Leaves no current cell, so the next click on a row makes a cell current and raises
            ' CellEnter.
            dgvClosed.CurrentCell = Nothing
        Catch

        End Try

        PopulatingOrders = False
    End Sub

    ''' <summary>
    ''' Lists active employees other than id 1, with names decrypted in SQL. The job filter applies
    ''' only when an entry after "All Jobs" is chosen. The type column takes the latest punch before
    ''' now, or 'O' when the employee has none.
    ''' </summary>
    Private Sub PopulateEmployees()
        PopulatingEmps = True
        Dim sqlAdd As String = ""
        If cmbJobs.SelectedIndex <> 0 Then
            ' Entries after index 0 are the Category objects added by PopulateJobs, and _CatID
            ' holds their job_id.
            Dim jobID As Integer = CType(cmbJobs.SelectedItem, Category)._CatID
            sqlAdd = "AND emp.employee_id IN (SELECT employee_id FROM employees_employee2job WHERE job_id = " & jobID & ")"
        End If
        Dim dt As New DataTable
        dgvEmployees.RowTemplate.Height = 40
        ' OUTER APPLY keeps employees who have no punches. With no row from emp_clock, COALESCE
        ' supplies 'O'.
        sql = "SELECT emp.employee_id, CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',emp.fname)) + ' ' + CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',emp.lname)) AS 'Name', COALESCE(emp_clock.type, 'O') AS type FROM employees AS emp OUTER APPLY (SELECT TOP 1 type FROM employees_clock WHERE employee_id = emp.employee_id AND datetime_punch < CURRENT_TIMESTAMP ORDER BY datetime_punch DESC) AS emp_clock WHERE emp.active = 'Y' AND emp.employee_id <> 1 " & sqlAdd & " ORDER BY 'Name'"
        dt = mQuery.SelectAll(sql)
        dgvEmployees.DataSource = dt
        'CONFIGURE THE DATAGRIDVIEW PROPERTIES.
        Try
            ' The single iconColumn is removed before it is inserted again, so repeated calls do
            ' not add a second copy. On the first call it is not in the grid yet, and the Try lets
            ' that case pass.
            dgvEmployees.Columns.Remove(iconColumn)
        Catch

        End Try
        Try
            dgvEmployees.Columns(0).Visible = False
            dgvEmployees.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)
        Catch

        End Try
        ' "Clock" matches no query column, so the cells stay empty until FormatEmployees sets each
        ' image. After the insert the columns are 0 employee_id, 1 the icon, 2 Name and 3 type.
        iconColumn.DataPropertyName = "Clock"
        iconColumn.HeaderText = "Clock"
        dgvEmployees.Columns.Insert(1, iconColumn)
        dgvEmployees.Columns(1).Width = 50
        ' Index 3 is the type column from the query, shifted right by the inserted icon column.
        dgvEmployees.Columns(3).Visible = False
        Try
            dgvEmployees.ClearSelection()
        Catch

        End Try
        ' Runs while PopulatingEmps is still True, so setting CurrentCell and hiding rows does not
        ' trigger order reloads.
        FormatEmployees()
        PopulatingEmps = False
    End Sub

    ''' <summary>
    ''' For each row it takes the latest employees_clock row by timestamp. "I" gives a green ball,
    ''' and anything else, including no row at all, gives a red one. Clock status index 0 then hides
    ''' employees who are not clocked in, index 1 hides those who are, and any other index shows
    ''' everyone. This status comes from its own query, not from the hidden type column.
    ''' </summary>
    Public Sub FormatEmployees()
        Dim hideCount As Integer = 0
        For Each row As DataGridViewRow In Me.dgvEmployees.Rows
            Dim rowID As Integer = row.Index
            Dim empID As Integer = dgvEmployees.Rows(rowID).Cells(0).Value

            Dim cellValue As Boolean = False
            ' One query per row, so the time this takes grows with the number of employees.
            sql = "SELECT TOP 1 [type] FROM employees_clock WHERE employee_id = " & empID & " ORDER BY timestamp DESC"
            If mQuery.SelectString(sql, 0) = "I" Then
                cellValue = True
            End If
            If cellValue Then
                dgvEmployees.Rows(rowID).Cells(1).Value = My.Resources.ball_green
            Else
                dgvEmployees.Rows(rowID).Cells(1).Value = My.Resources.ball_red
            End If
            If cmbClockStatus.SelectedIndex = 0 Then
                If cellValue = False Then
                    ' The current cell is cleared first, because a DataGridView cannot hide the
                    ' row that holds the current cell.
                    dgvEmployees.CurrentCell = Nothing
                    dgvEmployees.Rows(rowID).Visible = False
                    hideCount += 1
                End If
            ElseIf cmbClockStatus.SelectedIndex = 1 Then
                If cellValue = True Then
                    dgvEmployees.CurrentCell = Nothing
                    dgvEmployees.Rows(rowID).Visible = False
                    hideCount += 1
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Turns each open order's type code into a label and fills time, number, section, name and
    ''' total. Table orders ('L') take their number and section from the table, and their time from
    ''' the latest open tables_times row. Other orders take their time from pending_order, show the
    ''' order id as the number, and take the name from a bar tab or from the linked customer. Both
    ''' branches compute the total through Cart.
    ''' </summary>
    Public Sub FormatCellsOpen()
        For Each row As DataGridViewRow In Me.dgvOpen.Rows
            Dim rowID As Integer = row.Index
            Dim order_id As Integer = dgvOpen.Rows(rowID).Cells(0).Value

            Dim method As String = dgvOpen.Rows(rowID).Cells(2).Value
            Select Case method
                Case "L"
                    dgvOpen.Rows(rowID).Cells(2).Value = "Table"
                    sql = "SELECT table_id FROM tables_orders WHERE order_id = " & order_id
                    ' The table id found here drives the three lookups that follow.
                    Dim tableID As Integer = mQuery.SelectInteger(sql, 0)

                    sql = "SELECT table_number FROM tables_info WHERE table_id = " & tableID
                    Dim table_number As String = mQuery.SelectString(sql, 0)

                    ' The section id is read from tables_info.section in a subquery, then matched
                    ' in tables_sections.
                    sql = "SELECT section_name FROM tables_sections WHERE section_id IN (SELECT section FROM tables_info WHERE table_id = " & tableID & ")"
                    Dim section_name As String = mQuery.SelectString(sql, 0)

                    sql = "SELECT TOP 1 timestamp FROM tables_times WHERE status = 'O' AND table_id = " & tableID & " ORDER BY timestamp DESC"
                    ' The stored value is in seconds from 1970-01-01 UTC and is shown in local time.
                    Dim timestamp As String = mQuery.SelectInteger(sql, 0)
                    Dim baseDate As Date = Date.Parse("1/1/1970")
                    ' For example, 90000 seconds is one day and one hour, so it becomes 01:00 UTC
                    ' on the next day. The cell then shows that moment converted to the machine's
                    ' local time as HH:mm.
                    Dim timestampConv As Date = baseDate.AddSeconds(timestamp)
                    Dim formattedDate As String = Format(DateTime.SpecifyKind(timestampConv, DateTimeKind.Utc).ToLocalTime(), "HH:mm")
                    Dim dtItems As DataTable
                    Dim dtModifiers As DataTable
                    ' GetGrandTotal is given the same two tables after LoadCart has been called
                    ' with them for this order_id, so these two calls must stay in this order.
                    Cart.LoadCart(dtItems, dtModifiers, order_id)
                    Dim grand_total As Decimal = Cart.GetGrandTotal(order_id, dtItems, dtModifiers, 1)

                    dgvOpen.Rows(rowID).Cells(1).Value = formattedDate
                    dgvOpen.Rows(rowID).Cells(3).Value = table_number
                    dgvOpen.Rows(rowID).Cells(4).Value = section_name
                    ' The "c" format uses the current culture's currency format.
                    dgvOpen.Rows(rowID).Cells(6).Value = Format(grand_total, "c")
                ' Known codes get a label in the inner Select. A code that is not listed keeps its
                ' raw letter as shown in the cell.
                Case Else
                    Select Case method
                        Case "D"
                            dgvOpen.Rows(rowID).Cells(2).Value = "Dine In"
                        Case "T"
                            dgvOpen.Rows(rowID).Cells(2).Value = "Takeout"
                        Case "V"
                            dgvOpen.Rows(rowID).Cells(2).Value = "Delivery"
                        Case "B"
                            dgvOpen.Rows(rowID).Cells(2).Value = "Bar"
                        Case "F"
                            dgvOpen.Rows(rowID).Cells(2).Value = "For Here"
                        Case "G"
                            dgvOpen.Rows(rowID).Cells(2).Value = "To Go"
                        Case "U"
                            dgvOpen.Rows(rowID).Cells(2).Value = "Drive Thru"
                    End Select

                    sql = "SELECT TOP 1 timestamp FROM pending_order WHERE id = " & order_id & " ORDER BY timestamp DESC"
                    Dim timestamp As String = mQuery.SelectInteger(sql, 0)
                    Dim baseDate As Date = Date.Parse("1/1/1970")
                    Dim timestampConv As Date = baseDate.AddSeconds(timestamp)
                    Dim formattedDate As String = Format(DateTime.SpecifyKind(timestampConv, DateTimeKind.Utc).ToLocalTime(), "HH:mm")
                    Dim dtItems As DataTable
                    Dim dtModifiers As DataTable
                    Cart.LoadCart(dtItems, dtModifiers, order_id)
                    Dim grand_total As Decimal = Cart.GetGrandTotal(order_id, dtItems, dtModifiers, 1)

                    Dim customerName As String
                    ' Bar orders take the name from their tab in orders_tabs. Every other type
                    ' uses the customer linked through orders_pending, with names decrypted in
                    ' SQL.
                    If dgvOpen.Rows(rowID).Cells(2).Value = "Bar" Or dgvOpen.Rows(rowID).Cells(2).Value = "B" Then
                        sql = "SELECT customer_fname + ' ' + customer_lname FROM orders_tabs WHERE order_id = " & order_id
                        customerName = mQuery.SelectString(sql, 0)
                    Else
                        sql = "SELECT CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', fname)) + ' ' + CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', lname)) FROM customers WHERE customer_id IN (SELECT customer_id FROM orders_pending WHERE id = " & order_id & ")"
                        customerName = mQuery.SelectString(sql, 0)
                    End If

                    dgvOpen.Rows(rowID).Cells(1).Value = formattedDate
                    ' For these orders the # column holds the order id, while for table orders it
                    ' holds the table number.
                    dgvOpen.Rows(rowID).Cells(3).Value = order_id
                    dgvOpen.Rows(rowID).Cells(5).Value = customerName
                    dgvOpen.Rows(rowID).Cells(6).Value = Format(grand_total, "c")
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Works like FormatCellsOpen, except that time and total come from the orders row whose
    ''' invoice_id matches column 7, not from Cart.
    ''' </summary>
    Public Sub FormatCellsClosed()
        For Each row As DataGridViewRow In Me.dgvClosed.Rows
            Dim rowID As Integer = row.Index
            Dim order_id As Integer = dgvClosed.Rows(rowID).Cells(0).Value
            Dim invoice_id As Integer = dgvClosed.Rows(rowID).Cells(7).Value

            Dim method As String = dgvClosed.Rows(rowID).Cells(2).Value
            Select Case method
                Case "L"
                    dgvClosed.Rows(rowID).Cells(2).Value = "Table"
                    sql = "SELECT table_id FROM tables_orders WHERE order_id = " & order_id
                    Dim tableID As Integer = mQuery.SelectInteger(sql, 0)

                    sql = "SELECT table_number FROM tables_info WHERE table_id = " & tableID
                    Dim table_number As String = mQuery.SelectString(sql, 0)

                    sql = "SELECT section_name FROM tables_sections WHERE section_id IN (SELECT section FROM tables_info WHERE table_id = " & tableID & ")"
                    Dim section_name As String = mQuery.SelectString(sql, 0)

                    ' The same query is read twice: column 0 as the date string here, and column 1
                    ' as the total in the SelectDecimal call.
                    sql = "SELECT order_date, grand_total FROM orders WHERE invoice_id = " & invoice_id
                    Dim order_date As String = mQuery.SelectString(sql, 0)
                    ' Characters 8–9 are taken as the hour and 10–11 as the minutes. For a value
                    ' whose characters 8 to 11 are "1430", the cell shows "14:30". Substring
                    ' throws on a value shorter than 12 characters.
                    Dim formattedDate As String = order_date.Substring(8, 2) & ":" & order_date.Substring(10, 2)
                    Dim grand_total As Decimal = mQuery.SelectDecimal(sql, 1)

                    dgvClosed.Rows(rowID).Cells(1).Value = formattedDate
                    dgvClosed.Rows(rowID).Cells(3).Value = table_number
                    dgvClosed.Rows(rowID).Cells(4).Value = section_name
                    dgvClosed.Rows(rowID).Cells(6).Value = Format(grand_total, "c")
                Case Else
                    Select Case method
                        Case "D"
                            dgvClosed.Rows(rowID).Cells(2).Value = "Dine In"
                        Case "T"
                            dgvClosed.Rows(rowID).Cells(2).Value = "Takeout"
                        Case "V"
                            dgvClosed.Rows(rowID).Cells(2).Value = "Delivery"
                        Case "B"
                            dgvClosed.Rows(rowID).Cells(2).Value = "Bar"
                        Case "F"
                            dgvClosed.Rows(rowID).Cells(2).Value = "For Here"
                        Case "G"
                            dgvClosed.Rows(rowID).Cells(2).Value = "To Go"
                        Case "U"
                            dgvClosed.Rows(rowID).Cells(2).Value = "Drive Thru"
                    End Select

                    sql = "SELECT order_date, grand_total FROM orders WHERE invoice_id = " & invoice_id
                    Dim order_date As String = mQuery.SelectString(sql, 0)
                    Dim formattedDate As String = order_date.Substring(8, 2) & ":" & order_date.Substring(10, 2)
                    Dim grand_total As Decimal = mQuery.SelectDecimal(sql, 1)

                    Dim customerName As String
                    If dgvClosed.Rows(rowID).Cells(2).Value = "Bar" Or dgvClosed.Rows(rowID).Cells(2).Value = "B" Then
                        sql = "SELECT customer_fname + ' ' + customer_lname FROM orders_tabs WHERE order_id = " & order_id
                        customerName = mQuery.SelectString(sql, 0)
                    Else
                        ' Non-bar closed orders also look up the customer through orders_pending,
                        ' using the same id as the order.
                        sql = "SELECT CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', fname)) + ' ' + CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', lname)) FROM customers WHERE customer_id IN (SELECT customer_id FROM orders_pending WHERE id = " & order_id & ")"
                        customerName = mQuery.SelectString(sql, 0)
                    End If

                    dgvClosed.Rows(rowID).Cells(1).Value = formattedDate
                    ' The # column holds the order id, as in the open grid.
                    dgvClosed.Rows(rowID).Cells(3).Value = order_id
                    dgvClosed.Rows(rowID).Cells(5).Value = customerName
                    dgvClosed.Rows(rowID).Cells(6).Value = Format(grand_total, "c")
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Adds "All Jobs" first, with id 0 at index 0, which PopulateEmployees treats as no filter. It
    ''' then adds one Category per employees_jobs row. Any error is logged and the connection
    ''' disposed, which leaves only the entries added so far.
    ''' </summary>
    Public Sub PopulateJobs()
        Dim mCategory As New Category(0, "All Jobs")
        cmbJobs.Items.Add(mCategory)
        sql = "SELECT job_id, job_title FROM employees_jobs"
        Try
            mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(sql, mConn)
            mReader = mCommand.ExecuteReader()
            Do While mReader.Read()
                ' GetValue(0) passes the job_id to Category as an Object, and GetString(1)
                ' requires job_title to be a string.
                Dim iGroup As New Category(mReader.GetValue(0), mReader.GetString(1))
                cmbJobs.Items.Add(iGroup)
            Loop
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, "")
            mConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' This handler and the clock status handler below reload the employee grid only after Load has
    ''' set ChangeEmps.
    ''' </summary>
    Private Sub cmbJobs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbJobs.SelectedIndexChanged
        If ChangeEmps = True Then
            PopulateEmployees()
        End If
    End Sub

    Private Sub cmbClockStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbClockStatus.SelectedIndexChanged
        If ChangeEmps = True Then
            PopulateEmployees()
        End If
    End Sub

    ''' <summary>
    ''' Created once with the form and reused: PopulateEmployees removes it and inserts it again on
    ''' each call.
    ''' </summary>
    Private iconColumn As DataGridViewImageColumn = New DataGridViewImageColumn

    ''' <summary>
    ''' Uses the employee id in column 0 of the first selected row. SelectedRows(0) needs a selected
    ''' row. The events raised by ClearSelection inside PopulateEmployees arrive while
    ''' PopulatingEmps is True, so they are skipped.
    ''' </summary>
    Private Sub dgvEmployees_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvEmployees.SelectionChanged
        If PopulatingEmps = False Then
            PopulateOpenOrders(dgvEmployees.SelectedRows(0).Cells(0).Value)
            PopulateClosedOrders(dgvEmployees.SelectedRows(0).Cells(0).Value)
        End If
    End Sub

    ''' <summary>
    ''' Scrolls the employee grid up by one visible row, skipping rows hidden by the clock filter.
    ''' GetPreviousRow returns -1 when no visible row lies above.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim rowIndex As Integer = dgvEmployees.FirstDisplayedScrollingRowIndex
        If rowIndex > 0 Then
            Dim prevIndex As Integer = dgvEmployees.Rows.GetPreviousRow(rowIndex, DataGridViewElementStates.Visible)
            If prevIndex <> -1 Then dgvEmployees.FirstDisplayedScrollingRowIndex = prevIndex
        End If
    End Sub

    ''' <summary>
    ''' Scrolls down to the next visible row. At the last visible row GetNextRow returns -1, and
    ''' nothing changes.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim rowIndex As Integer = dgvEmployees.FirstDisplayedScrollingRowIndex
        Dim nextIndex As Integer = dgvEmployees.Rows.GetNextRow(rowIndex, DataGridViewElementStates.Visible)
        If nextIndex <> -1 Then dgvEmployees.FirstDisplayedScrollingRowIndex = nextIndex
    End Sub

    ''' <summary>
    ''' Scrolls the open grid to its first row, provided there is at least one row.
    ''' </summary>
    Private Sub btnBottom1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottom1.Click
        If dgvOpen.RowCount > 0 Then dgvOpen.FirstDisplayedScrollingRowIndex = 0
    End Sub

    ''' <summary>
    ''' With more than 22 rows, the row at rows - 20 becomes the first one shown. For example, 30
    ''' rows scroll to index 10, showing rows 10 to 29. With 22 or fewer rows the scroll does not
    ''' change.
    ''' </summary>
    Private Sub btnTop1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTop1.Click
        Dim rows As Integer = dgvOpen.RowCount
        If rows > 22 Then dgvOpen.FirstDisplayedScrollingRowIndex = rows - 20
    End Sub

    Private Sub btnDown1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown1.Click
        Dim rowIndex As Integer = dgvOpen.FirstDisplayedScrollingRowIndex
        ' Only an index above 0 scrolls, so the list does not scroll above the first row.
        If rowIndex > 0 Then
            dgvOpen.FirstDisplayedScrollingRowIndex = dgvOpen.FirstDisplayedScrollingRowIndex - 1
        End If
    End Sub

    ''' <summary>
    ''' Moves the first displayed row down by one and stops at the last row index.
    ''' </summary>
    Private Sub btnUp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp1.Click
        Dim rowIndex As Integer = dgvOpen.FirstDisplayedScrollingRowIndex
        If rowIndex < dgvOpen.RowCount - 1 Then dgvOpen.FirstDisplayedScrollingRowIndex = dgvOpen.FirstDisplayedScrollingRowIndex + 1
    End Sub

    ''' <summary>
    ''' Button2 to Button5 scroll the closed grid with the same rules as the four open-grid buttons
    ''' above.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If dgvClosed.RowCount > 0 Then dgvClosed.FirstDisplayedScrollingRowIndex = 0
    End Sub

    ''' <summary>
    ''' The same rule as the open grid: 30 rows scroll to index 10.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim rows As Integer = dgvClosed.RowCount
        If rows > 22 Then dgvClosed.FirstDisplayedScrollingRowIndex = rows - 20
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim rowIndex As Integer = dgvClosed.FirstDisplayedScrollingRowIndex
        ' Only an index above 0 scrolls, so the list does not scroll above the first row.
        If rowIndex > 0 Then
            dgvClosed.FirstDisplayedScrollingRowIndex = dgvClosed.FirstDisplayedScrollingRowIndex - 1
        End If
    End Sub

    ''' <summary>
    ''' Stops once the first displayed row is the last row.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim rowIndex As Integer = dgvClosed.FirstDisplayedScrollingRowIndex
        If rowIndex < dgvClosed.RowCount - 1 Then dgvClosed.FirstDisplayedScrollingRowIndex = dgvClosed.FirstDisplayedScrollingRowIndex + 1
    End Sub

    ''' <summary>
    ''' Runs on a cell in a data row, never the header (-1), and only while no reload is running. A
    ''' Retry from the order dialog shows the transaction for the invoice in column 7 on formMain,
    ''' brings its panels to the front and closes this form.
    ''' </summary>
    Private Sub dgvClosed_CellEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvClosed.CellEnter
        If PopulatingOrders = False Then
            If Not e.RowIndex = -1 Then
                Try
                    ' The ticket from the hidden column 9 goes with the order id. Any exception in
                    ' this block is logged by the outer Try.
                    Using frm As New frmEmployeeStats_Order(dgvClosed.Rows(e.RowIndex).Cells(0).Value, dgvClosed.Rows(e.RowIndex).Cells(9).Value)
                        If frm.ShowDialog = Windows.Forms.DialogResult.Retry Then
                            Dim invoice_id As Integer = dgvClosed.Rows(e.RowIndex).Cells(7).Value
                            Try
                                formMain.ShowTransDetail(invoice_id)
                                formMain.pnlCPanel.Visible = True
                                formMain.pnlCPanel.BringToFront()
                                formMain.pnlTransaction.Visible = True
                                formMain.pnlTransaction.BringToFront()
                                ' DialogResult is set before Close, so the code that showed this
                                ' form receives OK.
                                Me.DialogResult = Windows.Forms.DialogResult.OK
                                Me.Close()
                            Catch ex As Exception
                                Call ErrorLog.AppEventLog(ex, "")
                            End Try
                        End If
                    End Using
                Catch ex As Exception
                    Call ErrorLog.AppEventLog(ex, "")
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes 0 where the closed grid passes the ticket. A Retry sets formMain.orderID, then turns
    ''' the type label back into its code in formMain._Method.
    ''' </summary>
    Private Sub dgvOpen_CellEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOpen.CellEnter
        If PopulatingOrders = False Then
            If Not e.RowIndex = -1 Then
                Try
                    Using frm As New frmEmployeeStats_Order(dgvOpen.Rows(e.RowIndex).Cells(0).Value, 0)
                        If frm.ShowDialog = Windows.Forms.DialogResult.Retry Then
                            formMain.orderID = dgvOpen.Rows(e.RowIndex).Cells(0).Value
                            Dim selectedType As Object = dgvOpen.Rows(e.RowIndex).Cells(2).Value
                            ' This reverses the labels set by FormatCellsOpen. A Table also needs
                            ' its table id, and a Bar order needs its tab id. A raw code without a
                            ' label matches no branch, so _Method stays as it was.
                            If selectedType = "Table" Then
                                formMain._Method = "L"
                                sql = "SELECT table_id FROM tables_orders WHERE order_id = " & formMain.orderID
                                formMain.tableID = mQuery.SelectInteger(sql, 0)
                            ElseIf selectedType = "Dine In" Then
                                formMain._Method = "D"
                            ElseIf selectedType = "Takeout" Then
                                formMain._Method = "T"
                            ElseIf selectedType = "Delivery" Then
                                formMain._Method = "V"
                            ElseIf selectedType = "Bar" Then
                                formMain._Method = "B"
                                sql = "SELECT tab_id FROM orders_tabs WHERE order_id = " & formMain.orderID
                                formMain._TabID = mQuery.SelectInteger(sql, 0)
                            ElseIf selectedType = "For Here" Then
                                formMain._Method = "F"
                            ElseIf selectedType = "To Go" Then
                                formMain._Method = "G"
                            ElseIf selectedType = "Drive Thru" Then
                                formMain._Method = "U"
                            End If

                            ' Called after orderID, _Method and, where they apply, tableID or
                            ' _TabID have been assigned above. Then the tickets panel is shown and
                            ' the control panel hidden before this form closes.
                            formMain.PopulateTickets()

                            formMain.pnlTickets.Visible = True
                            formMain.pnlTickets.BringToFront()
                            formMain.pnlCPanel.Visible = False
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                        End If
                    End Using
                Catch ex As Exception
                    Call ErrorLog.AppEventLog(ex, "")
                End Try

            End If
        End If
    End Sub
End Class
