' Prepares the checkout screen when it opens. It adds a round-off item to the current order and
' ticket, then reloads formMain's shared cart collections, so every total read later includes that
' item. It then applies customer VIP handling, reads the gratuity and table details, and makes
' sure the signed-in user has a till or an open personal bank. Finally it hides tender buttons
' according to settings, builds the cart grid, and computes the remaining balance that drives the
' balance label and the split-amount buttons.
Imports MELRATRA

Partial Public Class frmCheckout
    Inherits System.Windows.Forms.Form

    Dim vipCardID As Object

    Private Sub frmCheckout_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Keeps formMain's sign-off timer from firing while this checkout form is open.
        formMain.tmrSignOff.Enabled = False

        ' A ticket number of 0 becomes 1 before any cart or database work, so every later query
        ' filters on ticket 1.
        If ticketID = 0 Then
            ticketID = 1
        End If
        ' The round-off item is added before LoadCart so that the reloaded cart, and
        ' Cart.grandTotal, already include it.
        Cart.AddRoundOffItem(orderID, formMain.cartItems, formMain.cartOptions, ticketID, Order.GetUniqueID(My.Settings.terminal), My.Settings.terminal)
        Cart.LoadCart(formMain.cartItems, formMain.cartOptions, orderID)

        loadButtons()

        ' Customer IDs 0 through 3 get no VIP handling, and vipCardID is left at 0.
        If formMain._CustID <> 0 And formMain._CustID <> 1 And formMain._CustID <> 2 And formMain._CustID <> 3 Then
            ' With hosted VIP on, the customer's vip_customer_id loads a VIPCard into formMain,
            ' reusing the existing card when its _CustID already matches. Otherwise the customer's
            ' vip_card_id is stored and a coupon_id 0 row is recorded for this order and ticket.
            If Query.GetSetting("hosted_vip", "settings_vip", False, "") = "Y" Then
                SQL = "SELECT vip_customer_id FROM customers WHERE customer_id = " & formMain._CustID
                If Query.SelectInteger(SQL, 0) <> 0 Then
                    If IsNothing(formMain.mVIPCard) OrElse formMain.mVIPCard._CustID <> Query.SelectInteger(SQL, 0) Then
                        formMain.mVIPCard = New VIPCard(Query.SelectInteger(SQL, 0))
                    End If
                End If
            Else
                SQL = "SELECT vip_card_id FROM customers WHERE customer_id = " & formMain._CustID
                If Query.SelectInteger(SQL, 0) <> 0 Then
                    vipCardID = Query.SelectInteger(SQL, 0)

                    SQL = "SELECT null from orders_coupons WHERE order_id = " & orderID & " AND ticket_id = " & ticketID & " AND coupon_id = 0"
                    ' The existence check means reopening checkout never adds a second coupon_id 0
                    ' row for the same order and ticket.
                    If Query.NumRows(SQL) = 0 Then
                        ' The date column gets a 14-digit local timestamp string, while
                        ' datetime_inserted comes from the database clock.
                        SQL = "INSERT INTO orders_coupons (coupon_id, order_id, ticket_id, date, customer_id, datetime_inserted) VALUES ('0','" & orderID & "','" & ticketID & "','" & Format(Now, "yyyyMMddHHmmss") & "','" & formMain._CustID & "', CURRENT_TIMESTAMP)"
                        Query.NonQuery(SQL)
                    End If
                End If
            End If
        Else
            vipCardID = 0
        End If


        ' When the ticket's gratuity flag is not exactly Y, gratuity and gratuityAmt keep whatever
        ' values they already had.
        SQL = "SELECT gratuity FROM orders_tickets WHERE order_id = " & orderID & " AND ticket = '" & ticketID & "'"
        If Query.SelectString(SQL, 0) = "Y" Then
            gratuity = True
            gratuityAmt = Cart.GetGratuity(orderID, formMain.cartItems, formMain.cartOptions, ticketID)
        End If

        ' For method L, the server is the first user_id found for the table. The fee group is read
        ' only when the fee_group setting is T.
        If formMain._Method = "L" Then
            SQL = "SELECT TOP 1 user_id FROM tables_users WHERE table_id = '" & tableID & "' "
            serverID = Query.SelectInteger(SQL, 0)
            If mQuery.GetSetting("fee_group", "settings_pos", False, "") = "T" Then
                SQL = "SELECT fee_group FROM tables_info WHERE table_id = " & tableID
                feeGroup = mQuery.SelectInteger(SQL, 0)
            End If
        End If

        fundsTo = formMain._UserID

        If fundsTo = formMain._UserID Then
            ' When the user has no till on this terminal and no open ('O') row in tills_employees,
            ' a password prompt opens a personal bank. Cancelling it closes checkout and stops the
            ' rest of loading.
            Dim tillID As Integer = Till.GetTillUser(formMain._UserID, My.Settings.terminal)
            If tillID = 0 Then
                SQL = "SELECT null FROM tills_employees WHERE employee_id = " & formMain._UserID & " AND status = 'O'"
                If Query.NumRows(SQL) = 0 Then
                    Dim frmOpenBank = New frmPassword("No personal bank found.  Enter password to open personal bank.", 0, "Boo", "bank_open_own", True, "till_bank_open_all")
                    frmOpenBank.formMain = formMain
                    frmOpenBank.formLogin = formMain.formLogin
                    Try
                        If frmOpenBank.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                            Me.Close()
                            Exit Sub
                        End If
                    Finally
                        frmOpenBank.Dispose()
                    End Try
                    ' The starting amount typed into txtStarting replaces any open starting row
                    ' for this user, so each user has at most one.
                    If Query.GetSetting("banks_starting", "settings_pos", False, "") = "Y" Then
                        Dim frmNumPad = New frmNumPad("Enter Bank Starting Amount", True, False)
                        frmNumPad.textBox = txtStarting
                        Try
                            frmNumPad.ShowDialog()
                        Finally
                            frmNumPad.Dispose()
                        End Try

                        SQL = "DELETE FROM tills_employees_starting WHERE employee_id = " & formMain._UserID & " AND status = 'O'"
                        Query.NonQuery(SQL)

                        ' Single quotes are doubled so that the typed amount fits inside the
                        ' quoted SQL literal.
                        SQL = "INSERT INTO tills_employees_starting (employee_id, starting_amount) VALUES (" & formMain._UserID & ",'" & txtStarting.Text.Replace("'", "''") & "')"
                        Query.NonQuery(SQL)
                    End If
                End If
            End If

        End If

        ' Each tender button stays visible only when its accept_* setting is exactly Y.
        If Query.GetSetting("accept_cash", "settings_pos", False, "") <> "Y" Then btnCash.Visible = False
        If Query.GetSetting("accept_check", "settings_pos", False, "") <> "Y" Then btnCheck.Visible = False
        If Query.GetSetting("accept_credit", "settings_pos", False, "") <> "Y" Then btnCredit.Visible = False
        If Query.GetSetting("accept_giftcard", "settings_pos", False, "") <> "Y" Then btnGiftCard.Visible = False
        If Query.GetSetting("accept_ebt", "settings_pos", False, "") <> "Y" Then btnEBT.Visible = False
        If Query.GetSetting("accept_giftcert", "settings_pos", False, "") <> "Y" Then btnGiftCertificate.Visible = False

        ' Users without a till on this terminal face a second filter. Only an explicit N hides a
        ' button, so this block can hide buttons but never show them again. Column 1 is credit and
        ' column 2 is check, unlike the order above.
        If Till.GetTillUser(formMain._UserID, My.Settings.terminal) = 0 Then
            SQL = "SELECT server_accept_cash, server_accept_credit, server_accept_check, server_accept_giftcard, server_accept_ebt, server_accept_giftcert FROM settings_pos"
            If Query.SelectString(SQL, 0) = "N" Then btnCash.Visible = False
            If Query.SelectString(SQL, 1) = "N" Then btnCredit.Visible = False
            If Query.SelectString(SQL, 2) = "N" Then btnCheck.Visible = False
            If Query.SelectString(SQL, 3) = "N" Then btnGiftCard.Visible = False
            If Query.SelectString(SQL, 4) = "N" Then btnEBT.Visible = False
            If Query.SelectString(SQL, 5) = "N" Then btnGiftCertificate.Visible = False
        End If


        ' Columns 0, 1 and 6 are hidden, and columns 1 to 5 cannot be sorted, so rows stay in the
        ' order ShowItems adds them.
        With dgvCart
            .Columns.Add("id", "Unique ID")
            .Columns.Add("image", "")
            .Columns.Add("qty", "#")
            .Columns.Add("name", "Item Name")
            .Columns.Add("price", "Price")
            .Columns.Add("total", "Total")
            .Columns.Add("itemID", "Item ID")
            .Columns(1).Width = 10
            .Columns(2).Width = 10
            .Columns(4).Width = 30
            .Columns(5).Width = 30
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(6).Visible = False
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        End With

        ShowItems(orderID, prefix)

        ' TP and DP take grand_total from orders, and VP takes the cart's grand total. Any other
        ' method adds gratuity, for example a 40.00 cart plus 6.00 gratuity gives 46.00.
        If formMain._Method = "TP" Or formMain._Method = "VP" Or formMain._Method = "DP" Then
            SQL = "SELECT paid FROM orders_tickets WHERE order_id = '" & orderID & "' AND ticket = " & ticketID
            Dim paid As String = Query.SelectString(SQL, 0)
            If formMain._Method <> "VP" Then
                SQL = "SELECT grand_total, subtotal, taxtotal FROM orders WHERE order_id = '" & orderID & "' AND ticket = " & ticketID
                balance = Query.SelectDecimal(SQL, 0)
            Else
                balance = Format(Cart.grandTotal, "c")
            End If
        Else
            balance = Format(Cart.grandTotal + gratuityAmt, "c")
        End If

        ' Tender already paid on this ticket is subtracted, for example 46.00 minus 10.00 paid
        ' leaves 36.00.
        mSQL = "SELECT (cash_paid + credit_paid + check_paid + giftcard_paid + giftcert_paid + ebt_paid) FROM orders_tickets WHERE order_id = " & orderID & " AND ticket = " & ticketID
        balance = balance - mQuery.SelectDecimal(mSQL, 0)

        lblBalance.Text = String.Format("{0:c}", balance)


        ' When enabled, each split button shows a fraction of the remaining balance, for example
        ' 36.00 / 4 = 9.00. Otherwise it shows a fixed amount from the matching _Alt setting. The
        ' hidden text box gets the raw number in the first case and a currency-formatted string in
        ' the second.
        If Query.GetSetting("btnQuarter", "settings_pos", False, "") = "Y" Then
            btnQuarter.Text = "Quarter" & vbCrLf & Format(balance / 4, "c")
            txtQuarter.Text = balance / 4
        Else
            btnQuarter.Text = Format(mQuery.GetSettingNum("btnQuarter_Alt", "settings_pos"), "c")
            txtQuarter.Text = Format(mQuery.GetSettingNum("btnQuarter_Alt", "settings_pos"), "c")
        End If

        If Query.GetSetting("btnThird", "settings_pos", False, "") = "Y" Then
            btnThird.Text = "Third" & vbCrLf & Format(balance / 3, "c")
            txtThird.Text = balance / 3
        Else
            btnThird.Text = Format(mQuery.GetSettingNum("btnThird_Alt", "settings_pos"), "c")
            txtThird.Text = Format(mQuery.GetSettingNum("btnThird_Alt", "settings_pos"), "c")
        End If

        If Query.GetSetting("btnHalf", "settings_pos", False, "") = "Y" Then
            btnHalf.Text = "Half" & vbCrLf & Format(balance / 2, "c")
            txtHalf.Text = balance / 2
        Else
            btnHalf.Text = Format(mQuery.GetSettingNum("btnHalf_Alt", "settings_pos"), "c")
            txtHalf.Text = Format(mQuery.GetSettingNum("btnHalf_Alt", "settings_pos"), "c")
        End If

        ' With a pole display configured, checkout writes to the same VFDDisplay instance that
        ' formMain holds.
        If My.Settings.pole_display Then
            VFDDisplay = formMain.VFDDisplay
        End If

        ' Pressing Enter anywhere on the form clicks btnEnter.
        Me.AcceptButton = btnEnter
    End Sub

End Class
