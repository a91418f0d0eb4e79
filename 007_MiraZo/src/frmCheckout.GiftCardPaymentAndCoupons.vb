' Handles the checkout form's gift card tender and its coupon panel. The gift card handler runs
' optional confirmation and password prompts, checks the entered amount against the balance, and
' then either hands the charge to one of three processing dialogs or records it locally. Each path
' updates the form's shared balance, paid and giftcard fields, then calls CheckBalance. The coupon
' code builds one button per active coupon; each button is wired to add or to remove depending on
' whether the order already carries that coupon. Adding or removing a coupon recomputes the
' balance from the cart's grand total minus every recorded tender.
Imports System.Data.SqlClient
Partial Public Class frmCheckout
    Inherits System.Windows.Forms.Form

    'Variables and Connection String


    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles btnGiftCard.Click 'GIFTCARD
        ' Quick pay is looked up through mQuery, while the later settings use Query; both read the
        ' settings_pos table by key.
        If txtInput.Text = "" And mQuery.GetSetting("quick_giftcard", "settings_pos") = "Y" Then 'if field is blank and user is using quick pay
            txtInput.Text = balance 'enter total in field
            If mQuery.GetSetting("quick_giftcard_cfm", "settings_pos") = "Y" Then 'if quick pay has confirmation enabled
                ' The dialog shows the amount that was just filled in from the balance, so
                ' cancelling leaves that amount in the field.
                Using formConfirm As New frmPayConfirm(txtInput.Text, "Giftcard") 'confirm payment
                    If formConfirm.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                        Exit Sub
                    End If
                End Using
            End If
        End If
        ' This general confirmation is separate from the quick-pay one, so with both settings on
        ' the user is asked twice. It only runs when the field holds a number.
        If Query.GetSetting("payment_confirm", "settings_pos") = "Y" And IsNumeric(txtInput.Text) Then
            Using formConfirm As New frmPayConfirm(txtInput.Text, "Giftcard") 'confirm payment
                If formConfirm.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
            End Using
        End If
        If Query.GetSetting("giftcard_manager", "settings_pos") = "Y" Then 'if theres a password requirement for accepting payment
            ' Only an OK result from the password dialog lets the charge go ahead. Any other
            ' result leaves the input and totals unchanged.
            Using frmPassword As New frmPassword("Use giftcard?", 0, "checkout", "voids", True)
                frmPassword.formLogin = formMain.formLogin
                frmPassword.formMain = formMain
                If frmPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        End If
        ' Both result panels are hidden first, so an approved or declined banner from an earlier
        ' attempt is not left on screen.
        pnlApproved.Visible = False
        pnlDeclined.Visible = False
        tender = "giftcard"
        ' The IsNumeric guard is what lets the CDec calls below convert the text without throwing.
        If txtInput.Text <> "" And Len(txtInput.Text) > 0 And IsNumeric(txtInput.Text) Then
            ' The text is converted for a numeric comparison with the Decimal balance. Overpaying
            ' is refused only when giftcard_over is N; with any other value, a 50 entry against a
            ' 30 balance falls through to the charge paths.
            If txtInput.Text > balance And mQuery.GetSetting("giftcard_over", "settings_pos") = "N" Then 'paid is over balance
                Using formGiftcard As New frmDialog("A giftcard charge can not be made for more than the amount due.")
                    formGiftcard.ShowDialog()
                End Using
                txtInput.Text = ""
            Else 'Okay
                If Query.GetSetting("valutec", "settings_pos") = "Y" Then
                    ' The first processor setting is checked before the online and local options,
                    ' so when it is Y the other gift card paths are never reached. The dialog gets
                    ' the amount, the order, ticket and server ids, and gratuity.
                    Using frmCharge As New frmGiftcard_Charge(CDec(txtInput.Text), orderID, ticketID, serverID, gratuity, 0)
                        frmCharge.formMain = formMain
                        frmCharge.formCheckout = Me
                        frmCharge.ShowDialog()
                        If frmCharge.DialogResult = Windows.Forms.DialogResult.OK Then
                            pnlApproved.Visible = True
                            pnlDeclined.Visible = False
                            ' On approval, the entered amount comes off the balance and is added
                            ' to both giftcard_paid and giftcardRedeemed. The input text is not
                            ' cleared on this path.
                            balance -= txtInput.Text
                            lblBalance.Text = String.Format("{0:c}", balance)
                            giftcard_paid += txtInput.Text
                            giftcardRedeemed += txtInput.Text
                            CheckBalance()

                        ElseIf frmCharge.DialogResult = Windows.Forms.DialogResult.Cancel Or frmCharge.DialogResult = Windows.Forms.DialogResult.Abort Then
                            ' The decline text comes from the form's reason field. The charge
                            ' dialog is given this form as formCheckout before it is shown.
                            lblReason.Text = reason
                            pnlDeclined.Visible = True
                            pnlApproved.Visible = False
                        End If
                    End Using
                ElseIf My.Settings.online_gc = True Then
                    Using frmCharge As New frmGiftcardOnline_Process(CDec(txtInput.Text), orderID, ticketID)
                        frmCharge.formMain = formMain
                        frmCharge.formCheckout = Me
                        If frmCharge.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            giftcardRedeemed += txtInput.Text
                        End If
                    End Using
                    ' This path does not subtract from balance itself. It redraws the current
                    ' balance, reloads the items and clears the input before CheckBalance runs.
                    lblBalance.Text = String.Format("{0:c}", balance)
                    ShowItems(orderID, prefix)
                    txtInput.Text = ""
                    CheckBalance()
                ElseIf Query.GetSetting("giftcard_proc", "settings_pos") = "Y" Then
                    ' This dialog is set up the same way as the online one and gets the same
                    ' follow-up steps. Only giftcardRedeemed changes here, and only on OK.
                    Using frmCharge As New frmGiftcard_Process(CDec(txtInput.Text), orderID, ticketID)
                        frmCharge.formMain = formMain
                        frmCharge.formCheckout = Me
                        If frmCharge.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            giftcardRedeemed += txtInput.Text
                        End If
                    End Using
                    lblBalance.Text = String.Format("{0:c}", balance)
                    ShowItems(orderID, prefix)
                    txtInput.Text = ""
                    CheckBalance()
                Else
                    ' With no processor configured, the amount is recorded locally.
                    ' giftcardRedeemed and paid take the full entered amount.
                    giftcardRedeemed += txtInput.Text
                    giftcard_paid += txtInput.Text 'apply money towards giftcard
                    paid += txtInput.Text 'apply money towards giftcard
                    ' For example, a balance of 30 and a 50 entry first add 50 to giftcard_paid,
                    ' then take 20 back off, leaving 30. The balance becomes -20, which shows the
                    ' overpayment.
                    If CDec(txtInput.Text) > balance Then giftcard_paid -= CDec(txtInput.Text) - balance 'if giftcard amount is more than the balance, count only the balance toward giftcard paid
                    balance -= txtInput.Text 'reduce balance by giftcard amount
                    lblBalance.Text = String.Format("{0:c}", balance) 'show balance
                    ShowItems(orderID, prefix)
                    txtInput.Text = ""
                    CheckBalance()
                End If
            End If
        Else
            ' This also runs for text that is present but not numeric.
            Using frmCheck As New frmDialog("Please enter an amount.")
                frmCheck.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs)
        ' Closing with Cancel tells the code that opened the form that checkout did not finish.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button24_Click_1(sender As System.Object, e As System.EventArgs)
        ' Deposits on this terminal that are not yet checked out are marked unredeemed again
        ' before the form closes. Apostrophes in the terminal name are doubled so the quoted SQL
        ' literal stays intact.
        SQL = "UPDATE customers_reservations_deposits SET redeemed = 'N' WHERE terminal = '" & Replace(My.Settings.terminal, "'", "''") & "' AND checked_out = 'N'"
        Query.NonQuery(SQL)
        Me.Close()
    End Sub
    Private Sub btnMark_Click(sender As System.Object, e As System.EventArgs)
        ' The order is marked with status C in both orders_pending and orders, matched by orderID.
        SQL = "UPDATE orders_pending SET status = 'C' WHERE id = '" & orderID & "'"
        Query.NonQuery(SQL)
        SQL = "UPDATE orders SET status = 'C' WHERE order_id = '" & orderID & "'"
        Query.NonQuery(SQL)
        ' Take-out orders (method T or TP) refresh the main form's take-out list so the closed
        ' order is updated there.
        If formMain._Method = "T" Or formMain._Method = "TP" Then 'if were doing a take out order
            formMain.PopulateTakeout()
        End If
        ' When a pole display is in use, the main form's change timer is restarted before the form
        ' closes.
        If My.Settings.pole_display Then formMain.tmrChange.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button5_Click_1(sender As System.Object, e As System.EventArgs)

    End Sub
    Private Sub PopulateCoupons()
        ' The panel is rebuilt from scratch on each call, so the back button is always first and
        ' no stale coupon buttons remain.
        flwCoups.Controls.Clear()
        Dim back As New Button
        With back
            .BackgroundImage = My.Resources.back
            .Size = New Size(122, 66)
            .FlatAppearance.BorderSize = 0
            .FlatStyle = System.Windows.Forms.FlatStyle.Flat
        End With
        AddHandler back.Click, AddressOf BackClick
        flwCoups.Controls.Add(back)

        ' The fixed-width year-month-day digits compare as strings in the same order as the dates,
        ' so the query selects non-VIP coupons whose start and expiration range includes today.
        Dim day As String = Format(Now, "yyyyMMdd")
        SQL = "SELECT coupon_id, title FROM coupons_advanced WHERE VIP = 'N' AND start_date <= '" & day & "' AND expiration_date >= '" & day & "'"
        Try
            conn = New SqlConnection(myConnString)
            conn.Open()
            myCommand = New SqlCommand(SQL, conn)
            myReader = myCommand.ExecuteReader()
            Do While myReader.Read()
                ' Reusing SQL here is harmless because myCommand was already built from the coupon
                ' list query. This lookup checks whether the order and ticket already carry the
                ' coupon.
                SQL = "SELECT coupon_id FROM orders_coupons WHERE order_id = '" & orderID & "' AND ticket_id = '" & ticketID & "' AND coupon_id = '" & myReader.GetValue(0) & "'"
                Dim couponButton As New Button
                With couponButton
                    .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                    .ForeColor = Color.White
                    .Text = myReader.GetString(1)
                    .Tag = myReader.GetValue(0)
                    .Size = New Size(122, 66)
                    .FlatAppearance.BorderSize = 0
                    .FlatStyle = System.Windows.Forms.FlatStyle.Flat
                End With
                ' When the lookup returns this coupon's id, the button gets the checked image and
                ' opens RemoveCoupon. Otherwise it gets the plain image and opens the detail panel
                ' through CouponClick.
                If Query.SelectInteger(SQL, 0) = myReader.GetValue(0) Then
                    couponButton.BackgroundImage = My.Resources.menu_button_blue_checked
                    AddHandler couponButton.Click, AddressOf RemoveCoupon
                Else
                    couponButton.BackgroundImage = My.Resources.menu_button_blue
                    AddHandler couponButton.Click, AddressOf CouponClick
                End If
                flwCoups.Controls.Add(couponButton)
            Loop
            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()
        Catch ex As SqlException
            ' Only SqlException is caught. The Finally block then closes the reader and command
            ' and disposes the connection on both the success and the error path.
            MessageBox.Show("I regret to inform you that there has been an error. " & vbNewLine & "If you see this message again, please contact technical support. " & vbNewLine & "Error Description: " & ex.Message)
            conn.Dispose()
        Finally
            If myReader IsNot Nothing Then myReader.Close()
            If myCommand IsNot Nothing Then myCommand.Dispose()
            If conn IsNot Nothing Then conn.Dispose()
        End Try
    End Sub
    Private Sub CouponClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The chosen id goes into the form-level couponID, which the other coupon handlers also
        ' read and overwrite. Title and details fill the detail panel.
        couponID = CType(sender, Button).Tag
        SQL = "SELECT title, details FROM coupons_advanced WHERE coupon_id = '" & couponID & "'"
        lblName.Text = Query.SelectString(SQL, 0)
        lblDesc.Text = Query.SelectString(SQL, 1)
        pnlCoupDetail.Visible = True
    End Sub
    Private Sub RemoveCoupon(ByVal sender As Object, ByVal e As System.EventArgs)
        couponID = CType(sender, Button).Tag
        SQL = "SELECT multiple FROM coupons_advanced WHERE coupon_id = '" & couponID & "'"
        'Check if its a multiple use coupon
        If Query.SelectString(SQL, 0) = "Y" Then
            Using frmConfirm As New frmConfirm("What would you like to do?", False, "Add Additional", "Remove Coupon")
                ' Any result other than Yes, including closing the dialog, takes the removal
                ' branch.
                If frmConfirm.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                    couponID = CType(sender, Button).Tag
                    ' The delete matches only order and ticket, so every coupon row on this ticket
                    ' is removed, not just couponID.
                    SQL = "DELETE FROM orders_coupons WHERE order_id = '" & orderID & "' AND ticket_id = '" & ticketID & "'"
                    Query.NonQuery(SQL)
                    SQL = "UPDATE pending_order SET coup_used = 'N', discounted = 'N' WHERE id = " & orderID & " AND ticket = " & ticketID
                    Query.NonQuery(SQL)
                    ShowItems(orderID, "menu_")
                    ' The balance is the grand total minus every tender, plus gratuity. For example, a
                    ' 50.00 total with 20.00 cash and 10.00 giftcard leaves 20.00. Format rounds it to
                    ' currency places before it is stored back as Decimal.
                    balance = Format((Cart.GetGrandTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID) - cash_paid - credit_paid - check_paid - giftcard_paid + gratuityAmt), "c")
                    lblBalance.Text = String.Format("{0:c}", balance)
                    CheckBalance()
                    pnlCoupons.Visible = False
                    Exit Sub
                Else
                    ' An empty message means the coupon qualifies. Any other text is the reason it
                    ' does not and is shown in the dialog below.
                    Dim msg As String = Cart.CanUseCoupon(couponID, orderID, ticketID)
                    If msg = "" Then 'if they pass qualifications
                        SQL = "SELECT manager FROM coupons_advanced WHERE coupon_id = '" & couponID & "'"
                        If Query.SelectString(SQL, 0) = "Y" Then
                            Using frmPassword As New frmPassword("Apply coupon?", 0, "Main", "coupon", True)
                                frmPassword.formMain = formMain
                                frmPassword.formLogin = formMain.formLogin
                                ' Cancelling the manager password ends the handler with nothing
                                ' applied.
                                If frmPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                                Cart.ApplyCoupon(couponID, orderID, ticketID, formMain._UserID, formMain.managerID)
                                ' After each application a round-off item is added under a new
                                ' unique id for this terminal, and the balance is then recomputed
                                ' from the updated grand total.
                                Cart.AddRoundOffItem(orderID, formMain.cartItems, formMain.cartOptions, ticketID, Order.GetUniqueID(My.Settings.terminal), My.Settings.terminal)
                                balance = Format((Cart.GetGrandTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID) - cash_paid - credit_paid - check_paid - giftcard_paid + gratuityAmt), "c")
                                mSQL = "SELECT auto_add_multiple FROM coupons_advanced WHERE coupon_id = " & couponID
                                If mQuery.SelectString(mSQL, 0) = "Y" Then
                                    Dim applyAgain As Boolean = True
                                    ' The loop keeps applying the coupon until CanUseCoupon
                                    ' returns a message. For example, if the order qualifies twice
                                    ' more, the coupon is applied twice and the third check ends
                                    ' the loop.
                                    While applyAgain = True
                                        Dim msg_auto As String = Cart.CanUseCoupon(couponID, orderID, ticketID)
                                        If msg_auto = "" Then
                                            Cart.ApplyCoupon(couponID, orderID, ticketID, formMain._UserID, formMain.managerID)
                                            Cart.AddRoundOffItem(orderID, formMain.cartItems, formMain.cartOptions, ticketID, Order.GetUniqueID(My.Settings.terminal), My.Settings.terminal)
                                            ' Totals inside the auto-add loop use the same formula
                                            ' as the single apply above.
                                            balance = Format((Cart.GetGrandTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID) - cash_paid - credit_paid - check_paid - giftcard_paid + gratuityAmt), "c")
                                        Else
                                            applyAgain = False
                                        End If
                                    End While
                                End If
                                lblBalance.Text = String.Format("{0:c}", balance)
                                pnlCoupDetail.Visible = False
                                pnlCoupons.Visible = False
                                ShowItems(orderID, prefix)
                                Exit Sub
                            End Using
                        Else
                            ' This path is the same as the manager branch, but it passes 0 where
                            ' that branch passes the manager's id.
                            Cart.ApplyCoupon(couponID, orderID, ticketID, formMain._UserID, 0)
                            Cart.AddRoundOffItem(orderID, formMain.cartItems, formMain.cartOptions, ticketID, Order.GetUniqueID(My.Settings.terminal), My.Settings.terminal)
                            balance = Format((Cart.GetGrandTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID) - cash_paid - credit_paid - check_paid - giftcard_paid + gratuityAmt), "c")
                            mSQL = "SELECT auto_add_multiple FROM coupons_advanced WHERE coupon_id = " & couponID
                            If mQuery.SelectString(mSQL, 0) = "Y" Then
                                Dim applyAgain As Boolean = True
                                While applyAgain = True
                                    Dim msg_auto As String = Cart.CanUseCoupon(couponID, orderID, ticketID)
                                    If msg_auto = "" Then
                                        Cart.ApplyCoupon(couponID, orderID, ticketID, formMain._UserID, 0)
                                        Cart.AddRoundOffItem(orderID, formMain.cartItems, formMain.cartOptions, ticketID, Order.GetUniqueID(My.Settings.terminal), My.Settings.terminal)
                                        balance = Format((Cart.GetGrandTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID) - cash_paid - credit_paid - check_paid - giftcard_paid + gratuityAmt), "c")
                                    Else
                                        applyAgain = False
                                    End If
                                End While
                            End If
                            lblBalance.Text = String.Format("{0:c}", balance)
                            pnlCoupDetail.Visible = False
                            pnlCoupons.Visible = False
                            ShowItems(orderID, prefix)
                            Exit Sub
                        End If
                    End If
                    ' When the coupon does not qualify, the message is shown, and control then
                    ' continues to the removal confirmation below.
                    Using frmDialog As New frmDialog(msg)
                        frmDialog.ShowDialog()
                    End Using
                End If
            End Using
        End If
        ' When the user declines, the coupon, balance and panels stay unchanged.
        Using frmConfirm As New frmConfirm("Are you sure you would like to remove this coupon from the order?")
            If frmConfirm.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End Using
        couponID = CType(sender, Button).Tag
        SQL = "DELETE FROM orders_coupons WHERE order_id = '" & orderID & "' AND ticket_id = '" & ticketID & "'"
        Query.NonQuery(SQL)
        SQL = "UPDATE pending_order SET coup_used = 'N', discounted = 'N' WHERE id = " & orderID & " AND ticket = " & ticketID
        Query.NonQuery(SQL)
        ShowItems(orderID, "menu_")
        ' The balance is recomputed after the delete as the grand total minus the cash, credit,
        ' check and giftcard tenders. For example, a 40.00 total with 15.00 cash gives 25.00.
        balance = Format((Cart.GetGrandTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID) - cash_paid - credit_paid - check_paid - giftcard_paid), "c")
        lblBalance.Text = String.Format("{0:c}", balance)
        CheckBalance()
        pnlCoupons.Visible = False
    End Sub
    Private Sub BackClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only the coupon list is hidden, so an open detail panel stays visible.
        pnlCoupons.Visible = False
    End Sub
    Private Sub Button25_Click(sender As System.Object, e As System.EventArgs) Handles Button25.Click
        ' Both coupon panels are closed together, which returns the form to the payment view.
        pnlCoupDetail.Visible = False
        pnlCoupons.Visible = False
    End Sub

End Class
