' Part of the main form's order screen: it starts new dine-in ("F") and takeout ("G") orders,
' sells giftcards into the cart, opens customer details or repeats a past order into the current
' one, and sends an order to the kitchen. The handlers share form-level fields: orderID, uniqueID,
' ticketID, customerID and method. The order-start handlers set these fields, and the cart,
' customer and send handlers then read or replace them. Each time a line is written to
' pending_order, uniqueID is replaced afterwards so the next line gets its own key. Parameterized
' writes go through ExecuteWithParameters, which logs failures instead of raising them.
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' giftcardID is cleared first, so the check below passes only when a value was set while the
    ''' activation dialog had this form through formMain. Any result other than OK leaves the cart
    ''' untouched.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles btnGiftcardSell.Click

        giftcardID = Nothing
        Using frm As New frmGiftcard_Activate
            frm.formMain = Me
            If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using

        ' Nothing marks "no card chosen" here. The dialog can return OK without setting a card,
        ' and then nothing is added.
        If giftcardID <> Nothing Then
            ' One query feeds both reads: column 0 is the card's face value and column 1 is what
            ' the customer pays. For example, a group with value 50 and price 45 adds a 45 line
            ' labelled "Giftcard: " plus 50 in the current culture's currency format.
            SQL = "SELECT card_value, card_price " &
                  "FROM giftcards_groups WHERE group_id " &
                  "IN (SELECT group_id FROM giftcards WHERE giftcard_id = " & giftcardID & ")"

            Dim value As Decimal = Query.SelectDecimal(SQL, 0)
            Dim price As Decimal = Query.SelectDecimal(SQL, 1)

            ' A fresh key is taken before adding, so the giftcard record, the cart line and the
            ' UPDATE below all refer to the same pending_order row.
            uniqueID = Order.GetUniqueID(My.Settings.terminal)

            Cart.GiftcardAdd(giftcardID, value, userID, managerID, uniqueID)
            Cart.AddCustomItem(orderID, price, uniqueID, My.Settings.terminal, "Giftcard: " & Format(value, "c"), 0, 0, 0, 0, ticketID, -1)

            ' The UPDATE tags the custom line just inserted with the card, found by the uniqueID
            ' used for both calls above.
            SQL = "UPDATE pending_order SET giftcard_id = " & giftcardID & " WHERE unique_id = " & uniqueID
            Query.NonQuery(SQL)
            ShowItems(dgvCart, orderID, False, False)
            ' The key is renewed after the line is stored, so the next item added does not reuse
            ' the giftcard's uniqueID.
            uniqueID = Order.GetUniqueID(My.Settings.terminal)
        End If
    End Sub

    ''' <summary>
    ''' customerID 0 and 1 both count as "no customer picked"; the order-start handlers set 1. In
    ''' that case the blank customer entry panel opens directly. Otherwise frmCustDialog picks the
    ''' path: Yes for a new customer, No for order history and repeat, Abort for the ready-time
    ''' dialog.
    ''' </summary>
    Private Sub Panel1_Click(sender As Object, e As EventArgs) Handles Panel1.Click, lblCustPhone.Click, lblCustomer.Click, lblAddress1.Click, lblAddress2.Click
        If customerID = 0 Or customerID = 1 Then
            CleanCustomer()
            pnlCustomer.Visible = True
            pnlCustomer.BringToFront()
        Else
            Using frm As New frmCustDialog
                If frm.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                    CleanCustomer()
                    pnlCustomer.Visible = True
                    pnlCustomer.BringToFront()
                ElseIf frm.DialogResult = Windows.Forms.DialogResult.No Then
                    Using histfrm As New frmCustHistory(customerID)
                        histfrm.formMain = Me
                        If histfrm.ShowDialog() = Windows.Forms.DialogResult.Retry Then
                            ' repeatOrderID and repeatTicket are read only after the history form
                            ' returns Retry. The history form has this form through formMain to
                            ' supply them.
                            Dim tempOrderID As Integer = repeatOrderID
                            Dim tempTicket As Integer = repeatTicket

                            ' The reader is read by ordinal below, so this column order must stay
                            ' as it is: 0 unique_id, 1 itemID, 2 price, 3 quantity, 4 item_name, 5
                            ' special_id, 6 taxcode, 7-9 printer1-3.
                            SQL = "SELECT unique_id, itemID, price, quantity, item_name, special_id, taxcode, printer1, printer2, printer3 " &
                                  "FROM pending_order WHERE id = '" & tempOrderID & "' AND ticket = '" & tempTicket & "'"

                            Try
                                myConn = New SqlConnection(myConnString)
                                myConn.Open()
                                myCommand = New SqlCommand(SQL, myConn)
                                myReader = myCommand.ExecuteReader()

                                ' Each source line is copied into the current orderID under a new
                                ' uniqueID and always on ticket '1', whatever ticket it came from.
                                ' Its options are then copied from the old unique_id (column 0) to
                                ' the new key.
                                While myReader.Read()
                                    'Add to pending_order table
                                    uniqueID = Order.GetUniqueID(My.Settings.terminal)

                                    SQL = "INSERT INTO pending_order " &
                                          "(unique_id, id, terminal, timestamp, itemID, price, quantity, item_name, ticket, special_id, taxcode, printer1, printer2, datetime_inserted, printer3) " &
                                          "VALUES (@unique_id, @id, @terminal, @timestamp, @itemID, @price, @quantity, @item_name, '1', @special_id, @taxcode, @printer1, @printer2, CURRENT_TIMESTAMP, @printer3)"
                                    ExecuteWithParameters(SQL,
                                        New SqlParameter("@unique_id", CObj(uniqueID)),
                                        New SqlParameter("@id", CObj(orderID)),
                                        New SqlParameter("@terminal", CObj(My.Settings.terminal)),
                                        New SqlParameter("@timestamp", CObj(Time.returnTimeStamp(Now))),
                                        New SqlParameter("@itemID", myReader.GetValue(1)),
                                        New SqlParameter("@price", CObj(myReader.GetDecimal(2))),
                                        New SqlParameter("@quantity", CObj(myReader.GetDecimal(3))),
                                        New SqlParameter("@item_name", CObj(myReader.GetString(4))),
                                        New SqlParameter("@special_id", myReader.GetValue(5)),
                                        New SqlParameter("@taxcode", myReader.GetValue(6)),
                                        New SqlParameter("@printer1", myReader.GetValue(7)),
                                        New SqlParameter("@printer2", myReader.GetValue(8)),
                                        New SqlParameter("@printer3", myReader.GetValue(9)))

                                    'Add to pending_options table
                                    Dim mySQL As String = "SELECT optionID, price, option_name, modifier, qty_mod " &
                                                            "FROM pending_options WHERE unique_id = @unique_id"

                                    ' A separate connection is opened for the options because
                                    ' myReader is still open on myConn, and a SqlConnection
                                    ' without multiple active result sets cannot run a second
                                    ' reader at the same time.
                                    Dim myConnect As New SqlConnection(myConnString)
                                    Try
                                        myConnect.Open()
                                        Dim optionsCommand As New SqlCommand(mySQL, myConnect)
                                        optionsCommand.Parameters.AddWithValue("@unique_id", myReader.GetValue(0))
                                        Dim myOptionsReader As SqlDataReader = optionsCommand.ExecuteReader()

                                        While myOptionsReader.Read()
                                            SQL = "INSERT INTO pending_options " &
                                                  "(unique_id, id, terminal, timestamp, optionID, price, option_name, modifier, qty_mod, datetime_inserted) " &
                                                  "VALUES (@unique_id, @id, @terminal, @timestamp, @optionID, @price, @option_name, @modifier, @qty_mod, CURRENT_TIMESTAMP)"
                                            ExecuteWithParameters(SQL,
                                                New SqlParameter("@unique_id", CObj(uniqueID)),
                                                New SqlParameter("@id", CObj(orderID)),
                                                New SqlParameter("@terminal", CObj(My.Settings.terminal)),
                                                New SqlParameter("@timestamp", CObj(Time.returnTimeStamp(Now))),
                                                New SqlParameter("@optionID", myOptionsReader.GetValue(0)),
                                                New SqlParameter("@price", CObj(myOptionsReader.GetDecimal(1))),
                                                New SqlParameter("@option_name", CObj(myOptionsReader.GetString(2))),
                                                New SqlParameter("@modifier", CObj(myOptionsReader.GetString(3))),
                                                New SqlParameter("@qty_mod", myOptionsReader.GetValue(4)))
                                        End While

                                        myOptionsReader.Close()
                                        optionsCommand.Dispose()
                                        myConnect.Close()
                                        myConnect.Dispose()
                                    Catch ex As Exception
                                        myConnect.Dispose()
                                        ErrorLog.AppEventLog(ex, "")
                                        Using dlg As New frmDialog("The options for " & myReader.GetValue(4).ToString() & " could not be copied to this order.")
                                            dlg.ShowDialog()
                                        End Using
                                    End Try
                                End While

                                myReader.Close()
                                myCommand.Dispose()
                                myConn.Close()
                                myConn.Dispose()
                            Catch ex As Exception
                                myConn.Dispose()
                                ErrorLog.AppEventLog(ex, "")
                            End Try

                            ' The key is renewed after copying, so the next item added does not
                            ' collide with the last copied line's uniqueID.
                            uniqueID = Order.GetUniqueID(My.Settings.terminal)
                            ShowItems(dgvCart, orderID, False, False)
                        End If
                    End Using
                ElseIf frm.DialogResult = Windows.Forms.DialogResult.Abort Then
                    ' Abort opens the ready-time dialog. Cancelling it clears readyDate and skips
                    ' the order-info refresh; any other result refreshes the order info through
                    ' ShowOrderInfo.
                    Using frm2 As New frmTime
                        frm2.formMain = Me
                        If frm2.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                            readyDate = ""
                            Exit Sub
                        End If
                    End Using

                    ShowOrderInfo()
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Each call opens its own connection and attaches the given parameters to a new command, and
    ''' the Using blocks dispose both. Exceptions are logged and not rethrown, so the caller carries
    ''' on whether or not the statement ran, and it gets no row count.
    ''' </summary>
    Private Sub ExecuteWithParameters(commandText As String, ParamArray parameters() As SqlParameter)
        Try
            Using conn As New SqlConnection(myConnString)
                conn.Open()
                Using cmd As New SqlCommand(commandText, conn)
                    cmd.Parameters.AddRange(parameters)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, "")
        End Try
    End Sub

    Private Sub Button15_Click_1(sender As Object, e As EventArgs) Handles Button15.Click
        'Customer information dialog hide
        pnlCustomer.Visible = False
    End Sub

    ''' <summary>
    ''' Starts a dine-in order. If this terminal has a till and the user is not its till user
    ''' (GetTillUser returns 0), or if the terminal has no till, the order is allowed only when the
    ''' bank_dinein setting is "Y". Otherwise a message is shown and nothing changes.
    ''' </summary>
    Private Sub btnForHere_Click(sender As Object, e As EventArgs) Handles btnForHere.Click
        editOrder = False

        If My.Settings.has_till = True Then
            If Till.GetTillUser(userID, My.Settings.terminal) = 0 Then
                If Query.GetSetting("bank_dinein", "settings_pos", False, "") <> "Y" Then
                    Using frm As New frmDialog("You are not assigned to this till and personal banks are not allowed on this order type.")
                        frm.ShowDialog()
                    End Using

                    Exit Sub
                End If
            End If
        Else
            If Query.GetSetting("bank_dinein", "settings_pos", False, "") <> "Y" Then
                Using frm As New frmDialog("Till not configured on this terminal and personal banks are not allowed on this order type.")
                    frm.ShowDialog()
                End Using

                Exit Sub
            End If
        End If


        ' Only the order and cart panels are shown, and the cart is reset before new IDs are
        ' taken, so no lines from a previous order stay on screen.
        pnlTakeoutPending.Visible = False
        pnlDelivery.Visible = False
        pnlOrder.Visible = True
        btnCurrentOrder.Visible = False
        pnlCart.Visible = True
        pnlCartReset()
        ' A new order id and a first line key are created for this terminal. customerID is set to
        ' 1 so that later handlers treat the order as having no customer. StartNewOrder runs after
        ' these fields and method are set.
        Dim o As New MELRATRA.Orders(myConnString)
        orderID = o.CreateOrderID(My.Settings.terminal)
        uniqueID = o.GetUniqueID(My.Settings.terminal)
        customerID = 1
        method = "F"
        addressID = Nothing
        catNum = 1
        StartNewOrder()
        pnlOrderType.Visible = False


        ' New orders always begin on ticket 1, and both ticket buttons show that number.
        ticketID = 1


        btnTIcket.Text = ticketID
        btnTicketShow.Text = "Ticket #" & ticketID
        ShowItems(dgvCart, orderID, False, False)
        btnCheckout.Visible = True
        btnSaveOrder.Visible = False
        pnlOptions.Visible = False
    End Sub

    ''' <summary>
    ''' Same flow as btnForHere_Click, but it checks the bank_takeout setting and sets method "G".
    ''' </summary>
    Private Sub btnToGo_Click(sender As Object, e As EventArgs) Handles btnToGo.Click
        editOrder = False

        If My.Settings.has_till = True Then
            If Till.GetTillUser(userID, My.Settings.terminal) = 0 Then
                If Query.GetSetting("bank_takeout", "settings_pos", False, "") <> "Y" Then
                    Using frm As New frmDialog("You are not assigned to this till and personal banks are not allowed on this order type.")
                        frm.ShowDialog()
                    End Using

                    Exit Sub
                End If
            End If
        Else
            If Query.GetSetting("bank_takeout", "settings_pos", False, "") <> "Y" Then
                Using frm As New frmDialog("Till not configured on this terminal and personal banks are not allowed on this order type.")
                    frm.ShowDialog()
                End Using
                Exit Sub
            End If
        End If

        ' The screen and state are reset as for a dine-in order; the only difference is the method
        ' code.
        pnlTakeoutPending.Visible = False
        pnlDelivery.Visible = False
        pnlOrder.Visible = True
        btnCurrentOrder.Visible = False
        pnlCart.Visible = True
        pnlCartReset()
        Dim o As New MELRATRA.Orders(myConnString)
        orderID = o.CreateOrderID(My.Settings.terminal)
        uniqueID = o.GetUniqueID(My.Settings.terminal)
        customerID = 1
        method = "G"
        addressID = Nothing
        catNum = 1
        StartNewOrder()
        pnlOrderType.Visible = False

        ticketID = 1

        btnTIcket.Text = ticketID
        btnTicketShow.Text = "Ticket #" & ticketID
        ShowItems(dgvCart, orderID, False, False)
        btnCheckout.Visible = True
        btnSaveOrder.Visible = False
        pnlOptions.Visible = False
    End Sub

    ''' <summary>
    ''' Shows all menu items only after the password dialog for the showall_items permission returns
    ''' OK. The function panel is hidden before the dialog either way.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles btnShowAllItems.Click
        pnlOrderFuncs.Visible = False

        Using frm As New frmPassword("Show All Menu Items?", 0, "Main", "showall_items", True, "")
            frm.formMain = Me
            frm.formLogin = formLogin
            If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using


        ' With the flag set, the categories are rebuilt and the menu is reloaded for the last
        ' category shown.
        showAllItems = True
        PopulateCategory()
        pnlSubItemPages.Visible = False
        PopulateMenu(lastCatID)
    End Sub

    ''' <summary>
    ''' Both branches hide the function panel; only the showInfo flag differs.
    ''' </summary>
    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles btnInfo.Click
        If showInfo = False Then
            showInfo = True
            pnlOrderFuncs.Visible = False
        Else
            showInfo = False
            pnlOrderFuncs.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The cart is loaded into cartItems and cartOptions first, because all three total calls
    ''' compute from those collections for the current orderID.
    ''' </summary>
    Private Sub Button25_Click(sender As Object, e As EventArgs)
        pnlTotal.Visible = True

        Cart.LoadCart(cartItems, cartOptions, orderID)

        lblSubtotal.Text = String.Format("{0:c}", (Cart.GetSubTotal(orderID, cartItems, cartOptions)))
        lblTaxTotal.Text = String.Format("{0:c}", (Cart.GetTaxTotal(orderID, cartItems, cartOptions)))
        lblTotal.Text = String.Format("{0:c}", (Cart.GetGrandTotal(orderID, cartItems, cartOptions)))

    End Sub

    ''' <summary>
    ''' The open tabs list is rebuilt only when combining is confirmed with OK.
    ''' </summary>
    Private Sub Button26_Click_1(sender As Object, e As EventArgs) Handles btnCombine.Click
        Using frm As New frmCombineTabs
            frm.formMain = Me
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                PopulateTabs()
            End If
        End Using

    End Sub

    ''' <summary>
    ''' The quick-service pair works as a toggle. Tags mark the chosen button green and the other
    ''' red, and applyButtonTheme repaints both. When qs_to_checkout is "Y", the checkout button is
    ''' clicked in code right after the method changes.
    ''' </summary>
    Private Sub btnQSForHere_Click(sender As Object, e As EventArgs) Handles btnQSForHere.Click
        btnQSForHere.Tag = "btnColorGreen"
        btnQSToGo.Tag = "btnColorRed"

        method = "F"
        frmLogin.applyButtonTheme(btnQSForHere)
        frmLogin.applyButtonTheme(btnQSToGo)
        ShowOrderInfo()

        If Query.GetSetting("qs_to_checkout", "settings_pos", False, "") = "Y" Then
            btnCheckout.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Mirror of btnQSForHere_Click for takeout. The order of setting method and repainting does
    ''' not affect the result.
    ''' </summary>
    Private Sub btnQSToGo_Click(sender As Object, e As EventArgs) Handles btnQSToGo.Click
        btnQSForHere.Tag = "btnColorRed"
        btnQSToGo.Tag = "btnColorGreen"

        frmLogin.applyButtonTheme(btnQSForHere)
        frmLogin.applyButtonTheme(btnQSToGo)

        method = "G"
        ShowOrderInfo()

        If Query.GetSetting("qs_to_checkout", "settings_pos", False, "") = "Y" Then
            btnCheckout.PerformClick()
        End If


    End Sub

#Region "Send to Kitchen"
    ''' <summary>
    ''' If no method is set yet, the user must choose one. Yes means "F", No means "G", and any
    ''' other result cancels the send.
    ''' </summary>
    Private Sub btnSendForHere_Click(sender As Object, e As EventArgs) Handles btnSendForHere.Click
        If method = "" Then
            Using frm As New frmConfirm("For Here or To Go?", False, "For Here", "To Go")
                If frm.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                    method = "F"
                ElseIf frm.DialogResult = Windows.Forms.DialogResult.No Then
                    method = "G"
                Else
                    Exit Sub
                End If
            End Using
        End If

        ' VB's And does not short-circuit, so the setting is read even for "G". For dine-in with
        ' numbering on there are three cases: no pending row yet (create it, then prompt), a row
        ' with an empty order_num (prompt), or a row that already has a number (keep it).
        ' Cancelling the prompt stops the send; in the first case the pending row just created
        ' stays.
        If method = "F" And Query.GetSetting("for_here_number", "settings_pos", False, "") = "Y" Then
            txtOrderNum.Text = ""

            SQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
            If Query.NumRows(SQL) = 0 Then
                Order.CreatePending(orderID, method, "N", My.Settings.terminal, customerID, addressID)
                Using frm As New frmOrderNumSeq
                    frm.textBox = txtOrderNum
                    If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End Using

                SQL = "UPDATE orders_pending SET order_num = @order_num WHERE id = " & orderID
                ExecuteWithParameters(SQL, New SqlParameter("@order_num", System.Data.SqlDbType.VarChar) With {.Value = txtOrderNum.Text})
            ElseIf Query.SelectString(SQL, 0) = "" Then
                Using frm As New frmOrderNumSeq
                    frm.textBox = txtOrderNum
                    If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End Using

                SQL = "UPDATE orders_pending SET order_num = @order_num WHERE id = " & orderID
                ExecuteWithParameters(SQL, New SqlParameter("@order_num", System.Data.SqlDbType.VarChar) With {.Value = txtOrderNum.Text})
            End If
        End If

        ' And binds tighter than Or, so this reads as (to-go, no customer, togo_name "Y") or
        ' (for-here, no customer, for_here_name "Y"). For example, method "G", customerID 1 and
        ' togo_name "Y" prompt for a name.
        If (method = "G" And (customerID = 1 Or customerID = 0)) And Query.GetSetting("togo_name", "settings_pos", False, "") = "Y" Or (method = "F" And (customerID = 1 Or customerID = 0)) And Query.GetSetting("for_here_name", "settings_pos", False, "") = "Y" Then
            SQL = "SELECT null FROM orders_pending WHERE id = " & orderID
            ' The pending row is created if missing, so the customer_id UPDATE below has a row to
            ' change.
            If Query.NumRows(SQL) = 0 Then
                Order.CreatePending(orderID, method, "N", My.Settings.terminal, customerID, addressID)
            End If

            ' Cancelling the name prompt stops the send. The name typed is left in txtAddFName for
            ' the insert.
            Using frm As New frmInput("Enter Customer Name")
                frm.textBox = txtAddFName
                If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End Using

            ' The INSERT and the SELECT run in one batch, so SCOPE_IDENTITY returns the id from
            ' this insert. The name is encrypted on the server by ENCRYPTBYPASSPHRASE, and the row
            ' is flagged discard 'Y'.
            SQL = "INSERT INTO customers (fname, discard) VALUES (ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@fname),'Y'); SELECT CAST(SCOPE_IDENTITY() AS int)"
            customerID = SelectIntegerWithParameters(SQL, New SqlParameter("@fname", System.Data.SqlDbType.VarChar) With {.Value = txtAddFName.Text})

            ' customerID is taken as the customer_id of the row just inserted and linked to the
            ' pending order. Because it is no longer 0 or 1, later sends skip the name prompt.
            SQL = "UPDATE orders_pending SET customer_id = " & customerID & " WHERE id = " & orderID
            Query.NonQuery(SQL)
        ElseIf (method = "G" And (customerID = 1 Or customerID = 0)) And Query.GetSetting("togo_full", "settings_pos", False, "") = "Y" Then
            Using frm As New frmDialog("You must enter a customer name to continue.")
                frm.ShowDialog()
            End Using

            CleanCustomer()
            pnlCustomer.Visible = True
            pnlCustomer.BringToFront()
            Exit Sub
        End If

        'Send to kitchen
        SendKitchen(orderID, "")
    End Sub
#End Region
End Class
