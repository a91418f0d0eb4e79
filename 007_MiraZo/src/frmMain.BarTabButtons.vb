' Event handlers on the main form for the bar tab workflow, tip entry and batch settlement. The
' pending bar tab button checks till and bank settings, then opens the tabs panel. Clicking a tab
' row stores its id in the edit and split buttons. The edit button loads that tab's order and
' ticket into the order panel. The handlers read and write form-level fields (SQL, method,
' customerID, orderID, tabID, ticketID) that other form code uses. The tips panel pages through
' untipped rows and builds a tip amount from keypad presses.
Imports MELRATRA

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Bar Tab"

    ''' <summary>
    ''' Works only when a tab row is selected. It runs one orders_tabs query twice, reading column 1
    ''' as the customer and column 0 as the order, then picks a ticket and switches the UI to the
    ''' order panel.
    ''' </summary>
    Private Sub Button190_Click(sender As System.Object, e As System.EventArgs) Handles btnEdit2.Click
        If dgvTabs.SelectedRows.Count > 0 Then
            btnCurrentOrder.Enabled = True
            ' Apostrophes in the tab id are doubled so the value stays inside the quoted SQL
            ' literal.
            SQL = "SELECT order_id, customer_id FROM orders_tabs WHERE tab_id = '" & Replace(dgvTabs.SelectedRows(0).Cells(0).Value & "", "'", "''") & "'"
            method = "B"
            customerID = Query.SelectInteger(SQL, 1)
            orderID = Query.SelectInteger(SQL, 0)
            ' CInt throws if the first cell does not hold a numeric value.
            tabID = CInt(dgvTabs.SelectedRows(0).Cells(0).Value)
            'GET NEXT AVAILABLE TICKET *****************************
            SQL = "SELECT TOP 1 ticket FROM orders_tickets WHERE paid = 'N' AND order_id = " & orderID & " ORDER BY ticket "
            ' The lowest-numbered unpaid ticket on the order is reused first.
            If Query.NumRows(SQL) > 0 Then
                ticketID = Query.SelectInteger(SQL, 0)
            Else
                ' With no unpaid ticket, the loop counts up from 1 to the first number with no
                ' paid ticket. Paid tickets 1 and 2 give 3; paid tickets 1 and 3 give 2.
                ticketID = 1
                Dim freeTicketFound As Integer = 0
                Do Until freeTicketFound = 1
                    SQL = "SELECT null FROM orders_tickets WHERE paid = 'Y' AND ticket = " & ticketID & " AND order_id = " & orderID
                    If Query.NumRows(SQL) > 0 Then
                        ticketID = ticketID + 1
                    Else
                        freeTicketFound = 1
                    End If
                Loop
            End If
            'SET UI*************************************************
            btnTIcket.Text = ticketID
            btnTicketShow.Text = "Ticket #" & ticketID
            pnlBarTabs.Visible = False
            pnlOrder.Visible = True
            btnCurrentOrder.Visible = False
            pnlCart.Visible = True
            ' The cart is reset before category and cart items are repopulated, so earlier items
            ' do not linger.
            pnlCartReset()
            catNum = 1
            PopulateCategory()
            btnCheckout.Visible = True
            btnSaveOrder.Visible = True
            ' A new unique id is fetched per terminal each time a tab is opened for editing.
            uniqueID = CInt(Order.GetUniqueID(My.Settings.terminal))
            ShowItems(dgvCart, orderID, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause. The query uses the selected grid row, so a row must be selected or
    ''' SelectedRows(0) throws. tabID instead comes from the sender's Tag, so the sender must be a
    ''' Button with a numeric Tag.
    ''' </summary>
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs)
        Dim balance As Decimal
        SQL = "SELECT total, order_id, customer_id FROM orders_tabs WHERE tab_id = '" & Replace(dgvTabs.SelectedRows(0).Cells(0).Value & "", "'", "''") & "'"
        balance = Query.SelectDecimal(SQL, 0)
        customerID = Query.SelectInteger(SQL, 2)
        tabID = CInt(CType(sender, Button).Tag)
        ' Only a positive balance opens checkout; zero or a negative total shows the message
        ' instead.
        If balance > 0 Then
            Dim checkout = New frmCheckout
            method = "B"
            checkout._OrderID = Query.SelectInteger(SQL, 1)
            ' Checkout always starts on ticket 1 for the tab's order.
            checkout._TicketID = 1
            checkout._Terminal = My.Settings.terminal
            checkout.formMain = Me
            ' Finally disposes the modal form even if ShowDialog throws.
            Try
                checkout.ShowDialog()
            Finally
                checkout.Dispose()
            End Try

        Else
            Dim frmX = New frmDialog("You can only checkout if the total is greater that zero.")
            Try
                frmX.ShowDialog()
            Finally
                frmX.Dispose()
            End Try

        End If
    End Sub

    Private Sub dgvTabs_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTabs.CellClick
        ' RowIndex is -1 for header clicks, which are ignored.
        If e.RowIndex > -1 Then
            btnEdit2.Visible = True
            btnSplitTab.Visible = True
            ' Both buttons carry the tab id in Tag for their own click handlers.
            btnSplitTab.Tag = dgvTabs.Rows(e.RowIndex).Cells(0).Value
            btnEdit2.Tag = dgvTabs.Rows(e.RowIndex).Cells(0).Value
        End If
    End Sub

    Private Sub Button173_Click(sender As System.Object, e As System.EventArgs) Handles btnPendBarTab.Click
        ' With a till, the user is blocked only if GetTillUser returns 0 and bank_bar is not "Y".
        ' Without a till, bank_bar alone decides.
        If My.Settings.has_till Then
            'IF IT DOES HAVE A TILL MAKE SURE USER IS ASSIGNED TO IT
            If Till.GetTillUser(userID, My.Settings.terminal) = 0 AndAlso Not Query.GetSetting("bank_bar", "settings_pos", False, "") = "Y" Then
                'IF ITS NOT ASSIGNED TO USER MAKE SURE THAT BAR BY NAME ORDERS ARE ALLOWED ON THIS SYSTEM
                Dim frmX = New frmDialog("You are not assigned to this till and personal banks are not allowed on this order type.")
                Try
                    frmX.ShowDialog()
                Finally
                    frmX.Dispose()
                End Try

                Exit Sub
            End If
        Else
            If Not Query.GetSetting("bank_bar", "settings_pos", False, "") = "Y" Then
                'BY NAME TABS NOT ALLOWED AND NO TILL DEFINED
                Dim frmX = New frmDialog("Till not configured on this terminal and personal banks are not allowed on this order type.")
                Try
                    frmX.ShowDialog()
                Finally
                    frmX.Dispose()
                End Try

                Exit Sub
            End If
        End If
        ' tabID is cleared and the ticket reset to 1 before the tab list is shown.
        tabID = 0
        ticketID = 1
        btnTIcket.Text = 1
        btnTicketShow.Text = "Ticket #" & ticketID
        pnlPendingOrders.Visible = False
        pnlBarTabs.Visible = True
        PopulateTabs()
    End Sub

