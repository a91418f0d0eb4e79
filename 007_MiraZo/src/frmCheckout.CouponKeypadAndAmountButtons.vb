' Handles the checkout form's side actions. It applies a selected coupon (with manager approval
' when the coupon requires it), redeems deposits and unapplied credit against the balance, fills
' txtInput from the amount buttons, clears payments, and records the tenders collected into a
' till, an optional drawer-open job and the ticket row. Every path shares the form-level balance,
' the per-tender totals (cash_paid, credit_paid, check_paid, giftcard_paid), orderID, ticketID and
' couponID. Each action that changes the cart or a tender must update balance before it sets
' lblBalance, because lblBalance's TextChanged handler copies balance into the btnExact caption.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports MELRATRA
Partial Public Class frmCheckout
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the coupon in couponID to the current ticket and refreshes the balance, item list
    ''' and external display.
    ''' </summary>
    Private Sub Button18_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click 'Use coupon
        Dim validate As String
        Dim fMan As frmPassword, dlg As frmDialog
        ' CanUseCoupon returns an empty string when the coupon may be used; any other text is the
        ' reason it may not, and is shown to the user in the Else branch.
        validate = Cart.CanUseCoupon(couponID, orderID, ticketID)
        If validate = "" Then
            SQL = "SELECT manager FROM coupons_advanced WHERE coupon_id = '" & couponID & "'"
            ' A manager column of "Y" sends the coupon through a password prompt and passes
            ' formMain.managerID; any other value applies it at once with manager ID 0.
            If Query.SelectString(SQL, 0) = "Y" Then
                fMan = New frmPassword("Apply coupon?", 0, "Main", "coupon", True, "")
                fMan.formLogin = formMain.formLogin
                fMan.formMain = formMain
                Try
                    ' Cancelling the approval prompt exits before any cart change, so the coupon
                    ' is only applied after approval.
                    If Not (fMan.ShowDialog() = DialogResult.OK) Then Exit Sub
                Finally
                    fMan.Dispose()
                End Try
                fMan.Dispose()
                ' The order is apply, add a round-off item, then recompute the total, so that the
                ' balance includes both the discount and the rounding line.
                Cart.ApplyCoupon(couponID, orderID, ticketID, formMain._UserID, formMain.managerID)
                Cart.AddRoundOffItem(orderID, formMain.cartItems, formMain.cartOptions, ticketID, Order.GetUniqueID(My.Settings.terminal), My.Settings.terminal)
                ' Balance is the grand total less every tender already taken, plus gratuity,
                ' formatted as currency. For example, a total of 50, cash 20, credit 10 and
                ' gratuity 5 gives 25.
                balance = Format(Cart.GetGrandTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID) - cash_paid - credit_paid - check_paid - giftcard_paid + gratuityAmt, "c")
                mSQL = "SELECT auto_add_multiple FROM coupons_advanced WHERE coupon_id = " & couponID
                ' When auto_add_multiple is "Y", the coupon is reapplied for as long as
                ' CanUseCoupon keeps allowing it. The loop ends only when that call returns a
                ' non-empty message.
                If mQuery.SelectString(mSQL, 0) = "Y" Then
                    While Cart.CanUseCoupon(couponID, orderID, ticketID) = ""
                        Cart.ApplyCoupon(couponID, orderID, ticketID, formMain._UserID, formMain.managerID)
                        Cart.AddRoundOffItem(orderID, formMain.cartItems, formMain.cartOptions, ticketID, Order.GetUniqueID(My.Settings.terminal), My.Settings.terminal)
                        balance = Format(Cart.GetGrandTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID) - cash_paid - credit_paid - check_paid - giftcard_paid + gratuityAmt, "c")
                    End While
                End If
                ' Both coupon panels are hidden after a successful apply, returning the user to
                ' the payment view.
                lblBalance.Text = String.Format("{0:c}", balance)
                pnlCoupDetail.Visible = False
                pnlCoupons.Visible = False
                ShowItems(orderID, prefix)
                If My.Settings.external_display = True Then formMain.formLogin.formDisplay.UpdateDisplay(orderID)
            Else
                ' Manager ID 0 marks an application that needed no approval.
                Cart.ApplyCoupon(couponID, orderID, ticketID, formMain._UserID, 0)
                Cart.AddRoundOffItem(orderID, formMain.cartItems, formMain.cartOptions, ticketID, Order.GetUniqueID(My.Settings.terminal), My.Settings.terminal)
                balance = Format(Cart.GetGrandTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID) - cash_paid - credit_paid - check_paid - giftcard_paid + gratuityAmt, "c")
                mSQL = "SELECT auto_add_multiple FROM coupons_advanced WHERE coupon_id = " & couponID
                If mQuery.SelectString(mSQL, 0) = "Y" Then
                    ' In this branch the repeats apply only the coupon. The round-off item and the
                    ' total are computed once after the loop, not on every pass.
                    While Cart.CanUseCoupon(couponID, orderID, ticketID) = ""
                        Cart.ApplyCoupon(couponID, orderID, ticketID, formMain._UserID, 0)
                    End While
                    Cart.AddRoundOffItem(orderID, formMain.cartItems, formMain.cartOptions, ticketID, Order.GetUniqueID(My.Settings.terminal), My.Settings.terminal)
                    balance = Format(Cart.GetGrandTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID) - cash_paid - credit_paid - check_paid - giftcard_paid + gratuityAmt, "c")
                End If
                lblBalance.Text = String.Format("{0:c}", balance)
                pnlCoupDetail.Visible = False
                pnlCoupons.Visible = False
                ShowItems(orderID, prefix)
                If My.Settings.external_display = True Then formMain.formLogin.formDisplay.UpdateDisplay(orderID)
            End If
        Else
            ' The validation message from CanUseCoupon is shown as-is.
            dlg = New frmDialog(validate)
            Try
                dlg.ShowDialog()
            Finally
                dlg.Dispose()
            End Try
            ' Only the detail panel closes, so the coupon list stays open for another choice.
            pnlCoupDetail.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the full on-screen keyboard bound to the text box that raised the event, but only when
    ''' the onscreen_keyboard setting is on. The sender must be a text box the keyboard can write
    ''' into.
    ''' </summary>
    Private Sub txtEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If My.Settings.onscreen_keyboard = True Then
            Dim fKeys As New frmKeyboard
            fKeys.textBox = sender
            Try
                fKeys.ShowDialog()
            Finally
                fKeys.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same as txtEnter but opens the numeric pad, for fields that take numbers.
    ''' </summary>
    Private Sub txtEnterNum(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If My.Settings.onscreen_keyboard = True Then
            Dim fKeys As New frmNumPad("", False, False)
            fKeys.textBox = sender
            Try
                fKeys.ShowDialog()
            Finally
                fKeys.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Redeems deposits against the balance through frmDeposits, which is handed this form.
    ''' </summary>
    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        pnlFunctions.Visible = False
        Dim fDeposits As New frmDeposits
        ' newRedeemed is zeroed before the dialog opens. After OK, whatever it then holds is the
        ' amount redeemed in this session.
        newRedeemed = 0
        fDeposits.formCheckout = Me
        Try
            If Not (fDeposits.ShowDialog() = DialogResult.OK) Then Exit Sub
        Finally
            fDeposits.Dispose()
        End Try
        ' Example: a balance of 30 with 12 redeemed leaves 18. depositRedeemed accumulates across
        ' repeated redemptions.
        balance = Format(CDec(balance - newRedeemed), "c")
        lblBalance.Text = Format(balance, "c")
        depositRedeemed += newRedeemed
    End Sub

    ''' <summary>
    ''' Shows the coupon list, filled fresh each time it opens.
    ''' </summary>
    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click 'COUPONS PANEL
        pnlFunctions.Visible = False
        pnlCoupons.Visible = True
        PopulateCoupons()
    End Sub

    ''' <summary>
    ''' Applies an unapplied credit transaction to this ticket. It first asks for a password, then
    ''' lets the user pick from frmCredit_Unapplied, which is handed this form.
    ''' </summary>
    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        pnlFunctions.Visible = False
        Dim fPass As frmPassword
        Dim fUns As frmCredit_Unapplied
        Dim dialog As frmDialog
        fPass = New frmPassword("View unapplied credit transactions?", 0, "Main", "credit_unapplied", True, "")
        fPass.formMain = formMain
        fPass.formLogin = formMain.formLogin
        Try
            If Not (fPass.ShowDialog() = DialogResult.OK) Then Exit Sub
        Finally
            fPass.Dispose()
        End Try
        fUns = New frmCredit_Unapplied
        fUns.formCheckout = Me
        Try
            If Not (fUns.ShowDialog() = DialogResult.OK) Then Exit Sub
        Finally
            fUns.Dispose()
        End Try
        ' unappliedCreditID is read after the picker closes with OK, so the selection must be
        ' stored on this form by then.
        SQL = "SELECT amount FROM orders_credit WHERE credit_id = " & unappliedCreditID
        ' Only an amount strictly greater than the balance is refused; an amount equal to the
        ' balance is accepted and clears it.
        If Query.SelectDecimal(SQL, 0) > balance Then
            dialog = New frmDialog("Credit amount can not be greater than balance due.")
            Try
                dialog.ShowDialog()
            Finally
                dialog.Dispose()
            End Try
            Exit Sub
        Else
            ' Example: a balance of 40 and a credit of 25 leave 15, and credit_paid grows by 25.
            ' CheckBalance then runs with the new figures.
            balance = balance - Query.SelectDecimal(SQL, 0)
            lblBalance.Text = String.Format("{0:c}", balance)
            credit_paid = credit_paid + Query.SelectDecimal(SQL, 0)
            CheckBalance()
        End If
    End Sub

    ''' <summary>
    ''' Shows the functions panel and starts a timer that hides it again.
    ''' </summary>
    Private Sub Button4_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        pnlFunctions.Visible = True
        tmrFunction.Enabled = True
    End Sub

    ''' <summary>
    ''' Each tick hides the panel and stops the timer, so the panel closes by itself after one
    ''' interval.
    ''' </summary>
    Private Sub tmrFunction_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFunction.Tick
        pnlFunctions.Visible = False
        tmrFunction.Enabled = False
    End Sub

    Private Sub Button24_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExact.Click
        ' Fills in the exact balance due with two decimals and no digit grouping, so 1234.5
        ' becomes "1234.50", a form that CDec can parse back.
        txtInput.Text = FormatNumber(balance, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)
    End Sub

    ''' <summary>
    ''' Quick-tender shortcut that fills in a fixed amount.
    ''' </summary>
    Private Sub btnTill1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text = "5.00"
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text = "10.00"
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text = "20.00"
    End Sub

    Private Sub Button5_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text = "50.00"
    End Sub

    Private Sub tmrExact_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrExact.Tick

    End Sub

    ''' <summary>
    ''' One handler serves all nine amount buttons. Each button's caption is parsed as a decimal and
    ''' written to txtInput, so the captions must be numeric.
    ''' </summary>
    Private Sub amountButton(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAmount1.Click, btnAmount2.Click, btnAmount7.Click, btnAmount5.Click, btnAmount9.Click, btnAmount8.Click, btnAmount3.Click, btnAmount6.Click, btnAmount4.Click
        txtInput.Text = CDec(Format(CType(sender, Button).Text, ""))
    End Sub

    ''' <summary>
    ''' Clears txtInput, then opens a numeric pad that writes straight into it.
    ''' </summary>
    Private Sub Button12_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        txtInput.Text = ""
        Dim fKeys2 As New frmNumPad("Enter Amount", True, False)
        fKeys2.textBox = txtInput
        Try
            fKeys2.ShowDialog()
        Finally
            fKeys2.Dispose()
        End Try
        ' Normalises the entry through CDec, which needs the pad to leave a numeric string.
        txtInput.Text = CDec(txtInput.Text)
    End Sub

    Private Sub Button16_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Closes the form with Cancel.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Payments are cleared only after an explicit Yes on the confirmation.
    ''' </summary>
    Private Sub btnClearPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearPayment.Click
        Dim confirm As frmConfirm
        confirm = New frmConfirm("Are you sure you wish to remove all payments from this order and set the balance due back to the grand total?", False, "", "")
        Try
            If Not (confirm.ShowDialog() = Windows.Forms.DialogResult.Yes) Then Exit Sub
        Finally
            confirm.Dispose()
        End Try
        ClearPayment()
    End Sub

    ''' <summary>
    ''' Resets the four tender totals to zero and sets the balance back to the grand total shown in
    ''' lblTotal, then redraws the items with the "_menu" prefix.
    ''' </summary>
    Private Sub ClearPayment()
        cash_paid = 0
        credit_paid = 0
        check_paid = 0
        giftcard_paid = 0
        balance = CDec(lblTotal.Text)
        lblBalance.Text = Format(balance, "c")
        ShowItems(orderID, "_menu")
    End Sub

    ''' <summary>
    ''' Records this session's tenders and closes the form. Nothing is written when every one of the
    ''' four tender totals is zero.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim till_id As Integer
        Dim drawer As Boolean
        Dim printTime As String
        If cash_paid > 0 Or credit_paid > 0 Or check_paid > 0 Or giftcard_paid > 0 Then
            ' A non-zero till ID means the user has a till on this terminal; zero sends the money
            ' to the employee records in the Else branch.
            till_id = Till.GetTillUser(fundsTo, My.Settings.terminal)
            If Not till_id = 0 Then
                drawer = False
                ' The drawer opens only for users with the cash_drawer privilege, and only when a
                ' tender type that was actually used has its sale_ setting set to "Y".
                If User.HasPrivaledge("cash_drawer", formMain._UserID) Then
                    If cash_paid > 0 Then
                        If Query.GetSetting("sale_cash", "settings_pos", False, "") = "Y" Then drawer = True
                    End If
                    If credit_paid > 0 Then
                        If Query.GetSetting("sale_credit", "settings_pos", False, "") = "Y" Then drawer = True
                    End If
                    If check_paid > 0 Then
                        If Query.GetSetting("sale_check", "settings_pos", False, "") = "Y" Then drawer = True
                    End If
                    If giftcard_paid > 0 Then
                        If Query.GetSetting("sale_giftcard", "settings_pos", False, "") = "Y" Then drawer = True
                    End If
                Else
                    drawer = False
                End If
                If drawer = True Then
                    ' The drawer is opened by queuing a type 'D' job in printer_receipts, stamped
                    ' with a yyyyMMddHHmmss time for this terminal.
                    printTime = Format(Now(), "yyyyMMddHHmmss")
                    SQL = "SELECT register_id FROM tills_register WHERE till_id = '" & till_id & "'"
                    ' Register 1 uses the drawer1 printer setting and register 2 uses drawer2.
                    If mQuery.SelectInteger(SQL, 0) = 1 Then
                        SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) VALUES ('" & printTime & "','" & My.Settings.drawer1 & "','D','" & My.Settings.terminal & "')"
                    ElseIf mQuery.SelectInteger(SQL, 0) = 2 Then
                        SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) VALUES ('" & printTime & "','" & My.Settings.drawer2 & "','D','" & My.Settings.terminal & "')"
                    End If
                    Query.NonQuery(SQL)
                End If
                ' The till entry receives every tender type, including gift certificate and EBT
                ' amounts, with the order and ticket for reference.
                Till.AddTill(till_id, My.Settings.terminal, fundsTo, cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, 0, orderID, ticketID)
                ' Tips are recorded separately, and only when at least one tip amount is positive.
                If cash_tips > 0 Or credit_tips > 0 Or check_tips > 0 Or giftcard_tips > 0 Then
                    Till.AddTipsTill(till_id, fundsTo, My.Settings.terminal, cash_tips, credit_tips, check_tips, giftcard_tips, gratuity, 0)
                End If
            Else
                Till.AddEmployeeTill(My.Settings.terminal, fundsTo, cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, 0, orderID, ticketID)
                If cash_tips > 0 Or credit_tips > 0 Or check_tips > 0 Or giftcard_tips > 0 Then
                    Till.AddTipsUntilled(fundsTo, My.Settings.terminal, cash_tips, credit_tips, check_tips, giftcard_tips, 0, gratuity, 0)
                End If
            End If
            ' Each column adds this session's amount to the value already stored, so earlier
            ' partial payments accumulate. For example, a stored cash_paid of 10 plus 5 now
            ' becomes 15.
            mSQL = "UPDATE orders_tickets SET cash_paid = " & cash_paid & " + cash_paid, credit_paid = " & credit_paid _
             & " + credit_paid, check_paid = " & check_paid & " + check_paid, giftcard_paid = " & giftcard_paid & " + giftcard_paid " _
             & "WHERE order_id = " & orderID & " AND ticket = " & ticketID
            mQuery.NonQuery(mSQL)
        End If
        ' The form closes with Cancel even after payments are recorded.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub lblBalance_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBalance.TextChanged
        ' Keeps the exact-amount button caption in step with balance whenever the label text
        ' changes.
        btnExact.Text = "$" & CDec(Format(balance, "c"))
    End Sub

    Private Sub btnQuarter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuarter.Click
        ' The quarter share in txtQuarter is round-tripped through currency formatting before it
        ' is written to the input. The half and third buttons below do the same.
        txtInput.Text = CDec(Format(CDec(txtQuarter.Text), "c"))
    End Sub

    Private Sub btnThird_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThird.Click
        txtInput.Text = CDec(Format(CDec(txtThird.Text), "c"))
    End Sub

    Private Sub btnHalf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHalf.Click
        txtInput.Text = CDec(Format(CDec(txtHalf.Text), "c"))
    End Sub

    ''' <summary>
    ''' When the form closes with more than a cent still owing and formMain._Method is "L", any
    ''' tenders taken are recorded exactly as the close button does, so partial payments are not
    ''' lost.
    ''' </summary>
    Private Sub frmCheckout_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim till_id As Integer
        Dim drawer As Boolean
        Dim printTime As String
        If (Convert.ToDouble(balance) > 0.01) And (formMain._Method = "L") Then
            If cash_paid > 0 Or credit_paid > 0 Or check_paid > 0 Or giftcard_paid > 0 Then
                till_id = Till.GetTillUser(fundsTo, My.Settings.terminal)
                If Not till_id = 0 Then
                    drawer = False
                    If User.HasPrivaledge("cash_drawer", formMain._UserID) Then
                        If cash_paid > 0 Then
                            If Query.GetSetting("sale_cash", "settings_pos", False, "") = "Y" Then drawer = True
                        End If
                        If credit_paid > 0 Then
                            If Query.GetSetting("sale_credit", "settings_pos", False, "") = "Y" Then drawer = True
                        End If
                        If check_paid > 0 Then
                            If Query.GetSetting("sale_check", "settings_pos", False, "") = "Y" Then drawer = True
                        End If
                        If giftcard_paid > 0 Then
                            If Query.GetSetting("sale_giftcard", "settings_pos", False, "") = "Y" Then drawer = True
                        End If
                    Else
                        drawer = False
                    End If
                    If drawer = True Then
                        printTime = Format(Now(), "yyyyMMddHHmmss")
                        SQL = "SELECT register_id FROM tills_register WHERE till_id = '" & till_id & "'"
                        If mQuery.SelectInteger(SQL, 0) = 1 Then
                            SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) VALUES ('" & printTime & "','" & My.Settings.drawer1 & "','D','" & My.Settings.terminal & "')"
                        ElseIf mQuery.SelectInteger(SQL, 0) = 2 Then
                            SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) VALUES ('" & printTime & "','" & My.Settings.drawer2 & "','D','" & My.Settings.terminal & "')"
                        End If
                        Query.NonQuery(SQL)
                    End If
                    Till.AddTill(till_id, My.Settings.terminal, fundsTo, cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, 0, orderID, ticketID)
                    If cash_tips > 0 Or credit_tips > 0 Or check_tips > 0 Or giftcard_tips > 0 Then
                        Till.AddTipsTill(till_id, fundsTo, My.Settings.terminal, cash_tips, credit_tips, check_tips, giftcard_tips, gratuity, 0)
                    End If
                Else
                    Till.AddEmployeeTill(My.Settings.terminal, fundsTo, cash_paid, credit_paid, check_paid, giftcard_paid, giftcert_paid, ebt_paid, 0, orderID, ticketID)
                    If cash_tips > 0 Or credit_tips > 0 Or check_tips > 0 Or giftcard_tips > 0 Then
                        Till.AddTipsUntilled(fundsTo, My.Settings.terminal, cash_tips, credit_tips, check_tips, giftcard_tips, 0, gratuity, 0)
                    End If
                End If
                mSQL = "UPDATE orders_tickets SET cash_paid = " & cash_paid & " + cash_paid, credit_paid = " & credit_paid _
                 & " + credit_paid, check_paid = " & check_paid & " + check_paid, giftcard_paid = " & giftcard_paid & " + giftcard_paid " _
                 & "WHERE order_id = " & orderID & " AND ticket = " & ticketID
                mQuery.NonQuery(mSQL)
            End If
        End If
        ' The sign-off timer on the main form is re-enabled on every close, whatever the balance.
        formMain.tmrSignOff.Enabled = True
    End Sub
End Class
