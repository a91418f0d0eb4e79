Imports System.Data.SqlClient
Imports MELRATRA
Imports System

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cancels the selected drive-thru order. The steps run in order: confirm, check the password
    ''' if required, copy the pending order into orders under a new invoice ID, and mark that row
    ''' 'X'. It then logs the cancellation, marks the three pending tables 'X', sends kitchen cancel
    ''' tickets when any line went to a kitchen, and refreshes the grid. Every step reads the first
    ''' selected row of dgvDriveThruPending, so a row must be selected.
    ''' </summary>
    Private Sub btnDriveThruCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnDriveThruCancel.Click
        Dim result As Integer
        Dim mOrder As Orders
        Dim tmpDinein As String
        Dim tmpTakeout As String
        Dim tmpDelivery As String
        Dim tmpTable As String
        Dim tmpBar As String
        Dim tmpForhere As String
        Dim tmptogo As String
        Dim lookupID As String
        Dim tmpDrivethru As String

        Dim holdCancelled As String

        Dim i As Integer

        Dim frmConfirm = New frmConfirm("Are you sure you want to cancel this order?", False, "", "")
        Try
            ' Any answer other than Yes ends the handler; Exit Sub inside Try still runs the
            ' Finally block, so the dialog is disposed on both paths.
            If frmConfirm.ShowDialog <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Finally
            frmConfirm.Dispose()
        End Try

        'create order

        If Query.GetSetting("cancel_dt", "settings_pos", False, "") = "Y" Then
            Dim frmPassword = New frmPassword("Cancel Order", 0, "Main", "takeout_cancel", True, "")
            frmPassword.formLogin = formLogin
            frmPassword.formMain = Me
            Try
                If frmPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            Finally
                frmPassword.Dispose()
            End Try
        End If

        mOrder = New Orders(myConnString)

        ' result is the invoice ID created for this terminal. It is the key that the UPDATE on
        ' orders below uses to find the row CreateOrder writes.
        result = mOrder.CreateInvoiceID(My.Settings.terminal)
        ' One query feeds two reads: column 0 supplies the customer ID and column 1 the method
        ' code passed to CreateOrder. ticketID and addressID come from form fields this handler
        ' does not set.
        SQL = "SELECT customer_id, method " & _
                "FROM orders_pending " & _
                "WHERE id = " & dgvDriveThruPending.SelectedRows(0).Cells(0).Value
        mOrder.CreateOrder(dgvDriveThruPending.SelectedRows(0).Cells(0).Value, result, userID, Query.SelectInteger(SQL, 0),
                           0, 0, 0, 0, 0, 0, Query.SelectString(SQL, 1), My.Settings.terminal, 0, ticketID, addressID,
                           0, 0, 0, "", 0, 0, 0, 0, "")
        ' orderID is assigned only after CreateOrder and before the kitchen cancel tickets, which
        ' read it.
        orderID = dgvDriveThruPending.SelectedRows(0).Cells(0).Value

        'cancel order
        SQL = "UPDATE orders SET status = 'X' WHERE invoice_id = " & result
        Query.NonQuery(SQL)

        ' managerID is a form field that this handler does not assign. The date is a 14-digit
        ' yyyyMMddHHmmss value inserted unquoted, as a number.
        SQL = "INSERT INTO orders_cancelled " & _
                            "(order_id, " & _
                            "manager_id, " & _
                            "date) " & _
                            "VALUES (" & _
                            dgvDriveThruPending.SelectedRows(0).Cells(0).Value & "," & _
                            managerID & "," & _
                            Format(Now, "yyyyMMddHHmmss") & ")"
        Query.NonQuery(SQL)

        'void order
        SQL = "UPDATE orders_pending SET status = 'X' WHERE id = '" & dgvDriveThruPending.SelectedRows(0).Cells(0).Value & "'"
        Query.NonQuery(SQL)
        SQL = "UPDATE pending_order SET status = 'X' WHERE id = '" & dgvDriveThruPending.SelectedRows(0).Cells(0).Value & "'"
        Query.NonQuery(SQL)
        SQL = "UPDATE pending_options SET status = 'X' WHERE id = '" & dgvDriveThruPending.SelectedRows(0).Cells(0).Value & "'"
        Query.NonQuery(SQL)

        'check if printers are needed
        SQL = "SELECT kitchen_id FROM pending_order WHERE kitchen_id <> 0 AND id = " & dgvDriveThruPending.SelectedRows(0).Cells(0).Value
        ' Kitchen tickets are built only when at least one line of the order has a non-zero
        ' kitchen_id; otherwise nothing is printed.
        If Query.NumRows(SQL) > 0 Then
            ' Ten slots, indexes 0 to 9. Slot i holds the cancel text for printer i + 1, so
            ' numPrinters above 10 throws IndexOutOfRangeException. Slots beyond numPrinters stay
            ' Nothing.
            Dim stationInfo(9) As String
            'create cancel
            For i = 0 To My.Settings.numPrinters - 1
                stationInfo(i) = mOrder.CreateKitchenCancel(orderID, i + 1)
            Next

            ' The routing reads the form-level method field, which this handler does not assign,
            ' not the method read from orders_pending above. A code outside the eight cases leaves
            ' all ten printer names Nothing. Whatever their names, the ten variables carry printer
            ' slots 1 to 10 in order.
            Select Case method
                Case "D"
                    tmpDinein = My.Settings.printer1_dinein
                    tmpTakeout = My.Settings.printer2_dinein
                    tmpDelivery = My.Settings.printer3_dinein
                    tmpTable = My.Settings.printer4_dinein
                    tmpBar = My.Settings.printer5_dinein
                    tmpForhere = My.Settings.printer6_dinein
                    tmptogo = My.Settings.printer7_dinein
                    tmpDrivethru = My.Settings.printer8_dinein
                    lookupID = My.Settings.printer9_dinein
                    holdCancelled = My.Settings.printer10_dinein
                Case "T"
                    tmpDinein = My.Settings.printer1_takeout
                    tmpTakeout = My.Settings.printer2_takeout
                    tmpDelivery = My.Settings.printer3_takeout
                    tmpTable = My.Settings.printer4_takeout
                    tmpBar = My.Settings.printer5_takeout
                    tmpForhere = My.Settings.printer6_takeout
                    tmptogo = My.Settings.printer7_takeout
                    tmpDrivethru = My.Settings.printer8_takeout
                    lookupID = My.Settings.printer9_takeout
                    holdCancelled = My.Settings.printer10_takeout
                Case "V"
                    tmpDinein = My.Settings.printer1_delivery
                    tmpTakeout = My.Settings.printer2_delivery
                    tmpDelivery = My.Settings.printer3_delivery
                    tmpTable = My.Settings.printer4_delivery
                    tmpBar = My.Settings.printer5_delivery
                    tmpForhere = My.Settings.printer6_delivery
                    tmptogo = My.Settings.printer7_delivery
                    tmpDrivethru = My.Settings.printer8_delivery
                    lookupID = My.Settings.printer9_delivery
                    holdCancelled = My.Settings.printer10_delivery
                Case "L"
                    tmpDinein = My.Settings.printer1_table
                    tmpTakeout = My.Settings.printer2_table
                    tmpDelivery = My.Settings.printer3_table
                    tmpTable = My.Settings.printer4_table
                    tmpBar = My.Settings.printer5_table
                    tmpForhere = My.Settings.printer6_table
                    tmptogo = My.Settings.printer7_table
                    tmpDrivethru = My.Settings.printer8_table
                    lookupID = My.Settings.printer9_table
                    holdCancelled = My.Settings.printer10_table
                Case "B"
                    tmpDinein = My.Settings.printer1_bar
                    tmpTakeout = My.Settings.printer2_bar
                    tmpDelivery = My.Settings.printer3_bar
                    tmpTable = My.Settings.printer4_bar
                    tmpBar = My.Settings.printer5_bar
                    tmpForhere = My.Settings.printer6_bar
                    tmptogo = My.Settings.printer7_bar
                    tmpDrivethru = My.Settings.printer8_bar
                    lookupID = My.Settings.printer9_bar
                    holdCancelled = My.Settings.printer10_bar
                Case "F"
                    tmpDinein = My.Settings.printer1_forhere
                    tmpTakeout = My.Settings.printer2_forhere
                    tmpDelivery = My.Settings.printer3_forhere
                    tmpTable = My.Settings.printer4_forhere
                    tmpBar = My.Settings.printer5_forhere
                    tmpForhere = My.Settings.printer6_forhere
                    tmptogo = My.Settings.printer7_forhere
                    tmpDrivethru = My.Settings.printer8_forhere
                    lookupID = My.Settings.printer9_forhere
                    holdCancelled = My.Settings.printer10_forhere
                Case "G"
                    tmpDinein = My.Settings.printer1_togo
                    tmpTakeout = My.Settings.printer2_togo
                    tmpDelivery = My.Settings.printer3_togo
                    tmpTable = My.Settings.printer4_togo
                    tmpBar = My.Settings.printer5_togo
                    tmpForhere = My.Settings.printer6_togo
                    tmptogo = My.Settings.printer7_togo
                    tmpDrivethru = My.Settings.printer8_togo
                    lookupID = My.Settings.printer9_togo
                    holdCancelled = My.Settings.printer10_togo
                Case "U"
                    tmpDinein = My.Settings.printer1_drivethru
                    tmpTakeout = My.Settings.printer2_drivethru
                    tmpDelivery = My.Settings.printer3_drivethru
                    tmpTable = My.Settings.printer4_drivethru
                    tmpBar = My.Settings.printer5_drivethru
                    tmpForhere = My.Settings.printer6_drivethru
                    tmptogo = My.Settings.printer7_drivethru
                    tmpDrivethru = My.Settings.printer8_drivethru
                    lookupID = My.Settings.printer9_drivethru
                    holdCancelled = My.Settings.printer10_drivethru
            End Select

            ' The ticket texts reach PrintKitchen through the shared Printers._Receipt, set just
            ' before the call, not through an argument.
            Printers._Receipt = stationInfo
            Printers.PrintKitchen(My.Settings.numPrinters, tmpDinein, tmpTakeout, tmpDelivery, tmpTable,
                                  tmpBar, tmpForhere, tmptogo, tmpDrivethru, lookupID, holdCancelled,
                                  My.Settings.terminal, 0, 0)
        End If

        ' Refreshes the pending drive-thru list, which the 'X' status updates above have changed.
        PopulateDriveThru()

    End Sub

    ''' <summary>
    ''' Reopens the selected drive-thru order in the order panel for editing. It sets the form state
    ''' that later cart and checkout code reads: editOrder, method 'U', orderID, ticketID,
    ''' customerID, addressID and uniqueID.
    ''' </summary>
    Private Sub btnEditDriveThru_Click(sender As System.Object, e As System.EventArgs) Handles btnEditDriveThru.Click


        editOrder = True
        btnCheckout.Visible = True
        btnSaveOrder.Visible = True

        method = "U"

        orderID = dgvDriveThruPending.SelectedRows(0).Cells(0).Value
        Cart.UpdateTickets(orderID)

        ' Takes the lowest-numbered unpaid ticket of the order when one exists.
        SQL = "SELECT TOP 1 ticket " & _
                    "FROM orders_tickets " & _
                    "WHERE paid = 'N' " & _
                    "AND order_id = " & orderID & " " & _
                    "ORDER BY ticket "
        If Query.NumRows(SQL) > 0 Then
            ticketID = Query.SelectInteger(SQL, 0)
        Else
            ' With no unpaid ticket, this counts up from 1 past every paid ticket. Example:
            ' tickets 1 and 2 paid and no row for 3 gives ticket 3. maxTicketID serves only as the
            ' exit flag.
            ticketID = 1
            Dim maxTicketID As Integer = 0
            Do Until maxTicketID = 1
                SQL = "SELECT null " & _
                        "FROM orders_tickets " & _
                        "WHERE paid = 'Y' " & _
                        "AND ticket = " & ticketID & " " & _
                        "AND order_id = " & orderID
                If Query.NumRows(SQL) > 0 Then
                    ticketID = ticketID + 1
                Else
                    maxTicketID = 1
                End If
            Loop
        End If

        ' The integer ticket number is converted implicitly to text for both buttons.
        btnTIcket.Text = ticketID
        btnTicketShow.Text = "Ticket #" & ticketID



        pnlOrder.Visible = True
        btnCurrentOrder.Visible = False
        pnlCart.Visible = True
        pnlCartReset()

        ' Resets to the first category before repopulating the category buttons.
        catNum = 1
        PopulateCategory()

        pnlDriveThruPending.Visible = False

        SQL = "SELECT customer_id, address_id FROM orders_pending WHERE id = " & orderID
        customerID = Query.SelectInteger(SQL, 0)
        addressID = Query.SelectInteger(SQL, 1)

        ' A new unique ID is drawn for this terminal before the cart is shown, so items added
        ' during the edit use it.
        uniqueID = Order.GetUniqueID(My.Settings.terminal)
        ShowItems(dgvCart, orderID, False, False)
    End Sub


    ''' <summary>
    ''' Despite its name, this handler serves btnShowCredit.
    ''' </summary>
    Private Sub Button122_Click(sender As System.Object, e As System.EventArgs) Handles btnShowCredit.Click
        PopulateUntipped()
    End Sub

    Private Sub Button121_Click(sender As System.Object, e As System.EventArgs) Handles btnShowGift.Click
        PopulateUntippedGift()
    End Sub

    ''' <summary>
    ''' Shows the selected untipped transaction. With no selected row, SelectedRows(0) throws and
    ''' the empty Catch swallows it. The two buttons were made visible first, so they stay shown
    ''' even then. Column 2 holds the transaction ID and column 1 the base amount.
    ''' </summary>
    Private Sub dgvUntipped_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles _
                dgvUntipped.SelectionChanged
        Try
            btnAddTip.Visible = True
            btnReprint.Visible = True

            lblTransID.Text = "Trans ID: " & CType(sender, DataGridView).SelectedRows(0).Cells(2).Value
            ' The {0:c} format uses the current culture's currency symbol and decimals.
            lblBase.Text = "Base Amount: " & String.Format("{0:c}", CType(sender, DataGridView).SelectedRows(0).Cells(1).Value)
            transID = CType(sender, DataGridView).SelectedRows(0).Cells(2).Value
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Opens the employee statistics window only after frmPassword returns OK for the
    ''' employee_control check. Each form is disposed in its own Finally block.
    ''' </summary>
    Private Sub Button121_Click_1(sender As System.Object, e As System.EventArgs) Handles btnEmployeeCP.Click
        Dim frmPassword = New frmPassword("Employee Control Panel", 0, "Main", "employee_control", True, "")
        frmPassword.formMain = Me
        frmPassword.formLogin = formLogin
        Try
            If frmPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        Finally
            frmPassword.Dispose()
        End Try
        Dim frmEmployeeStats = New frmEmployeeStats
        frmEmployeeStats.formMain = Me
        Try
            frmEmployeeStats.ShowDialog()
        Finally
            frmEmployeeStats.Dispose()
        End Try
    End Sub

    Private Sub Button221_Click(sender As System.Object, e As System.EventArgs) Handles Button221.Click
        pnlCreditRefund.Visible = False
    End Sub


    ''' <summary>
    ''' Renames the selected bar tab. The current name is loaded into txtBarTabName, and frmTabName
    ''' edits that same textbox through its txtBox reference. A cancelled dialog exits without
    ''' saving, but the textbox keeps the loaded or edited text.
    ''' </summary>
    Private Sub Button122_Click_1(sender As System.Object, e As System.EventArgs) Handles btnRename.Click
        tabID = dgvTabs.SelectedRows(0).Cells(0).Value

        SQL = "SELECT customer_fname FROM orders_tabs WHERE tab_id = " & tabID
        txtBarTabName.Text = Query.SelectString(SQL, 0)

        Dim frmTabName = New frmTabName
        frmTabName.txtBox = txtBarTabName
        Try
            If frmTabName.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        Finally
            frmTabName.Dispose()
        End Try

        ' Single quotes are doubled so a name containing an apostrophe stays inside the SQL string
        ' literal.
        SQL = "UPDATE orders_tabs SET customer_fname = '" & txtBarTabName.Text.Replace("'", "''") & "' WHERE tab_id = " & tabID
        Query.NonQuery(SQL)

        PopulateTabs()


    End Sub

    ''' <summary>
    ''' Shared handler for the five page buttons: it records the chosen page, recolours the buttons
    ''' and reloads the items for the current menu.
    ''' </summary>
    Private Sub btnPage1_Click(sender As System.Object, e As System.EventArgs) Handles btnPage1.Click, btnPage2.Click, _
        btnPage3.Click, btnPage4.Click, btnPage5.Click

        ' Read before the tags are rewrapped below, so page takes the sender's tag as it stood at
        ' click time.
        page = CType(sender, Button).Tag
        ' Each button's current tag becomes the tagValue of a new orange ButtonTag, including the
        ' sender's.
        btnPage1.Tag = New ButtonTag("btnColorOrange", btnPage1.Tag, "", "")
        btnPage2.Tag = New ButtonTag("btnColorOrange", btnPage2.Tag, "", "")
        btnPage3.Tag = New ButtonTag("btnColorOrange", btnPage3.Tag, "", "")
        btnPage4.Tag = New ButtonTag("btnColorOrange", btnPage4.Tag, "", "")
        btnPage5.Tag = New ButtonTag("btnColorOrange", btnPage5.Tag, "", "")
        ' The sender was rewrapped orange just above, so its tag is now a ButtonTag whose tagValue
        ' is the old tag. Rewrapping in sapphire keeps that value and marks it as the selected
        ' page.
        CType(sender, Button).Tag = New ButtonTag("btnColorSapphire", CType(CType(sender, Button).Tag, ButtonTag).tagValue, "", "")
        PopulateItems(mMenuID)
        ' The theme is applied after the tags change so the new colour keys take effect on the
        ' page buttons.
        frmLogin.applyTheme(pnlSubItemPages.Controls)
    End Sub


    ''' <summary>
    ''' Scrolls the tabs grid up by 20 rows and clamps at the top. Example: index 35 goes to 15, and
    ''' index 12 goes to 0. An index of -1, as with an empty grid, leaves it unchanged.
    ''' </summary>
    Private Sub Button154_Click_1(sender As System.Object, e As System.EventArgs) Handles Button154.Click
        Dim i As Integer
        i = dgvTabs.FirstDisplayedScrollingRowIndex

        If i > 20 Then
            dgvTabs.FirstDisplayedScrollingRowIndex = i - 20
        ElseIf i >= 0 Then
            dgvTabs.FirstDisplayedScrollingRowIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Scrolls down by 20 rows. DataGridView throws ArgumentOutOfRangeException when the index
    ''' reaches the row count, and the empty Catch swallows it. Near the end, the click therefore
    ''' does nothing rather than jumping to the last row.
    ''' </summary>
    Private Sub Button155_Click_1(sender As System.Object, e As System.EventArgs) Handles Button155.Click
        Dim i As Integer
        Try
            i = dgvTabs.FirstDisplayedScrollingRowIndex
            If i >= 0 Then
                dgvTabs.FirstDisplayedScrollingRowIndex = i + 20
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Only sets the flag; no list is reloaded here.
    ''' </summary>
    Private Sub btnAllTabs_Click(sender As System.Object, e As System.EventArgs) Handles btnAllTabs.Click
        tabsShowAll = True
    End Sub

    ''' <summary>
    ''' When no user is signed in (userID 0), this shows the login form, stops the sign-off timer
    ''' and closes the main form. In dual drive-thru mode it closes both main forms through
    ''' formLogin's references rather than only this instance.
    ''' </summary>
    Private Sub tmrNoUser_Tick(sender As System.Object, e As System.EventArgs) Handles tmrNoUser.Tick
        If userID = 0 Then
            formLogin.Show()
            tmrSignOff.Enabled = False

            If My.Settings.dual_drive_thru Then
                formLogin.mainForm.Hide()
                formLogin.mainForm.Close()
                formLogin.mainForm.Dispose()
                formLogin.mainForm2.Hide()
                formLogin.mainForm2.Close()
                formLogin.mainForm2.Dispose()
            Else
                Me.Hide()
                Me.Close()
                Me.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The report is allowed only while the pull count is below the limit. Example: allowed 3 with
    ''' 2 pulls proceeds, while 3 pulls shows the refusal.
    ''' </summary>
    Private Sub Button156_Click_1(sender As System.Object, e As System.EventArgs) Handles btnQuickReport.Click
        If Query.GetSettingNum("quick_report_allowed", "settings_pos") > Query.GetSettingNum("quick_report_times", "settings_pos") Then
            Dim frmQuickReport = New frmQuickReport
            Dim report As String
            frmQuickReport.formMain = Me
            Try
                If frmQuickReport.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' startDate and endDate are form fields that this handler does not set.
                    report = Order.CreateQuickReport(startDate, endDate)
                    Printers.Print(My.Settings.station_printer, report, My.Settings.terminal, "", "N", 0)

                    ' The count is raised only after an OK and a print, so a cancelled dialog uses
                    ' no pull. The UPDATE has no WHERE clause, so it applies to every settings_pos
                    ' row.
                    SQL = "UPDATE settings_pos SET quick_report_times = " & Query.GetSettingNum("quick_report_times", "settings_pos") + 1
                    Query.NonQuery(SQL)
                End If
            Finally
                frmQuickReport.Dispose()
            End Try
        Else
            Dim frmDialog = New frmDialog("This report has already been pulled the maximum number of times.")
            Try
                frmDialog.ShowDialog()
            Finally
                frmDialog.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Closes the current order for exact cash. CheckRequired returns a message when something
    ''' blocks checkout, and any non-empty message stops here.
    ''' </summary>
    Private Sub btnBarFastCash_Click(sender As System.Object, e As System.EventArgs) Handles btnFastCash.Click
        Dim verifyDiscount As String = CheckRequired(False)
        If verifyDiscount <> "" Then
            Dim frmDialog = New frmDialog(verifyDiscount)
            frmDialog.ShowDialog()
            frmDialog.Dispose()
            Exit Sub
        End If

        'confirmation
        Dim frmConfirm = New frmConfirm("Close out order for exact cash?", True, "", "")
        Try
            If frmConfirm.ShowDialog <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Finally
            frmConfirm.Dispose()
        End Try

        Dim frmCheckout = New frmCheckout
        frmCheckout.chars = chars
        frmCheckout.chars1 = 32
        frmCheckout.chars2 = 32
        frmCheckout.chars3 = 32
        frmCheckout.chars4 = 32
        frmCheckout.chars5 = 32
        frmCheckout.chars6 = 32
        frmCheckout._CustID = customerID
        frmCheckout._OrderID = orderID
        frmCheckout._Terminal = My.Settings.terminal
        frmCheckout.formMain = Me
        ' Show, not ShowDialog, so this code continues while the checkout window stays open. It
        ' must be visible before PerformClick, because Button.PerformClick raises Click only when
        ' the button can be selected.
        frmCheckout.Show()
        ' The cart is loaded before the total is computed, because GetGrandTotal reads cartItems
        ' and cartOptions.
        Cart.LoadCart(cartItems, cartOptions, orderID)
        frmCheckout.txtInput.Text = Cart.GetGrandTotal(orderID, cartItems, cartOptions, 1)
        frmCheckout.btnCash.PerformClick()
        pnlSubItemPages.Visible = False
    End Sub

    ''' <summary>
    ''' Same flow as fast cash but with no confirmation prompt; it ends by clicking the checkout
    ''' form's credit button instead of cash.
    ''' </summary>
    Private Sub btnBarFastCredit_Click(sender As System.Object, e As System.EventArgs) Handles btnFastCredit.Click
        Dim verifyDiscount As String = CheckRequired(False)
        If verifyDiscount <> "" Then
            'Information form
            Dim frmDialog = New frmDialog(verifyDiscount)
            frmDialog.ShowDialog()
            frmDialog.Dispose()
            Exit Sub
        End If

        Dim frmCheckout = New frmCheckout
        frmCheckout.chars = chars
        frmCheckout.chars1 = 32
        frmCheckout.chars2 = 32
        frmCheckout.chars3 = 32
        frmCheckout.chars4 = 32
        frmCheckout.chars5 = 32
        frmCheckout.chars6 = 32
        frmCheckout._CustID = customerID
        frmCheckout._OrderID = orderID
        frmCheckout._Terminal = My.Settings.terminal
        frmCheckout.formMain = Me
        frmCheckout.Show()
        Cart.LoadCart(cartItems, cartOptions, orderID)
        frmCheckout.txtInput.Text = Cart.GetGrandTotal(orderID, cartItems, cartOptions, 1)
        frmCheckout.btnCredit.PerformClick()
        pnlSubItemPages.Visible = False
    End Sub


    ''' <summary>
    ''' The caller ID window is an instance that formLogin holds and is only shown here, not
    ''' created.
    ''' </summary>
    Private Sub btnCallerID_Click(sender As System.Object, e As System.EventArgs) Handles btnCallerID.Click
        formLogin.formCallerID.Show()
    End Sub


    ''' <summary>
    ''' Prints a temporary receipt for the selected takeout order to this station's printer. It sets
    ''' the form-level method, orderID, customerID and addressID as a side effect, and later
    ''' handlers that read those fields see these values.
    ''' </summary>
    Private Sub btnPrintTakeout_Click(sender As System.Object, e As System.EventArgs) Handles btnPrintTakeout.Click
        Dim receiptString As String
        Dim lookupID As String

        method = "T"

        orderID = dgvTakeout.SelectedRows(0).Cells(0).Value
        SQL = "SELECT customer_id, address_id FROM orders_pending WHERE id = " & orderID
        customerID = Query.SelectInteger(SQL, 0)
        addressID = Query.SelectInteger(SQL, 1)
        ' Only the lookup ID for ticket 1 is used.
        SQL = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & orderID & "' AND ticket_id = '1'"
        lookupID = Query.SelectString(SQL, 0)
        receiptString = Order.CreateTempReceipt(orderID, My.Settings.terminal, method, customerID, addressID)
        Printers.Print(My.Settings.station_printer, receiptString, My.Settings.terminal, lookupID, "Y", 0)

    End Sub

    ''' <summary>
    ''' Reprints a delivery receipt in the same way as takeout. The row index comes from
    ''' btnCancelDelivery.Tag, which other code sets, and the order ID is in column 1, not column 0.
    ''' </summary>
    Private Sub btnReprintDelivery_Click(sender As System.Object, e As System.EventArgs) Handles btnReprintDelivery.Click
        Dim receiptString As String
        Dim lookupID As String
        method = "V"
        orderID = dgvDelivery.Rows(btnCancelDelivery.Tag).Cells(1).Value
        SQL = "SELECT customer_id, address_id FROM orders_pending WHERE id = " & orderID
        customerID = Query.SelectInteger(SQL, 0)
        addressID = Query.SelectInteger(SQL, 1)
        SQL = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & orderID & "' AND ticket_id = '1'"
        lookupID = Query.SelectString(SQL, 0)

        receiptString = Order.CreateTempReceipt(orderID, My.Settings.terminal, method, customerID, addressID)
        Printers.Print(My.Settings.station_printer, receiptString, My.Settings.terminal, lookupID, "Y", 0)
    End Sub

    Private Sub Button6_Click_1(sender As System.Object, e As System.EventArgs) Handles btnKitchenCancel.Click
        pnlKitchen.Visible = False
    End Sub
End Class