#End Region

#Region "settle"

    Private Sub btnBatch_Click(sender As System.Object, e As System.EventArgs) Handles btnBatch.Click
        ' Runs the shared Batch routine with False as its argument.
        Batch(False)
    End Sub

#End Region

#Region "Tips"
    Private Sub btnAddTips_Click(sender As System.Object, e As System.EventArgs) Handles btnAddTips.Click
        pnlTips.Visible = True
        ' BringToFront keeps the tips panel above other overlapping panels.
        pnlTips.BringToFront()
        PopulateUntipped()
    End Sub

    Private Sub Button173_Click_1(sender As System.Object, e As System.EventArgs) Handles Button173.Click
        ' Closes both tip panels and clears any partly typed amount.
        pnlTips.Visible = False
        pnlTipAmount.Visible = False
        txtTipAmount.Text = ""
    End Sub

#Region "help buttons"
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' FirstDisplayedScrollingRowIndex is -1 when no row is shown; that case is left alone.
        Dim row As Integer = dgvUntipped.FirstDisplayedScrollingRowIndex
        ' Pages up ten rows and clamps at the top. Row 25 goes to 15, and row 7 goes to 0.
        If row > 10 Then
            dgvUntipped.FirstDisplayedScrollingRowIndex = row - 10
        ElseIf row >= 0 Then
            dgvUntipped.FirstDisplayedScrollingRowIndex = 0
        End If
    End Sub

    Private Sub Button144_Click_2(sender As System.Object, e As System.EventArgs) Handles Button144.Click
        Dim row As Integer = dgvUntipped.FirstDisplayedScrollingRowIndex
        If row >= 0 Then
            ' Pages down ten rows and clamps at the last row. With 12 rows, row 5 goes to 11
            ' because 15 is not below 12.
            If row + 10 < dgvUntipped.RowCount Then
                dgvUntipped.FirstDisplayedScrollingRowIndex = row + 10
            Else
                dgvUntipped.FirstDisplayedScrollingRowIndex = dgvUntipped.RowCount - 1
            End If
        End If
    End Sub


#End Region

#End Region

#Region "tipAmountButtons"

    Private Sub Button202_Click(sender As System.Object, e As System.EventArgs) Handles Button202.Click
        ' Cancels tip entry without touching the tips panel itself.
        pnlTipAmount.Visible = False
        txtTipAmount.Text = ""
    End Sub

    Private Sub Button192_Click(sender As Object, e As System.EventArgs) Handles Button192.Click
        ' Each keypad handler appends one character to txtTipAmount, so the amount is built left
        ' to right as keys are pressed.
        txtTipAmount.Text &= "2"
    End Sub

    Private Sub Button194_Click(sender As Object, e As System.EventArgs) Handles Button194.Click
        txtTipAmount.Text &= "4"
    End Sub

    Private Sub Button197_Click(sender As Object, e As System.EventArgs) Handles Button197.Click
        txtTipAmount.Text &= "7"
    End Sub

    Private Sub Button200_Click(sender As Object, e As System.EventArgs) Handles Button200.Click
        ' The decimal point is appended like any digit.
        txtTipAmount.Text &= "."
    End Sub

    Private Sub Button201_Click(sender As Object, e As System.EventArgs) Handles Button201.Click
        txtTipAmount.Text &= "0"
    End Sub

    Private Sub Button199_Click(sender As Object, e As System.EventArgs) Handles Button199.Click
        txtTipAmount.Text &= "9"
    End Sub

    Private Sub Button198_Click(sender As Object, e As System.EventArgs) Handles Button198.Click
        txtTipAmount.Text &= "8"
    End Sub

    Private Sub Button196_Click(sender As Object, e As System.EventArgs) Handles Button196.Click
        txtTipAmount.Text &= "6"
    End Sub

    Private Sub Button195_Click(sender As Object, e As System.EventArgs) Handles Button195.Click
        txtTipAmount.Text &= "5"
    End Sub

    Private Sub Button193_Click(sender As Object, e As System.EventArgs) Handles Button193.Click
        txtTipAmount.Text &= "3"
    End Sub

    Private Sub Button191_Click(sender As Object, e As System.EventArgs) Handles Button191.Click
        txtTipAmount.Text &= "1"
    End Sub

#End Region

End Class
