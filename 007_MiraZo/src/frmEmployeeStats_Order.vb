' Shows a read-only breakdown of one order, or of a single ticket within it, across grids for the
' ordered items with their options, the comps and the removals. The constructor stores the order
' and ticket ids. The Load handler then runs the three Populate methods, and each one binds a
' query result to its grid and calls its Format method. Each Format method fills the blank
' placeholder columns row by row with further lookups through the shared mQuery object and sql
' field. Every grid has four buttons that scroll it to the top, up one row, down one row or near
' the end, and two more buttons close the form with OK or Retry as its dialog result.
Imports MELRATRA.Security

Public Class frmEmployeeStats_Order
    Sub New(ByVal order_id As Integer, Optional ByVal ticket_id As Integer = 0)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)

        ' The Populate methods read both ids when the form loads, so they must be stored here
        ' before Load fires; a ticket_id of 0 means the whole order is shown.
        mOrderID = order_id
        mTicketID = ticket_id
    End Sub
    Private mOrderID As Integer, mTicketID As Integer
    ''' <summary>
    ''' Shared scratch text for every query in the class; each method overwrites it just before use,
    ''' so no step depends on what an earlier method left in it.
    ''' </summary>
    Dim sql As String
    ''' <summary>
    ''' Built once per form instance from returnConnStr(""), and used by every lookup below.
    ''' </summary>
    Dim mQuery As New MELRATRA.Query(returnConnStr(""))
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Setting DialogResult before closing lets a ShowDialog caller tell this button apart from
        ' Button2, which returns Retry.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' The RowCount check keeps an empty grid from being given a row index that does not exist.
        If dgvItems.RowCount > 0 Then dgvItems.FirstDisplayedScrollingRowIndex = 0
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' An empty grid reports -1 here, and a grid already at the top reports 0, so in both cases
        ' nothing moves.
        Dim idx As Integer = dgvItems.FirstDisplayedScrollingRowIndex
        If idx > 0 Then
            dgvItems.FirstDisplayedScrollingRowIndex = idx - 1
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim idx As Integer = dgvItems.FirstDisplayedScrollingRowIndex
        ' On an empty grid both sides are -1, so the test fails; with 10 rows the grid stops
        ' moving once row 9 is first.
        If idx < dgvItems.RowCount - 1 Then
            dgvItems.FirstDisplayedScrollingRowIndex = idx + 1
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim idx As Integer = dgvItems.RowCount
        ' Only grids with more than 22 rows jump; for example, 30 rows puts row 10 at the top,
        ' leaving the last 20 rows in view.
        If idx > 22 Then
            dgvItems.FirstDisplayedScrollingRowIndex = idx - 20
        End If
    End Sub

    Private Sub frmEmployeeStats_Order_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'format grids
        PopulateItems()
        ' The grids are filled one after another, and each Populate call finishes its own per-row
        ' lookups before the next one starts.
        PopulateComps()
        PopulateRemovals()
    End Sub
    Sub PopulateItems()
        Dim mTicket As String = ""
        ' The clause begins with AND, so it only works when appended after an existing WHERE
        ' condition; a ticket id of 3 gives "AND ticket = 3".
        If mTicketID <> 0 Then
            mTicket = "AND ticket = " & mTicketID
        End If

        Dim dt As New DataTable
        dgvItems.RowTemplate.Height = 40

        ' Items ('I') and their options ('O') are merged into one list. Sorting by unique_id and
        ' then type_of puts each item directly above its options, because 'I' sorts before 'O'.
        ' The empty QTY, Employee and Time Added columns are filled in by FormatItems. UNION ALL
        ' keeps rows that are identical in every column.
        sql = "select unique_id, '' AS 'QTY', name_of AS 'Name', " & _
              "price AS 'Price', type_of, '' AS 'Employee', '' AS 'Time Added' " & _
              "FROM (" & _
                    "SELECT unique_id, item_name AS name_of, price, 'I' AS type_of " & _
                    "FROM pending_order WHERE id = " & mOrderID & " " & mTicket & _
                    " UNION ALL " & _
                    "SELECT unique_id, option_name AS name_of, price, 'O' AS type_of " & _
                    "FROM pending_options WHERE id = " & mOrderID & " AND " & _
                    "unique_id IN (SELECT unique_id FROM pending_order WHERE id = " & mOrderID & " " & mTicket & ")" & _
              ") a ORDER BY unique_id, type_of"
        ' The grid columns follow the outer select list: 0 is unique_id, 1 is QTY, 4 is type_of, 5
        ' is Employee and 6 is Time Added, and FormatItems relies on these positions.
        dt = mQuery.SelectAll(sql)
        dgvItems.DataSource = dt

        ' unique_id and type_of are hidden, not removed, because FormatItems still reads them from
        ' cells 0 and 4.
        dgvItems.Columns(0).Visible = False
        dgvItems.Columns(4).Visible = False
        dgvItems.Columns(1).Width = 100
        ' The DataSource must be bound first, because FormatItems walks the rows it creates.
        FormatItems()
        
        ' Clears the selection the grid sets up on binding, so no row shows as selected.
        dgvItems.ClearSelection()
    End Sub
    Sub FormatItems()
        Dim [type] As String, unique_id As Integer
        ' Starting at LightGray means the first item row flips to White.
        Dim rowColor As Color = Color.LightGray

        For Each row As DataGridViewRow In dgvItems.Rows
            row.Height = 25

            [type] = dgvItems.Rows(row.Index).Cells(4).Value
            unique_id = dgvItems.Rows(row.Index).Cells(0).Value

            If rowColor = Color.LightGray And [type] = "I" Then
                rowColor = Color.White
            ElseIf rowColor = Color.White And [type] = "I" Then
                rowColor = Color.LightGray
            End If

            row.DefaultCellStyle.BackColor = rowColor

            ' Option rows get a blank QTY cell, so a quantity shows only on the item line.
            If [type] = "O" Then
                row.Cells(1).Value = ""
            End If

            If [type] = "I" Then 'edit row to include employee info
                Dim empID As Integer, qty As Double, timeStamp As Integer, empName As String, timeAdded As String

                ' The same statement is passed three times with column positions 0, 1 and 2, once
                ' for each value read from the item's row.
                sql = "SELECT user_id, timestamp, quantity FROM pending_order WHERE unique_id = " & unique_id
                empID = mQuery.SelectInteger(sql, 0)
                timeStamp = mQuery.SelectInteger(sql, 1)
                qty = mQuery.SelectDecimal(sql, 2)

                'get emp name
                sql = "SELECT CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', fname)) + ' ' + CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', lname)) FROM employees WHERE employee_id = " & empID
                empName = mQuery.SelectString(sql, 0)
                'get time added
                sql = "SELECT timestamp FROM pending_order WHERE unique_id = " & unique_id
                ' timeAdded is declared as a String, so the integer becomes text here and is
                ' turned back into a number when it is passed to AddSeconds.
                timeAdded = mQuery.SelectInteger(sql, 0)

                ' The timestamp counts seconds from 1970-01-01 UTC and is shown in local time.
                Dim unixTime As DateTime = DateTime.Parse("1/1/1970")
                Dim t As DateTime = unixTime.AddSeconds(timeAdded)
                ' A value of 45000 seconds is 12:30 UTC, so a machine set to UTC+2 shows "14:30"
                ' in the 24-hour HH:mm format.
                Dim time As String = Format(DateTime.SpecifyKind(t, DateTimeKind.Utc).ToLocalTime(), "HH:mm")

                ' Writes the quantity into the QTY cell left blank by the query, followed by the
                ' employee name and time.
                row.Cells(1).Value = qty 'update qty val
                row.Cells(5).Value = empName
                row.Cells(6).Value = time
            End If
        Next
    End Sub
    Sub PopulateComps()
        Dim mTicket As String = ""
        If mTicketID <> 0 Then
            mTicket = "AND ticket = " & mTicketID
        End If

        Dim dt As New DataTable
        dgvComps.RowTemplate.Height = 40

        ' Comps are tied to the order only through the unique_id values of its pending_order rows,
        ' so the ticket filter takes effect inside the subquery; column 5 holds the raw date text
        ' that FormatComps parses.
        sql = "SELECT unique_id, '' AS 'Employee', '' AS 'Manager', '' AS 'Item Name', " & _
              "'' AS 'Amount', date AS 'Time', reason AS 'Reason' " & _
              "FROM orders_comps WHERE unique_id iN " & _
              "(SELECT unique_id FROM pending_order WHERE id = " & mOrderID & " " & mTicket & ")"
        dt = mQuery.SelectAll(sql)
        dgvComps.DataSource = dt
        ' unique_id stays in the grid but hidden, because FormatComps reads it from cell 0.
        dgvComps.Columns(0).Visible = False
        FormatComps()

        dgvComps.ClearSelection()
    End Sub
    Sub FormatComps()

        For Each row As DataGridViewRow In dgvComps.Rows
            row.Height = 25
            Dim unique_id As Integer, itemName As String, empID As Integer
            Dim managerID As Integer, comp As Decimal
            Dim empName As String, timeAdded_full As String
            Dim timeAdded As String, empNameManager As String

            ' Each comp row costs five further queries: the item name, the comp record and the two
            ' employee names.
            unique_id = dgvComps.Rows(row.Index).Cells(0).Value
            'get item name from unique id
            sql = "SELECT item_name FROM pending_order WHERE unique_id = " & unique_id
            itemName = mQuery.SelectString(sql, 0)
            'get emp and manager id from unique id
            sql = "SELECT employee_id, manager_id, comp FROM orders_comps WHERE unique_id = " & unique_id
            empID = mQuery.SelectInteger(sql, 0)
            managerID = mQuery.SelectInteger(sql, 1)
            comp = mQuery.SelectDecimal(sql, 2)

            'get emp name from empID
            sql = "SELECT CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', fname)) + ' ' + CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', lname)) FROM employees WHERE employee_id = " & empID
            empName = mQuery.SelectString(sql, 0)
            'get manager name from managerID
            sql = "SELECT CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', fname)) + ' ' + CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', lname)) FROM employees WHERE employee_id = " & managerID
            empNameManager = mQuery.SelectString(sql, 0)

            ' Characters 8–9 and 10–11 of the raw date text become hours and minutes, so a value
            ' whose characters from position 8 read "1430" shows as "14:30"; text shorter than 12
            ' characters makes Substring throw.
            timeAdded_full = row.Cells(5).Value
            timeAdded = timeAdded_full.Substring(8, 2) & ":" & timeAdded_full.Substring(10, 2)

            row.Cells(1).Value = empName
            row.Cells(2).Value = empNameManager
            row.Cells(3).Value = itemName
            ' The "c" format uses the current culture's currency, so 5.5 shows as "$5.50" under
            ' en-US.
            row.Cells(4).Value = Format(comp, "c")
            row.Cells(5).Value = timeAdded
        Next
    End Sub
    Sub PopulateRemovals()
        Dim mTicket As String = ""
        If mTicketID <> 0 Then
            mTicket = "AND ticket = " & mTicketID
        End If

        Dim dt As New DataTable
        dgvRemovals.RowTemplate.Height = 40

        ' Unlike comps, removals are looked up by the order id directly, and the ticket filter
        ' applies to the removal rows themselves; column 0 holds a menu item id, not a
        ' pending_order unique_id.
        sql = "SELECT item_id, '' AS 'Employee', '' AS 'Manager', '' AS 'Item Name', " & _
              "'' AS 'Amount', date AS 'Time', reason AS 'Reason' " & _
              "FROM orders_removals WHERE order_id = " & mOrderID & " " & mTicket
        dt = mQuery.SelectAll(sql)
        dgvRemovals.DataSource = dt
        dgvRemovals.Columns(0).Visible = False
        FormatRemovals()

        dgvRemovals.ClearSelection()
    End Sub
    Sub FormatRemovals()

        For Each row As DataGridViewRow In dgvRemovals.Rows
            row.Height = 25
            Dim unique_id As Integer, itemName As String, empID As Integer
            Dim managerID As Integer, comp As Decimal
            Dim empName As String, timeAdded_full As String
            Dim timeAdded As String, empNameManager As String

            unique_id = dgvRemovals.Rows(row.Index).Cells(0).Value
            'get item name from unique id
            sql = "SELECT item_name FROM menu_items WHERE item_id = " & unique_id
            itemName = mQuery.SelectString(sql, 0)
            'get emp and manager id from this removal's item and time
            sql = "SELECT employee_id, manager_id, price FROM orders_removals WHERE order_id = " & mOrderID & " AND item_id = " & unique_id & " AND date = '" & row.Cells(5).Value & "'"
            empID = mQuery.SelectInteger(sql, 0)
            managerID = mQuery.SelectInteger(sql, 1)
            comp = mQuery.SelectDecimal(sql, 2)

            'get emp name from empID
            sql = "SELECT CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', fname)) + ' ' + CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', lname)) FROM employees WHERE employee_id = " & empID
            empName = mQuery.SelectString(sql, 0)
            'get manager name from managerID
            sql = "SELECT CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', fname)) + ' ' + CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', lname)) FROM employees WHERE employee_id = " & managerID
            empNameManager = mQuery.SelectString(sql, 0)

            timeAdded_full = row.Cells(5).Value
            timeAdded = timeAdded_full.Substring(8, 2) & ":" & timeAdded_full.Substring(10, 2)

            row.Cells(1).Value = empName
            row.Cells(2).Value = empNameManager
            row.Cells(3).Value = itemName
            ' The removal's price is shown in the Amount column.
            row.Cells(4).Value = Format(comp, "c")
            row.Cells(5).Value = timeAdded
        Next
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Retry is the other dialog result this form can return, which lets the caller tell it
        ' apart from Button1.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The comps grid uses the same four scroll rules as the items grid: top, up one, down one,
        ' or a jump so that the last 20 rows show once there are more than 22.
        If dgvComps.RowCount > 0 Then
            dgvComps.FirstDisplayedScrollingRowIndex = 0
        End If
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim idx As Integer = dgvComps.FirstDisplayedScrollingRowIndex
        If idx > 0 Then
            dgvComps.FirstDisplayedScrollingRowIndex = idx - 1
        End If
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim idx As Integer = dgvComps.FirstDisplayedScrollingRowIndex
        If idx < dgvComps.RowCount - 1 Then dgvComps.FirstDisplayedScrollingRowIndex = idx + 1
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim idx As Integer = dgvComps.RowCount
        If idx > 22 Then
            dgvComps.FirstDisplayedScrollingRowIndex = idx - 20
        End If
    End Sub
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        ' The removals grid scrolls with the same guards against empty grids and the grid's ends.
        If dgvRemovals.RowCount > 0 Then dgvRemovals.FirstDisplayedScrollingRowIndex = 0
    End Sub
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim idx As Integer = dgvRemovals.FirstDisplayedScrollingRowIndex
        If idx > 0 Then
            dgvRemovals.FirstDisplayedScrollingRowIndex = idx - 1
        End If
    End Sub
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Dim idx As Integer = dgvRemovals.FirstDisplayedScrollingRowIndex
        If idx < dgvRemovals.RowCount - 1 Then dgvRemovals.FirstDisplayedScrollingRowIndex = idx + 1
    End Sub
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim idx As Integer = dgvRemovals.RowCount
        If idx > 22 Then
            dgvRemovals.FirstDisplayedScrollingRowIndex = idx - 20
        End If
    End Sub
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' The kitchen grid has the same four scroll buttons, and its empty-grid guards work the
        ' same way.
        If dgvKitchen.RowCount > 0 Then dgvKitchen.FirstDisplayedScrollingRowIndex = 0
    End Sub
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim idx As Integer = dgvKitchen.FirstDisplayedScrollingRowIndex
        If idx > 0 Then
            dgvKitchen.FirstDisplayedScrollingRowIndex = idx - 1
        End If
    End Sub
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim idx As Integer = dgvKitchen.FirstDisplayedScrollingRowIndex
        If idx < dgvKitchen.RowCount - 1 Then dgvKitchen.FirstDisplayedScrollingRowIndex = idx + 1
    End Sub
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Dim idx As Integer = dgvKitchen.RowCount
        If idx > 22 Then
            dgvKitchen.FirstDisplayedScrollingRowIndex = idx - 20
        End If
    End Sub
End Class
