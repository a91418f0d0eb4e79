' Handles item removal from the cart, a numeric keypad for the refund amount, and a transactions
' panel that lists orders in dgvVoid. Item removal checks pending_order to decide whether the
' reason dialog is needed, then rebuilds the cart, categories and menu and takes a fresh unique
' id. Loading transactions runs one of two queries. The default lists recent open orders, while
' the filtered one is built from the search panel's dates, checkboxes and text boxes. The grid's
' formatting handler turns stored codes, totals and compact timestamps into readable text, and
' paging buttons scroll ten rows at a time. The SQL, conn and myAdapter fields are shared with the
' rest of the form.
Imports System.Data.SqlClient
Imports AxCassCaleLib
Imports AxBatchNetLib
Imports AxGiftCard
Imports AxEvveTiaLib
Imports System.Runtime.InteropServices
Imports System.IO.Ports

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Main"
    ''' <summary>
    ''' uniqueID identifies the cart row being removed. A nonzero special_id means the item belongs
    ''' to a special, and removing it takes every item in that special. Any answer other than Yes
    ''' leaves the cart untouched.
    ''' </summary>
    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveItems.Click
        SQL = "SELECT special_id FROM pending_order WHERE unique_id = '" & uniqueID & "'"
        If Query.SelectInteger(SQL, 0) <> 0 Then
            Using frm As New frmConfirm("This item is part of a special.  If you remove this item, it will remove all items included in the special.  Continue?", False, "", "")
                If frm.ShowDialog <> Windows.Forms.DialogResult.Yes Then Exit Sub
            End Using
        End If

        ' Each of the two checks below can only set this flag to True and never back to False, so
        ' either condition is enough to require a reason.
        Dim requireReason As Boolean = False

        ' formatUniqueIDList supplies the IN list, so a special counts as printed when any of its
        ' items has printed 'Y' or 'E'. The override_remove_item setting "A" forces a reason even
        ' when nothing was printed.
        SQL = "SELECT null FROM pending_order WHERE unique_id IN " & formatUniqueIDList() & " AND printed IN ('Y','E')"
        'is reason needed, because it was printed or (it's not printed, and is part of a special with at least one item printed)?
        If Query.NumRows(SQL) > 0 Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "A" Then
            requireReason = True
        End If

        ' Rows flagged remove = 'Y' also require a reason. The same "A" override is tested again,
        ' so it applies whatever the printed check found.
        SQL = "SELECT null FROM pending_order WHERE unique_id IN " & formatUniqueIDList() & " AND remove = 'Y'"
        'is reason needed because it is an item that the customer doesn't see?
        If Query.NumRows(SQL) > 0 Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "A" Then
            requireReason = True
        End If

        'is reason needed really?
        If requireReason Or Query.GetSetting("remove_reason", "settings_pos", False, "") = "Y" Then
            ' frmItemRemove gets this form and the flag. It opens when a reason is required or
            ' when the remove_reason setting is "Y". Anything other than OK exits before the
            ' refresh steps below run.
            Using frm As New frmItemRemove(Me, requireReason)
                If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            End Using
        Else
            ' This direct path runs only when no reason is required and remove_reason is not "Y".
            ' It passes a fixed placeholder text as the reason.
            removeItems("NO REASON NEEDED", "", 0)
        End If

        ' After removal the cart grid, categories and menu are rebuilt. uniqueID is replaced with
        ' a new value from Order.GetUniqueID for this terminal, so later actions do not point at
        ' the removed row.
        ShowItems(dgvCart, orderID, False, False)
        PopulateCategory()
        uniqueID = Order.GetUniqueID(My.Settings.terminal)
        pnlSubItemPages.Visible = False
        PopulateMenu(lastCatID)
        pnlCartReset()
    End Sub

#End Region

#Region "Void/Refund Stuff"

    ''' <summary>
    ''' Closes the refund panel without clearing txtAmount, so the typed amount is still there when
    ''' the panel reopens.
    ''' </summary>
    Private Sub Button49_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click
        pnlRefund.Visible = False
    End Sub

    ''' <summary>
    ''' Clears the amount so the keypad starts a new entry.
    ''' </summary>
    Private Sub Button61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button61.Click
        txtAmount.Text = ""
    End Sub

    ''' <summary>
    ''' Each keypad button appends its character to the end of txtAmount. For example, pressing 1,
    ''' 2, then the point button and 5 yields "12.5". The text is stored as typed, with no parsing
    ''' here.
    ''' </summary>
    Private Sub Button60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.Click
        txtAmount.Text &= "0"

    End Sub

    Private Sub Button59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button59.Click
        txtAmount.Text &= "."

    End Sub

    Private Sub Button58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button58.Click
        txtAmount.Text &= "9"

    End Sub

    Private Sub Button57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button57.Click
        txtAmount.Text &= "8"

    End Sub

    Private Sub Button56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button56.Click
        txtAmount.Text &= "7"

    End Sub

    Private Sub Button55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button55.Click
        txtAmount.Text &= "6"

    End Sub

    Private Sub Button54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button54.Click
        txtAmount.Text &= "5"

    End Sub

    Private Sub Button53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button53.Click
        txtAmount.Text &= "4"

    End Sub

    Private Sub Button52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button52.Click
        txtAmount.Text &= "3"

    End Sub

    Private Sub Button51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51.Click
        txtAmount.Text &= "2"

    End Sub

    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click
        txtAmount.Text &= "1"

    End Sub

    ''' <summary>
    ''' Handles btnViewTrans. When override_view_trans is "Y", frmPassword must return OK before the
    ''' list opens. The password form is given the login form and this form.
    ''' </summary>
    Private Sub btnVoidTrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewTrans.Click

        If Query.GetSetting("override_view_trans", "settings_pos", False, "") = "Y" Then
            Using frm As New frmPassword("View Transactions", 0, "Main", "view_trans", True, "")
                frm.formLogin = formLogin
                frm.formMain = Me
                If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            End Using
        End If

        ' The search panel is hidden and the default list is loaded, so the view always opens on
        ' the unfiltered query rather than the last search.
        pnlSearch.Visible = False
        pnlView.Visible = True
        pnlView.BringToFront()
        PopulateTransactions(False)

    End Sub

    ''' <summary>
    ''' Hides the transactions view. The grid keeps its data until PopulateTransactions runs again.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        pnlView.Visible = False
    End Sub

    ''' <summary>
    ''' Fills dgvVoid from the orders table. With searchType False it runs a fixed query for the
    ''' newest 50 orders whose eod_status is 'O', and it has no parameters. With True it joins the
    ''' filter fragments below into one WHERE clause.
    ''' </summary>
    Private Sub PopulateTransactions(Optional ByVal searchType As Boolean = False)
        Dim table As DataTable

        Dim date1 As Date = Date.Now.AddDays(-30)
        Dim date1F As String = Format(date1, "yyyyMMdd000000")
        Dim searchParams As New System.Collections.Generic.List(Of SqlParameter)

        If Not searchType Then
            SQL = "SELECT TOP 50 order_id AS 'Order ID', invoice_id AS 'Invoice ID', terminal AS 'Terminal', method AS 'Method', billing_fname + ' ' + billing_lname AS 'Customer Name', grand_total AS 'Grand Total', order_date AS 'Date and Time', status AS 'Status', ticket AS 'Ticket' FROM orders WHERE eod_status = 'O' ORDER BY order_date DESC"
        Else

            ' The bounds are the yyyyMMdd date followed by the report_time setting. The end date
            ' gets one extra day, so picking the same day for both covers that day's report_time
            ' up to the next day's report_time. BETWEEN includes both bounds.
            Dim date1A As String = Format(cmbBegDate.Value, "yyyyMMdd") & Query.GetSetting("report_time", "settings_pos", False, "")
            Dim date2A As String = Format(cmbEndDate.Value.AddDays(1), "yyyyMMdd") & Query.GetSetting("report_time", "settings_pos", False, "")

            Dim searchEmp As String
            ' Index 0 in the employee list means no employee filter. Otherwise an order matches
            ' when either its employee_id or its server_id equals the selected Category's _CatID.
            If cmbSearchEmp.SelectedIndex <> 0 Then
                searchEmp = "AND (employee_id = " & CType(cmbSearchEmp.SelectedItem, Category)._CatID & " OR server_id = " & CType(cmbSearchEmp.SelectedItem, Category)._CatID & ")"
            End If

            Dim searchTerm As String
            ' Only Online checked keeps terminal 'Online', and only In Store keeps every other
            ' terminal. Both checked adds no filter. Neither checked adds "1 = 2", which matches
            ' no rows.
            If chkOnline.CheckState = CheckState.Checked And chkInStore.CheckState = CheckState.Unchecked Then
                searchTerm = "AND terminal = 'Online'"
            ElseIf chkOnline.CheckState = CheckState.Unchecked And chkInStore.CheckState = CheckState.Checked Then
                searchTerm = "AND terminal != 'Online'"
            ElseIf chkOnline.CheckState = CheckState.Unchecked And chkInStore.CheckState = CheckState.Unchecked Then
                searchTerm = "AND 1 = 2"
            Else
                searchTerm = ""
            End If

            Dim searchStatus As String
            ' The status clause is built only when at least one status box is checked. A block
            ' adds " OR " only when a later box is also checked, so the text never ends in a
            ' dangling OR. For example, Completed plus Voided gives "AND (status = 'C' OR status =
            ' '' OR status = 'V')". Completed also matches an empty status.
            If chkStatusCompleted.CheckState = CheckState.Checked Or chkStatusCancelled.CheckState = CheckState.Checked Or chkStatusFailed.CheckState = CheckState.Checked Or chkStatusPending.CheckState = CheckState.Checked Or chkStatusVoided.CheckState = CheckState.Checked Then
                searchStatus = "AND ("
                If chkStatusCompleted.CheckState = CheckState.Checked Then
                    searchStatus &= "status = 'C' OR status = ''"
                    If chkStatusCancelled.CheckState = CheckState.Checked Or chkStatusFailed.CheckState = CheckState.Checked Or chkStatusPending.CheckState = CheckState.Checked Or chkStatusVoided.CheckState = CheckState.Checked Then
                        searchStatus &= " OR "
                    End If
                End If
                If chkStatusCancelled.CheckState = CheckState.Checked Then
                    searchStatus &= "status = 'X'"
                    If chkStatusFailed.CheckState = CheckState.Checked Or chkStatusPending.CheckState = CheckState.Checked Or chkStatusVoided.CheckState = CheckState.Checked Then
                        searchStatus &= " OR "
                    End If
                End If
                If chkStatusFailed.CheckState = CheckState.Checked Then
                    searchStatus &= "status = 'F'"
                    If chkStatusPending.CheckState = CheckState.Checked Or chkStatusVoided.CheckState = CheckState.Checked Then
                        searchStatus &= " OR "
                    End If
                End If
                If chkStatusPending.CheckState = CheckState.Checked Then
                    searchStatus &= "status = 'P'"
                    If chkStatusVoided.CheckState = CheckState.Checked Then
                        searchStatus &= " OR "
                    End If
                End If
                If chkStatusVoided.CheckState = CheckState.Checked Then
                    searchStatus &= "status = 'V'"
                End If
                searchStatus &= ")"
            Else
                searchStatus = "AND 1 = 2"
            End If

            Dim searchMethod As String
            ' This uses the same lookahead pattern as the status clause. The group always opens
            ' with "method = '' OR ", so orders with an empty method show up whenever any method
            ' box is checked. For example, only Takeout gives "AND (method = '' OR method = 'T')".
            ' No boxes gives "1 = 2".
            If chkMethodBar.CheckState = CheckState.Checked Or chkMethodDelivery.CheckState = CheckState.Checked Or chkMethodDineIn.CheckState = CheckState.Checked Or chkMethodPay.CheckState = CheckState.Checked Or chkMethodTable.CheckState = CheckState.Checked Or chkMethodTakeout.CheckState = CheckState.Checked Or chkDeposits.CheckState = CheckState.Checked Or chkForHere.CheckState = CheckState.Checked Or chkToGo.CheckState = CheckState.Checked Or chkDrive.CheckState = CheckState.Checked Then
                searchMethod = "AND (method = '' OR "
                If chkMethodBar.CheckState = CheckState.Checked Then
                    searchMethod &= "method = 'B'"
                    If chkMethodDelivery.CheckState = CheckState.Checked Or chkMethodDineIn.CheckState = CheckState.Checked Or chkMethodPay.CheckState = CheckState.Checked Or chkMethodTable.CheckState = CheckState.Checked Or chkMethodTakeout.CheckState = CheckState.Checked Or chkDeposits.CheckState = CheckState.Checked Or chkForHere.CheckState = CheckState.Checked Or chkToGo.CheckState = CheckState.Checked Or chkDrive.CheckState = CheckState.Checked Then
                        searchMethod &= " OR "
                    End If
                End If
                If chkMethodDelivery.CheckState = CheckState.Checked Then
                    searchMethod &= "method = 'V'"
                    If chkMethodDineIn.CheckState = CheckState.Checked Or chkMethodPay.CheckState = CheckState.Checked Or chkMethodTable.CheckState = CheckState.Checked Or chkMethodTakeout.CheckState = CheckState.Checked Or chkDeposits.CheckState = CheckState.Checked Or chkForHere.CheckState = CheckState.Checked Or chkToGo.CheckState = CheckState.Checked Or chkDrive.CheckState = CheckState.Checked Then
                        searchMethod &= " OR "
                    End If
                End If
                If chkMethodDineIn.CheckState = CheckState.Checked Then
                    searchMethod &= "method = 'D'"
                    If chkMethodPay.CheckState = CheckState.Checked Or chkMethodTable.CheckState = CheckState.Checked Or chkMethodTakeout.CheckState = CheckState.Checked Or chkDeposits.CheckState = CheckState.Checked Or chkForHere.CheckState = CheckState.Checked Or chkToGo.CheckState = CheckState.Checked Or chkDrive.CheckState = CheckState.Checked Then
                        searchMethod &= " OR "
                    End If
                End If
                If chkMethodPay.CheckState = CheckState.Checked Then
                    searchMethod &= "method = 'P'"
                    If chkMethodTable.CheckState = CheckState.Checked Or chkMethodTakeout.CheckState = CheckState.Checked Or chkDeposits.CheckState = CheckState.Checked Or chkForHere.CheckState = CheckState.Checked Or chkToGo.CheckState = CheckState.Checked Or chkDrive.CheckState = CheckState.Checked Then
                        searchMethod &= " OR "
                    End If
                End If
                If chkMethodTable.CheckState = CheckState.Checked Then
                    searchMethod &= "method = 'L'"
                    If chkMethodTakeout.CheckState = CheckState.Checked Or chkDeposits.CheckState = CheckState.Checked Or chkForHere.CheckState = CheckState.Checked Or chkToGo.CheckState = CheckState.Checked Or chkDrive.CheckState = CheckState.Checked Then
                        searchMethod &= " OR "
                    End If
                End If
                ' Deposits, For Here and To Go are appended before Takeout. Each lookahead
                ' condition therefore lists exactly the boxes handled after it, not the order used
                ' in the outer check. Adding a box means updating every earlier lookahead.
                If chkDeposits.CheckState = CheckState.Checked Then
                    searchMethod &= "method = 'A'"
                    If chkMethodTakeout.CheckState = CheckState.Checked Or chkForHere.CheckState = CheckState.Checked Or chkToGo.CheckState = CheckState.Checked Or chkDrive.CheckState = CheckState.Checked Then
                        searchMethod &= " OR "
                    End If
                End If
                If chkForHere.CheckState = CheckState.Checked Then
                    searchMethod &= "method = 'F'"
                    If chkMethodTakeout.CheckState = CheckState.Checked Or chkToGo.CheckState = CheckState.Checked Or chkDrive.CheckState = CheckState.Checked Then
                        searchMethod &= " OR "
                    End If
                End If
                If chkToGo.CheckState = CheckState.Checked Then
                    searchMethod &= "method = 'G'"
                    If chkMethodTakeout.CheckState = CheckState.Checked Or chkDrive.CheckState = CheckState.Checked Then
                        searchMethod &= " OR "
                    End If
                End If
                If chkMethodTakeout.CheckState = CheckState.Checked Then
                    searchMethod &= "method = 'T'"
                    If chkDrive.CheckState = CheckState.Checked Then
                        searchMethod &= " OR "
                    End If
                End If
                If chkDrive.CheckState = CheckState.Checked Then
                    searchMethod &= "method = 'U'"
                End If
                searchMethod &= ")"
            Else
                searchMethod = "AND 1 = 2"
            End If


            Dim searchName As String
            ' Names are prefix matches, because the parameter value gets a trailing %. If only a
            ' last name is given, searchName starts as Nothing, which & treats as an empty string.
            If txtSearchFName.Text <> "" Then
                searchName = "AND billing_fname LIKE @searchFName"
                searchParams.Add(New SqlParameter("@searchFName", txtSearchFName.Text & "%"))
            End If

            If txtSearchLName.Text <> "" Then
                searchName &= " AND billing_lname LIKE @searchLName"
                searchParams.Add(New SqlParameter("@searchLName", txtSearchLName.Text & "%"))
            End If

            Dim searchInvoice As String
            ' Invoice text is matched anywhere in invoice_id. order_id is matched on its ending,
            ' using the value Order.findOrderID derives from the same text with a leading %.
            If txtSearchInvoice.Text <> "" Then
                searchInvoice = "AND (invoice_id LIKE @searchInvoice OR order_id LIKE @searchOrderID)"
                searchParams.Add(New SqlParameter("@searchInvoice", "%" & txtSearchInvoice.Text & "%"))
                searchParams.Add(New SqlParameter("@searchOrderID", "%" & Order.findOrderID(txtSearchInvoice.Text)))
            End If

            Dim searchTicket As String


            ' Any filter string left unassigned joins as empty text. The filtered query returns
            ' order_lookup as 'Reference #' in the last column where the default query returns
            ' 'Ticket'. The first eight columns are in the same order in both queries.
            SQL = "SELECT order_id AS 'Order ID', invoice_id AS 'Invoice ID', terminal AS 'Terminal', method AS 'Method', billing_fname + ' ' + billing_lname AS 'Customer Name', grand_total AS 'Grand Total', order_date AS 'Date and Time', status AS 'Status', order_lookup AS 'Reference #' FROM orders WHERE order_date BETWEEN " & date1A & " AND " & date2A & " " & searchEmp & " " & searchMethod & " " & searchTerm & " " & searchStatus & " " & searchName & " " & searchInvoice & " " & searchTicket & " ORDER BY order_date DESC"
        End If

        table = New DataTable

        Try
            ' A new connection is opened for each load and attached to the shared myAdapter. The
            ' parameter list is empty for the default query, so AddRange adds nothing.
            conn = New SqlConnection(myConnString)
            conn.Open()
            Dim searchCommand As New SqlCommand(SQL, conn)
            searchCommand.Parameters.AddRange(searchParams.ToArray())
            myAdapter.SelectCommand = searchCommand
            myAdapter.Fill(table)
            dgvVoid.DataSource = table
            conn.Close()
            conn.Dispose()
        Catch q As SqlException
            ' On a database error the message is shown in a non-modal dialog and logged. The
            ' method then exits before the column widths are set, so the grid keeps whatever it
            ' showed before.
            Dim frm As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & q.Message)
            frm.Show()
            Call ErrorLog.AppEventLog(q, "")
            conn.Dispose()
            Exit Sub
        End Try

        ' Widths are set by position: Invoice ID, Terminal, Method, Grand Total, Date and Time and
        ' Status. Order ID, Customer Name and the last column keep their default width.
        With dgvVoid
            .Columns(1).Width = 100
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(5).Width = 100
            .Columns(6).Width = 175
            .Columns(7).Width = 100
        End With

    End Sub

    ''' <summary>
    ''' Runs for each painted cell and matches columns by the alias names set in the SQL. Codes that
    ''' match none of the branches are shown unchanged. Method 'S' shows as Online Store even though
    ''' no search box selects it. Status 'P' and 'O' both show as Pending.
    ''' </summary>
    Private Sub dgvVoid_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvVoid.CellFormatting
        If dgvVoid.Columns(e.ColumnIndex).Name = "Order ID" Then
            e.Value = Order.DisplayOrderID(CStr(e.Value))
        End If

        If dgvVoid.Columns(e.ColumnIndex).Name = "Grand Total" Then
            e.Value = String.Format("{0:c}", e.Value)
        End If

        If dgvVoid.Columns(e.ColumnIndex).Name = "Method" Then
            If e.Value = "D" Then
                e.Value = "Dine In"
            ElseIf e.Value = "T" Then
                e.Value = "Takeout"
            ElseIf e.Value = "V" Then
                e.Value = "Delivery"
            ElseIf e.Value = "L" Then
                e.Value = "Table Order"
            ElseIf e.Value = "B" Then
                e.Value = "Bar Order"
            ElseIf e.Value = "A" Then
                e.Value = "Reservation Deposit"
            ElseIf e.Value = "F" Then
                e.Value = "For Here"
            ElseIf e.Value = "G" Then
                e.Value = "To Go"
            ElseIf e.Value = "U" Then
                e.Value = "Drive Thru"
            ElseIf e.Value = "S" Then
                e.Value = "Online Store"
            End If
        End If

        If dgvVoid.Columns(e.ColumnIndex).Name = "Status" Then
            If e.Value = "C" Then
                e.Value = "Completed"
            ElseIf e.Value = "X" Then
                e.Value = "Cancelled"
            ElseIf e.Value = "P" Then
                e.Value = "Pending"
            ElseIf e.Value = "F" Then
                e.Value = "Delivery Failed"
            ElseIf e.Value = "V" Then
                e.Value = "Voided"
            ElseIf e.Value = "O" Then
                e.Value = "Pending"
            ElseIf e.Value = "A" Then
                e.Value = "Account"
            End If
        End If

        If dgvVoid.Columns(e.ColumnIndex).Name = "Date and Time" Then
            ' Mid is 1-based. Characters 5–6 are the month, 7–8 the day, 1–4 the year, 9–10 the
            ' hour and 11–12 the minute. This yields "MM/dd/yyyy HH:mm", and anything after the
            ' minutes is dropped.
            e.Value = Mid(e.Value, 5, 2) & "/" & Mid(e.Value, 7, 2) & "/" & Mid(e.Value, 1, 4) & " " & Mid(e.Value, 9, 2) & ":" & Mid(e.Value, 11, 2)
        End If

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Pages up by ten rows and clamps at the top. For example, row 25 goes to 15, while rows 0
        ' through 10 all go to 0.
        Dim index As Integer = dgvVoid.FirstDisplayedScrollingRowIndex

        If index > 10 Then
            dgvVoid.FirstDisplayedScrollingRowIndex = index - 10
        Else
            dgvVoid.FirstDisplayedScrollingRowIndex = 0
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Pages down only when the target row exists. For example, with 50 rows, index 35 moves to
        ' 45, but index 45 stays because 55 is not below 50.
        Dim index As Integer = dgvVoid.FirstDisplayedScrollingRowIndex
        If index + 10 < dgvVoid.RowCount Then
            dgvVoid.FirstDisplayedScrollingRowIndex = index + 10
        End If
    End Sub

    Private Sub Button64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewTransaction.Click
        Try
            ' Cells(1) is the Invoice ID column in both queries. If no row is selected,
            ' SelectedRows(0) throws. The error is logged and the detail panel stays hidden.
            ShowTransDetail(dgvVoid.SelectedRows(0).Cells(1).Value)
            pnlTransaction.Visible = True
            pnlTransaction.BringToFront()
        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, "")
        End Try
    End Sub

#End Region

End Class
