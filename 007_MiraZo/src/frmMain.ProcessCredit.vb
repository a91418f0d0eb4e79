Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.IO
Imports System.Math

Imports System.Security.Cryptography
Imports System.Drawing.Imaging
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub ProcessCredit()

        ' Both timers stay off for the rest of the method; only the invalid-card exit turns Timer1
        ' back on, and every other exit, including the approved, declined and error outcomes,
        ' leaves both disabled.
        Timer1.Enabled = False
        Timer3.Enabled = False

        ' The path, address and port are assigned before any other call on the PCCharge object, so
        ' PccSysExists and everything after it run with the current settings.
        With PCCharge
            .Path = My.Settings.pccharge_path
            .IPAddress = My.Settings.pccharge_ip
            .Port = My.Settings.pccharge_port
        End With

        ' On this exit the entry fields are cleared and the method returns before a command or
        ' amount is loaded into the object.
        If PCCharge.PccSysExists = True Then
            Clear()
            Dim frm As New frmDialog("Credit software was not located.  Please ensure that PCCharge is running.")
            Try
                frm.ShowDialog()
            Finally
                frm.Dispose()
            End Try
            Exit Sub
        End If

        ' The card fields are not cleared here, so the operator can correct the number in place;
        ' focus returns to the card box.
        If Not PCCharge.ValidCardLength(txtCard.Text) Then
            MessageBox.Show("Invalid Card, Re-Enter", "Card Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            txtCard.Focus()
            Timer1.Enabled = True
            Exit Sub
        End If


        PCCharge.Command = "2"  'credit

        ' The amount check compares txtCreditAmount with the exact text "0.00" and tests txtAmount
        ' only for emptiness, so a credit amount typed as "0" gets past this check; on failure the
        ' screen goes back to the refund panel.
        If txtCreditAmount.Text = "0.00" Or Len(txtAmount.Text) < 1 Then
            MessageBox.Show("Amount Required", "Amount Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            pnlRefund.Visible = True
            pnlCreditRefund.Visible = False
            Exit Sub
        End If

        ' Manual and TrackData are form-level swipe state; every outcome after Send resets them,
        ' so a later transaction never reuses this card's track. PrintReceipts "0" leaves slip
        ' printing to CreateSlip and Printers below.
        With PCCharge   'setup the package for processing
            .User = My.Settings.pccharge_user
            .Processor = My.Settings.pccharge_proc
            .MerchantNumber = My.Settings.pccharge_merchant
            .LastValidDate = My.Settings.pccharge_lastvaliddate
            .Multi = My.Settings.pccharge_multi
            .TimeOut = My.Settings.pccharge_timeout
            .Manual = Manual
            .Track = TrackData
            .Amount = txtCreditAmount.Text.Trim
            .Card = txtCard.Text.Trim
            .ExpDate = txtExpDate.Text.Trim
            .Member = txtName.Text.Trim
            .PrintReceipts = "0"
            .XMLtran = True
            .Send() 'send the information to pccharge
        End With

        ' The result is trimmed once and compared as exact, case-sensitive text; any value outside
        ' the two lists below, including "ERROR" in upper case, falls through to the error-code
        ' branch.
        Dim txnResult = Trim(PCCharge.GetResult())

        If txnResult = "CAPTURED" Or txnResult = "APPROVED" Or txnResult = "PROCESSED" Then
            Dim receipt, receipt2 As String
            Dim frm As frmDialog

            ' Both slips get the same values and differ only in the copy argument; the transaction
            ' ID and amount are implicitly converted to CreateSlip's Integer and Decimal
            ' parameters.
            receipt = CreateSlip(txtName.Text.Trim, txtCard.Text.Trim, PCCharge.GetAuth, PCCharge.GetTroutD, orderID, ticketID, txtCreditAmount.Text.Trim, PCCharge.GetResult, "GUEST")
            receipt2 = CreateSlip(txtName.Text.Trim, txtCard.Text.Trim, PCCharge.GetAuth, PCCharge.GetTroutD, orderID, ticketID, txtCreditAmount.Text.Trim, PCCharge.GetResult, "MERCHANT")

            Printers.Print(My.Settings.station_printer, receipt, My.Settings.terminal, "", "Y", 0)
            Printers.Print(My.Settings.station_printer, receipt2, My.Settings.terminal, "", "Y", 0)

            ' Swipe state is cleared as soon as the processor accepts the credit, before the
            ' database work, so it is reset even if a later step throws.
            TrackData = ""
            Manual = 0

            ' The 14-digit text sorts in time order; for example, a time of 2:05:09 PM ends in
            ' 140509.
            Dim timestamp = Format(Now(), "yyyyMMddHHmmss")


            ' The notification and the refunds row use txtAmount, while the card credit and the
            ' orders_credit row use txtCreditAmount; type and managerID are form-level values.
            Notifications.SendNotification("refund", txtAmount.Text, managerID, 0, 0D)
            SQL = "INSERT INTO refunds (timestamp, admin_id, reason, type, amount, terminal) VALUES (" & Time.returnTimeStamp(Now) & ",'" & managerID & "','" & Query.EscapeString(txtReason.Text) & "','" & type & "','" & Query.EscapeString(txtAmount.Text) & "','" & My.Settings.terminal & "')"
            Query.NonQuery(SQL)

            ' The 'R' in approved marks the row as a refund; the escaped slips stored here are the
            ' ones btnReprint later fetches by trans_id.
            SQL = "INSERT INTO orders_credit (date, amount, approved, trans_id, auth_code,tip_added,receipt1, receipt2, applied) VALUES ('" & timestamp & "','" & txtCreditAmount.Text & "','R','" & PCCharge.GetTroutD & "','" & PCCharge.GetAuth & "','Y','" & Query.EscapeString(receipt) & "','" & Query.EscapeString(receipt2) & "','Y')"
            Query.NonQuery(SQL)

            ''Ths code adds a voidpayment transaction to the till
            If My.Settings.has_till = True Then
                ' With tills enabled, a nonzero till ID for this user and terminal receives the
                ' negative credit amount; a zero ID, or no till support at all, sends it to the
                ' employee till. Unary minus converts the text, so "25.00" is recorded as -25.
                tillID = Till.GetTillUser(userID, My.Settings.terminal)
                If tillID <> 0 Then
                    Till.AddTill(tillID, My.Settings.terminal, userID, 0, -txtCreditAmount.Text, 0, 0, 0, 0, 0, 0, 0)
                Else
                    Till.AddEmployeeTill(My.Settings.terminal, userID, 0, -txtCreditAmount.Text, 0, 0, 0, 0, 0, 0, 0)
                End If
            Else
                Till.AddEmployeeTill(My.Settings.terminal, userID, 0, -txtCreditAmount.Text, 0, 0, 0, 0, 0, 0, 0)
            End If

            ' Each refund gets a fresh invoice ID for the terminal; refundTotal, taxAmt and
            ' refundAmt are form-level totals that are negated so the refund reduces them.
            Dim invoiceID As Integer = Order.CreateInvoiceID(My.Settings.terminal)
            Order.CreateRefund(invoiceID, userID, -refundTotal, 0, -txtCreditAmount.Text, 0, 0, My.Settings.terminal, -taxAmt, -refundAmt)

            txtAmount.Text = ""
            pnlRefund.Visible = False

            ' The confirmation dialog is modal, so the panels switch and the object and fields are
            ' reset only after the operator dismisses it.
            frm = New frmDialog("The refund transaction has been processed.")
            Try
                frm.ShowDialog()
            Finally
                frm.Dispose()
            End Try

            pnlCreditRefund.Visible = False
            pnlButtons.Visible = True
            PCCharge.DeleteUserFiles()
            PCCharge.Clear()
            Clear()
        ElseIf txnResult = "NOT CAPTURED" Or txnResult = "NOT APPROVED" Or txnResult = "CANCELED" Or txnResult = "Error" Then

            ' The decline reason comes from GetAuth and is read before DeleteUserFiles and Clear
            ' run on the object, so the message is built from values captured beforehand.
            Dim frm As frmDialog
            Dim msg As String
            msg = PCCharge.GetAuth
            PCCharge.DeleteUserFiles()
            PCCharge.Clear()

            TrackData = ""
            Manual = 0
            Clear()

            frm = New frmDialog("The refund transaction has not been processed." & vbCrLf & "Reason: " & msg)
            Try
                frm.ShowDialog()
            Finally
                frm.Dispose()
            End Try

            ' Only the credit panel is hidden; unlike the approved path, pnlButtons is not made
            ' visible here.
            pnlCreditRefund.Visible = False
        Else
            ' The code, the description and the raw result go into one message box; the credit
            ' panel stays open so the operator can retry.
            MessageBox.Show("Error Code: " & PCCharge.GetErrorCode & vbCrLf & "Error Description: " & PCCharge.GetErrorDesc & vbCrLf & PCCharge.GetResult, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Clear()

            PCCharge.DeleteUserFiles()
            PCCharge.Clear()
            TrackData = ""
            Manual = 0
        End If
    End Sub


    ''' <summary>
    ''' Clear empties the card-entry fields and zeroes QuestCount and Tracks, but it leaves
    ''' TrackData and Manual alone, which is why ProcessCredit resets those two itself.
    ''' </summary>
    Private Sub Clear()
        txtCard.Text = ""
        txtissuer.Text = ""
        txtName.Text = ""
        txtExpDate.Text = ""
        txtAmount.Text = ""
        txtTicket.Text = ""
        QuestCount = 0
        Tracks = 0
    End Sub

    ''' <summary>
    ''' The slip is plain text: a centred business header, then a refund block, then a closing
    ''' printer sequence, each part introduced by an ESC character. No return type is declared, so
    ''' the String comes back as Object.
    ''' </summary>
    Function CreateSlip(ByVal custName As String, ByVal cardNum As String, ByVal authCode As String, ByVal transID As Integer, ByVal orderID As Integer, ByVal ticketID As Integer, ByVal total As Decimal, ByVal result As String, ByVal copy As String)

        Dim esc As New Compatibility.VB6.FixedLengthString(1)
        esc.Value = Chr(27)

        ' The same query text is run three times, once per column index; the address parts are
        ' joined in SQL, and the zip code is converted to text of at most five characters.
        SQL = "SELECT restName, address1 + ' ' + address2 AS address1, city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) AS address2 FROM settings_pos"
        Dim business_name As String = Query.SelectString(SQL, 0)
        Dim address1 As String = Query.SelectString(SQL, 1)
        Dim address2 As String = Query.SelectString(SQL, 2)

        Dim ticket As String = esc.Value & "|cA" & esc.Value & "|bC" & business_name & vbCrLf & address1 & vbCrLf & address2 & vbCrLf & vbCrLf

        ' Only the last four characters are kept; for input shorter than four characters,
        ' Substring throws, the empty Catch swallows it, and the value, for example "123", is
        ' printed unchanged after the X's.
        Try
            cardNum = cardNum.Substring(cardNum.Length - 4, 4)
        Catch

        End Try


        ' Format "c" follows the current culture's currency settings, so a total of 25 prints as
        ' $25.00 under en-US.
        ticket = ticket & esc.Value & "|NOrder: REFUND" & vbCrLf & "Status: " & result & vbCrLf & "Card Member: " & custName _
        & vbCrLf & "Card Number: XXXXXXXXXXXX" & cardNum & vbCrLf & "Trans ID: " & transID _
         & vbCrLf & "Amount: " & Format(total, "c") & vbCrLf & vbCrLf

        ticket = ticket & esc.Value & "|fP"
        Return ticket
    End Function

    Private Sub Button220_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button220.Click
        ProcessCredit()
    End Sub

    ''' <summary>
    ''' Scrolls the grid up one row; at index 0 the top row is already showing, so nothing changes.
    ''' </summary>
    Private Sub Button231_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim index As Integer = dgvTakeout.FirstDisplayedScrollingRowIndex
        If index > 0 Then
            dgvTakeout.FirstDisplayedScrollingRowIndex = index - 1
        End If
    End Sub

    ''' <summary>
    ''' Scrolls down one row; FirstDisplayedScrollingRowIndex is -1 when no row is displayed, and
    ''' the guard skips that case.
    ''' </summary>
    Private Sub Button230_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim index As Integer = dgvTakeout.FirstDisplayedScrollingRowIndex
        If index >= 0 Then
            dgvTakeout.FirstDisplayedScrollingRowIndex = index + 1
        End If

    End Sub

    ''' <summary>
    ''' The transfer form opens only if the password dialog returns OK; the Finally block disposes
    ''' that dialog before Exit Sub runs.
    ''' </summary>
    Private Sub btnTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransfer.Click
        Dim frmP As New frmPassword("Transfer tables?", 0, "Main", "transfer", True, "transfer_own")
        frmP.formMain = Me
        frmP.formLogin = formLogin
        Try
            If frmP.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        Finally
            frmP.Dispose()
        End Try

        Dim frm As New frmTableTransfer(managerID)
        frm.formLogin = formLogin
        frm.formMain = Me
        Try
            frm.ShowDialog()
        Finally
            frm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' After validation, the cart is reset and a new unique ID is taken; the seat number then
    ''' climbs until no pending_order row of this order uses it. For example, starting at "2" with
    ''' seats 3 and 4 taken, it tries 3, then 4, and stops at 5.
    ''' </summary>
    Private Sub Button250_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button250.Click
        Dim msg As String = CheckRequired(False)
        Dim i As Integer

        If msg <> "" Then
            Dim frm As New frmDialog(msg)
            Try
                frm.ShowDialog()
            Finally
                frm.Dispose()
            End Try
            Exit Sub
        Else
            pnlCartReset()
            uniqueID = Order.GetUniqueID(My.Settings.terminal)

            If My.Settings.back_cat Then
                pnlOptions.Visible = False
            Else
                PopulateCategory()
            End If
        End If

        i = 0
        Do While i = 0
            ' The button text is added to a number through late-bound conversion, so "2" + 1 gives
            ' 3, which is stored back as "3".
            btnSeat.Text = btnSeat.Text + 1

            SQL = "SELECT unique_id FROM pending_order WHERE seat = '" & btnSeat.Text & "' AND id='" & orderID & "'"
            If Query.SelectInteger(SQL, 0) = 0 Then
                i = 1
            End If
        Loop

    End Sub

    ''' <summary>
    ''' Same flow as the new-seat button but for ticket numbers; in method "L", the ticket it
    ''' settles on is also linked to the current table in tables_orders.
    ''' </summary>
    Private Sub Button253_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button253.Click
        Dim msg As String = CheckRequired(False)
        Dim i As Integer

        If msg <> "" Then
            Dim frm As New frmDialog(msg)
            Try
                frm.ShowDialog()
            Finally
                frm.Dispose()
            End Try
            Exit Sub
        Else
            pnlCartReset()
            uniqueID = Order.GetUniqueID(My.Settings.terminal)

            If My.Settings.back_cat Then
                pnlOptions.Visible = False
            Else
                PopulateCategory()
            End If
        End If

        i = 0
        Do While i = 0
            btnTIcket.Text = btnTIcket.Text + 1

            SQL = "SELECT unique_id FROM pending_order WHERE ticket = '" & btnTIcket.Text & "' AND id = '" & orderID & "'"
            If Query.SelectInteger(SQL, 0) = 0 Then
                i = 1
            End If
        Loop

        If method = "L" Then
            SQL = "INSERT INTO tables_orders (table_id, order_id, ticket_id) VALUES ('" & tableID & "','" & orderID & "','" & btnTIcket.Text & "')"
            Query.NonQuery(SQL)
        End If

    End Sub

    ''' <summary>
    ''' Moves the current item down one ticket, never below 1; in method "L" the table link for the
    ''' target ticket is created first if missing, so every ticket that is used has a tables_orders
    ''' row.
    ''' </summary>
    Private Sub Button255_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button255.Click

        If btnTIcket.Text > 1 Then
            Dim newTicket As Object
            newTicket = btnTIcket.Text
            newTicket = newTicket - 1

            If method = "L" Then
                SQL = "SELECT ticket_id FROM tables_orders WHERE table_id = '" & tableID & "' AND order_id = '" & orderID & "' AND ticket_id = '" & newTicket & "'"
                If Query.SelectInteger(SQL, 0) = 0 Then
                    SQL = "INSERT INTO tables_orders (table_id, order_id, ticket_id) VALUES ('" & tableID & "','" & orderID & "','" & newTicket & "')"
                    Query.NonQuery(SQL)
                End If
            End If

            ticketID = newTicket
            SQL = "UPDATE pending_order SET ticket='" & ticketID & "' WHERE unique_id = '" & uniqueID & "'"
            Query.NonQuery(SQL)

            btnTIcket.Text = newTicket
            btnTicketShow.Text = "Ticket #" & ticketID

        End If
    End Sub

    ''' <summary>
    ''' Moves the current item up one ticket with no upper bound and, unlike the new-ticket button,
    ''' without checking whether pending_order already uses that number.
    ''' </summary>
    Private Sub Button254_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button254.Click
        Dim newTicket As Object
        newTicket = btnTIcket.Text
        newTicket = newTicket + 1

        If method = "L" Then
            SQL = "SELECT ticket_id FROM tables_orders WHERE table_id = '" & tableID & "' AND order_id = '" & orderID & "' AND ticket_id = '" & newTicket & "'"
            If Query.SelectInteger(SQL, 0) = 0 Then
                SQL = "INSERT INTO tables_orders (table_id, order_id, ticket_id) VALUES ('" & tableID & "','" & orderID & "','" & newTicket & "')"
                Query.NonQuery(SQL)
            End If
        End If

        ticketID = newTicket
        SQL = "UPDATE pending_order SET ticket='" & ticketID & "' WHERE unique_id = '" & uniqueID & "'"
        Query.NonQuery(SQL)

        btnTIcket.Text = newTicket
        btnTicketShow.Text = "Ticket #" & ticketID

    End Sub

    ''' <summary>
    ''' The current item's seat is raised by one and saved through Cart.ChangeSeat; no occupancy
    ''' check is made, so items can share a seat.
    ''' </summary>
    Private Sub Button251_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button251.Click
        btnSeat.Text = btnSeat.Text + 1
        Cart.ChangeSeat(uniqueID, btnSeat.Text)

        btnShowSeat.Text = "Seat #" & btnSeat.Text

    End Sub

    ''' <summary>
    ''' Seat numbers never go below 1 through this button.
    ''' </summary>
    Private Sub Button252_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button252.Click
        If btnSeat.Text > 1 Then
            btnSeat.Text = btnSeat.Text - 1
            Cart.ChangeSeat(uniqueID, btnSeat.Text)

            btnShowSeat.Text = "Seat #" & btnSeat.Text
        End If
    End Sub


    ''' <summary>
    ''' Validation runs first; then kitchen_selection picks the mode: "Y" shows the in-form kitchen
    ''' panel, "F" opens a modal kitchen form, and any other value sends the whole order at once.
    ''' </summary>
    Private Sub Button256_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendKit.Click
        Dim msg As String = CheckRequired(False)
        If msg <> "" Then
            Dim frm As New frmDialog(msg)
            Try
                frm.ShowDialog()
            Finally
                frm.Dispose()
            End Try
            Exit Sub
        End If

        showInfo = False


        ' When either override setting is on, every pending row of the order is marked with remove
        ' = 'Y' before it reaches the kitchen.
        If My.Settings.remove_override = True Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "I" Then
            SQL = "UPDATE pending_order SET remove = 'Y' WHERE id = '" & orderID & "'"
            Query.NonQuery(SQL)
        End If

        If My.Settings.kitchen_selection = "Y" Then
            ShowKitchenItems(orderID)
            ShowKitchenOut(orderID)
            kitchenMoving = False
            pnlCartReset()
            pnlKitchen.Visible = True
            pnlKitchen.BringToFront()
            kitchenMovingBack = False
        ElseIf My.Settings.kitchen_selection = "F" Then
            Dim frm As New frmKitchen(orderID)
            frm.formMain = Me
            Try
                frm.ShowDialog()
            Finally
                frm.Dispose()
            End Try

        Else
            SendKitchen(orderID, "")
            pnlCartReset()
            If Query.GetSetting("kitchen_popup", "settings_pos", False, "") = "Y" Then
                Dim frm As New frmDialog("The order has been sent to the kitchen.")
                Try
                    frm.ShowDialog()
                Finally
                    frm.Dispose()
                End Try
            End If

            ' The setting is read again for each test; "S" signs off and "T" opens tables by
            ' simulating those button clicks, and any other value leaves the screen as is.
            If Query.GetSetting("after_send_table", "settings_pos", False, "") = "S" Then
                btnSignOff.PerformClick()
            ElseIf Query.GetSetting("after_send_table", "settings_pos", False, "") = "T" Then
                btnTables.PerformClick()
            End If


        End If

    End Sub

    ''' <summary>
    ''' Acts as a one-shot reset of the moving flag: it stops itself only after clearing a True
    ''' flag, so while moving is False it keeps ticking.
    ''' </summary>
    Private Sub tmrMoving_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMoving.Tick
        If moving = True Then
            moving = False
            tmrMoving.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' When the reprint override is "Y", a password is required; then the stored guest and merchant
    ''' slips for the form-level transID are joined into a single print job.
    ''' </summary>
    Private Sub Button261_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReprint.Click

        If Query.GetSetting("override_credit_reprint", "settings_pos", False, "") = "Y" Then
            Dim frmP As New frmPassword("Reprint credit receipt.", 0, "Main", "credit_reprint", True, "")
            frmP.formLogin = formLogin
            frmP.formMain = Me
            Try
                If frmP.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            Finally
                frmP.Dispose()
            End Try
        End If

        Dim i As Integer
        Dim msg As String
        SQL = "SELECT receipt1, receipt2 FROM orders_credit WHERE trans_id = '" & transID & "'"

        i = 0
        ' An empty message from Printers.Print ends the loop; any other message offers Retry,
        ' which re-reads both slips and prints again, or Cancel, which stops the loop.
        Do While i = 0
            msg = Printers.Print(My.Settings.station_printer, Query.SelectString(SQL, 0) & Query.SelectString(SQL, 1), My.Settings.terminal, "", "Y", 0)
            If msg = "" Then
                i = 1
            Else
                Dim result
                result = MessageBox.Show(msg & vbCrLf & "Retry?", "Print Failed", MessageBoxButtons.RetryCancel)
                If result = System.Windows.Forms.DialogResult.Cancel Then
                    i = 1
                End If
            End If
        Loop
    End Sub

End Class
