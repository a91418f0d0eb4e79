' Handles refunds and a few control-panel buttons on the main form. A refund click checks the
' typed amount against a configured ceiling, adds tax for the chosen tax code, asks for
' confirmation, then branches by tender type. Cash, gift card and check refunds may queue a drawer
' row. A credit refund either goes through the first reachable payment server or is handed to the
' swipe panel. The paths that do not exit early then log the refund, take the amount out of the
' till, record a negative order and may print a receipt, with form-level fields such as SQL,
' refundAmt, taxAmt, refundTotal and type carrying values between these steps.
Imports System.Runtime.Remoting
Imports System.Threading
Imports System.Xml
Imports System.Xml.XPath

Imports DPFP
Imports DPFP.Capture
Imports DPFP.Template

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub btnRefund_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefund.Click
        Dim cash, creditAmt, giftcard, check As Decimal
        ' The checks run in order, so the negative comparison below only sees text that IsNumeric
        ' already accepted.
        If txtAmount.Text = "" Then
            Using msg As New frmDialog("You must enter a amount to be refunded!")
                msg.ShowDialog()
            End Using
            Exit Sub
        ElseIf IsNumeric(txtAmount.Text) = False Then
            Using msg As New frmDialog("You must enter a number amount to be refunded!")
                msg.ShowDialog()
            End Using
            Exit Sub
        ElseIf txtAmount.Text < 0 Then
            Using msg As New frmDialog("Refund has to be positive!")
                msg.ShowDialog()
            End Using
            Exit Sub
        Else
            ' Writes the text back in decimal form, so "5.50" becomes "5.5" before the later
            ' comparisons and inserts read it.
            txtAmount.Text = CDec(txtAmount.Text)
        End If
        ' An amount equal to the refund_amount setting passes; only larger amounts are rejected.
        If txtAmount.Text > Query.GetSettingNum("refund_amount", "settings_pos") Then
            Using msg As New frmDialog("Refund can not be greater than " & Query.GetSettingNum("refund_amount", "settings_pos") & "!")
                msg.ShowDialog()
            End Using
            Exit Sub
        End If

        refundAmt = txtAmount.Text
        SQL = "SELECT taxrate FROM menu_taxcodes WHERE taxcode_name = '" & Query.EscapeString(txtTaxRate.Text) & "'"
        ' taxRate is a whole percentage, and / gives floating division, so a rate of 7 becomes
        ' 0.07.
        Dim taxRate As Integer = Query.SelectInteger(SQL, 0)
        taxAmt = refundAmt * (taxRate / 100)
        ' Rounds tax up to the next cent: 10.05 at 7% is 0.7035, 70.35 cents rounds up to 71, so
        ' taxAmt is 0.71 and refundTotal is 10.76.
        taxAmt = Math.Ceiling(taxAmt * 100) / 100
        refundTotal = refundAmt + taxAmt

        ' Declining here leaves before any order ID is created or any row is written.
        Using msg3 As New frmConfirm("Process refund amount of " & Format(refundTotal, "c") & "?", True, "", "")
            If msg3.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Order As New MELRATRA.Orders(myConnString)
        Dim printer As New MELRATRA.Printer(myConnString)
        ' The order ID is taken before the tender branch, because the credit path builds its
        ' transaction reference from it.
        Dim orderID As Integer = Order.CreateOrderID(My.Settings.terminal)
        If cmbType.Text = "Cash" Then
            type = "CA"
            cash = refundTotal

            ' When refund_cash is Y, a type 'D' row for drawer1 is written to printer_receipts,
            ' stamped in yyyyMMddHHmmss form.
            If Query.GetSetting("refund_cash", "settings_pos", False, "") = "Y" Then
                Dim stamp As String = Format(Now, "yyyyMMddHHmmss")
                SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) VALUES ('" & stamp & "','" & My.Settings.drawer1 & "','D','" & My.Settings.terminal & "')"
                Query.NonQuery(SQL)
            End If

        ElseIf cmbType.Text = "Credit" Then
            type = "CC"
            creditAmt = refundTotal

            If My.Settings.credit_processor = "OCPayment" Then
                Dim response As GalleTia.Response
                Dim paymentAPI As New GalleTia.API()
                Dim connection As Boolean = False
                Dim offlineMode As GalleTia.API.OfflineMode

                ' Servers are tried in terminal order, and the loop stops at the first whose
                ' OpenConn returns True; if none answers, connection stays False.
                SQL = "SELECT server_path, terminal FROM ocpp_servers ORDER BY terminal"
                Try
                    conn = New SqlClient.SqlConnection(myConnString)
                    conn.Open()
                    myCommand = New SqlClient.SqlCommand(SQL, conn)
                    myReader = myCommand.ExecuteReader
                    Do While myReader.Read()
                        paymentAPI.SetServer(myReader.GetString(0), myReader.GetString(1))
                        If paymentAPI.OpenConn() = True Then
                            connection = True
                            Exit Do
                        End If
                    Loop
                    myReader.Close()
                    myCommand.Dispose()
                    conn.Close()
                    conn.Dispose()
                Catch ex As Exception
                    ' A failure while reading the server list is logged and leaves connection
                    ' False, which leads to the "Can't connect" message.
                    ErrorLog.AppEventLog(ex, SQL)
                    conn.Dispose()
                End Try

                ticketID = 1

                If connection = True Then
                    ' offline_credit Y selects Enabled, A selects Auto, and any other value
                    ' selects Disabled.
                    If Query.GetSetting("offline_credit", "settings_pos", False, "") = "Y" Then
                        'Official Offline Mode
                        offlineMode = Global.GalleTia.API.OfflineMode.Enabled
                    ElseIf Query.GetSetting("offline_credit", "settings_pos", False, "") = "A" Then
                        'Automatic Offline Mode
                        offlineMode = Global.GalleTia.API.OfflineMode.Auto
                    Else
                        offlineMode = Global.GalleTia.API.OfflineMode.Disabled
                    End If

                    ' The reference joins orderID, "00" and ticketID, so order 1234 gives
                    ' "1234001". The connection is closed as soon as the response comes back.
                    response = paymentAPI.RefundCard(creditAmt, orderID & "00" & ticketID, offlineMode)
                    paymentAPI.CloseConn()
                    Select Case Trim(response._status)
                        Case "CAPTURED", "APPROVED", "PROCESSED"

                            ' A guest slip and a merchant slip are built from the same response,
                            ' and both are printed and saved on the credit row.
                            Dim slipOne As String = CreateSlip(response._cardHolder, response._last4, response._authCode, response._ocTranID, orderID, ticketID, response._tranAmount, response._status, "GUEST")
                            Dim slipTwo As String = CreateSlip(response._cardHolder, response._last4, response._authCode, response._ocTranID, orderID, ticketID, response._tranAmount, response._status, "MERCHANT")


                            printer.Print(My.Settings.station_printer, slipOne, My.Settings.terminal, "", "Y", 0)
                            printer.Print(My.Settings.station_printer, slipTwo, My.Settings.terminal, "", "Y", 0)
                            TrackData = ""
                            Manual = 0
                            'Long form of datestamp
                            Dim stamp As String = Format(Now, "yyyyMMddHHmmss")

                            ' This success branch logs the pre-tax txtAmount value, while the
                            ' shared path below logs refundTotal.
                            Notifications.SendNotification("refund", CDec(txtAmount.Text), managerID, 0, 0)

                            SQL = "INSERT INTO refunds (timestamp, admin_id, reason, type, amount, terminal) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)"
                            ExecuteParameterized(SQL, Time.returnTimeStamp(Now), CStr(managerID), txtReason.Text, type, txtAmount.Text, My.Settings.terminal)
                            SQL = "INSERT INTO orders_credit (date, amount, approved, trans_id, auth_code,tip_added,receipt1, receipt2, applied) VALUES (@p0, @p1, @p2, @p3, @p4, 'Y', @p5, @p6, 'Y')"
                            ' The row is marked 'R' with the amount refunded, as the batch report
                            ' reads refunds. tip_added and applied are always 'Y'.
                            ExecuteParameterized(SQL, stamp, response._tranAmount, "R", CStr(response._ocTranID), response._authCode, slipOne, slipTwo)

                            'make sure they are clocked in
                            If My.Settings.has_till = True Then
                                ' With has_till on and a till found for this user, the approved
                                ' amount is taken from that till's credit column. Otherwise it is
                                ' taken from the employee till.
                                tillID = Till.GetTillUser(userID, My.Settings.terminal)
                                If tillID <> 0 Then
                                    Till.AddTill(tillID, My.Settings.terminal, userID, 0, -response._tranAmount, 0, 0, 0, 0, 0, 0, 0)
                                Else 'tillID = null
                                    Till.AddEmployeeTill(My.Settings.terminal, userID, 0, -response._tranAmount, 0, 0, 0, 0, 0, 0, 0)
                                End If
                            Else
                                Till.AddEmployeeTill(My.Settings.terminal, userID, 0, -response._tranAmount, 0, 0, 0, 0, 0, 0, 0)
                            End If

                            Dim InvoiceID As String = Order.CreateInvoiceID(My.Settings.terminal)
                            ' The invoice records the refund as negatives, with the approved
                            ' amount in the credit column and the cash, check and gift card
                            ' columns at 0.
                            Order.CreateRefund(InvoiceID, userID, -(refundTotal), 0, -(response._tranAmount), 0, 0, My.Settings.terminal, -(taxAmt), -(refundAmt))

                            Using msg As New frmDialog("The refund transaction has been processed.")
                                msg.ShowDialog()
                            End Using

                            pnlCreditRefund.Visible = False
                            pnlButtons.Visible = True
                            ' Leaves here so the shared logging, till update and receipt below do
                            ' not run a second time for this refund.
                            Exit Sub
                        ' A declined or cancelled refund hides the credit panel and writes nothing
                        ' to the database.
                        Case "NOT CAPTURED", "NOT APPROVED", "CANCELED", "Error"
                            Dim refundMsg As String = response._status
                            Using msg As New frmDialog("The refund transaction has not been processed." & vbNewLine & "Reason: " & refundMsg)
                                msg.ShowDialog()
                            End Using
                            pnlCreditRefund.Visible = False
                            Exit Sub
                        ' Any other status shows its code and text response and leaves without
                        ' recording anything.
                        Case Else
                            'Not Handled as an error, but unknow and should not happen
                            MessageBox.Show("Error Code: " & response._status & vbNewLine & "Error Description: " & response._textResponse, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                    End Select
                Else

                    MessageBox.Show("Can't connect to any OCPP Servers.")
                    Exit Sub
                End If

            ElseIf My.Settings.credit_processor = "PCCharge" Then
                ' For PCCharge the total is moved into the swipe panel and Timer3 is started.
                ' Nothing is recorded in this method on that path.
                txtCreditAmount.Text = refundTotal
                pnlSwipe.Visible = True
                pnlManualBtn.Visible = True
                Timer3.Enabled = True
                pnlCreditRefund.Visible = True
                pnlRefund.Visible = False
                Exit Sub
            End If

        ElseIf cmbType.Text = "Giftcard" Then
            ' Gift card refunds queue the same drawer row as cash, controlled by refund_giftcard.
            type = "GC"
            giftcard = refundTotal
            If Query.GetSetting("refund_giftcard", "settings_pos", False, "") = "Y" Then
                Dim stamp As String = Format(Now, "yyyyMMddHHmmss")
                SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) VALUES ('" & stamp & "','" & My.Settings.drawer1 & "','D','" & My.Settings.terminal & "')"
                Query.NonQuery(SQL)
            End If

        ElseIf cmbType.Text = "Check" Then
            ' Check refunds queue the drawer row when refund_check is Y.
            type = "CK"
            check = refundTotal

            If Query.GetSetting("refund_check", "settings_pos", False, "") = "Y" Then
                Dim stamp As String = Format(Now, "yyyyMMddHHmmss")
                SQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) VALUES ('" & stamp & "','" & My.Settings.drawer1 & "','D','" & My.Settings.terminal & "')"
                Query.NonQuery(SQL)
            End If
        End If

        ' Shared recording for cash, gift card and check, and for credit when the processor is
        ' neither OCPayment nor PCCharge.
        Notifications.SendNotification("refund", CDec(txtAmount.Text), managerID, 0, 0)

        SQL = "INSERT INTO refunds (timestamp, admin_id, reason, type, amount, terminal) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)"
        ExecuteParameterized(SQL, Time.returnTimeStamp(Now), CStr(managerID), txtReason.Text, type, CStr(refundTotal), My.Settings.terminal)

        ' Each tender local starts at 0 and only the matching branch sets one of them, so the till
        ' change affects just that tender's column.
        tillID = Till.GetTillUser(userID, My.Settings.terminal)
        If tillID <> 0 Then
            Till.AddTill(tillID, My.Settings.terminal, userID, -cash, -creditAmt, -check, -giftcard, 0, 0, 0, 0, 0)
        Else 'tillID = null
            Till.AddEmployeeTill(My.Settings.terminal, userID, -cash, -creditAmt, -check, -giftcard, 0, 0, 0, 0, 0)
        End If

        Dim Orders As New MELRATRA.Orders(myConnString)
        ' The receipt text is built before the invoice is created, and it is printed only at the
        ' end.
        Dim receipt As String = Orders.CreateRefundReceipt(refundTotal, cmbType.Text, My.Settings.terminal, managerID, chars)
        Dim receiptPrinter As New MELRATRA.Printer(myConnString)
        pnlRefund.Visible = False
        Dim orderNumber As Integer = Orders.CreateInvoiceID(My.Settings.terminal)
        Orders.CreateRefund(orderNumber, userID, -(refundTotal), -(cash), -(creditAmt), -(check), -(giftcard), My.Settings.terminal, -(taxAmt), -(refundAmt))
        ' The refund reason is stored as notes on the new order row, matched by its invoice
        ' number.
        SQL = "UPDATE orders SET notes = @p0 WHERE invoice_id = @p1"
        ExecuteParameterized(SQL, txtReason.Text, orderNumber)
        txtAmount.Text = ""
        ' When prompt_refund is Y, declining the prompt skips printing. When it is anything else,
        ' the receipt is always printed.
        If Query.GetSetting("prompt_refund", "settings_pos", False, "") = "Y" Then
            Using msg2 As New frmConfirm("Print Refund Receipt?", False, "", "")
                If msg2.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
            End Using
        End If
        receiptPrinter.Print(My.Settings.station_printer, receipt, My.Settings.terminal, "", "Y", 0)
    End Sub

    ''' <summary>
    ''' When override_refund is Y, a manager password is needed first, and any result other than OK
    ''' cancels. The panel then opens with the first tender type selected.
    ''' </summary>
    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIssueRefund.Click
        If Query.GetSetting("override_refund", "settings_pos", False, "") = "Y" Then
            'Refunds Password
            Using msg As New frmPassword("Enter your manager password.", 0, "Main", "refunds", True, "")
                msg.formLogin = formLogin
                msg.formMain = Me
                If msg.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        End If
        cmbType.SelectedIndex = 0
        pnlRefund.Visible = True
    End Sub

    ''' <summary>
    ''' When removal override is on, the current pending order is flagged for removal before the
    ''' control panel opens. Every order-related panel is hidden, and btnCurrentOrder stays visible
    ''' as the way back.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnControlPanel.Click
        If My.Settings.remove_override = True Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "I" Then
            SQL = "UPDATE pending_order SET remove = 'Y' WHERE id = '" & orderID & "'"
            Query.NonQuery(SQL)
        End If
        pnlTips.Visible = False
        pnlTickets.Visible = False
        pnlBarTabs.Visible = False
        pnlCustomer.Visible = False
        pnlTransaction.Visible = False
        pnlView.Visible = False
        pnlDineIn.Visible = False
        pnlRefund.Visible = False
        pnlOrder.Visible = False
        btnSaveOrder.Visible = False
        btnSendForHere.Visible = False
        btnSendDT.Visible = False
        btnSendKit.Visible = False
        btnCurrentOrder.Visible = True
        pnlCart.Visible = False
        pnlOrderType.Visible = False
        pnlTakeoutPending.Visible = False
        pnlDriveThruPending.Visible = False
        pnlDrivePending.Visible = False
        pnlDrivePending.Visible = False
        pnlDelivery.Visible = False
        pnlPendingOrders.Visible = False
        pnlCPanel.Visible = True

    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Resets the cart panel.
        pnlCartReset()
    End Sub

    ''' <summary>
    ''' override_price Y is passed to the price dialog. On OK the cart grid, categories, unique ID
    ''' and the last category's menu are rebuilt so the new price shows.
    ''' </summary>
    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPrice.Click
        Dim override As Boolean = False
        If Query.GetSetting("override_price", "settings_pos", False, "") = "Y" Then
            override = True
        End If
        Using msg As New frmItemPrice(Me, override)
            If msg.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using
        ShowItems(Me.dgvCart, orderID, False, False)
        PopulateCategory()
        uniqueID = Order.GetUniqueID(My.Settings.terminal)
        pnlSubItemPages.Visible = False
        PopulateMenu(lastCatID)
        pnlCartReset()
    End Sub

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPrice.Click


    End Sub

    Private Sub ExecuteParameterized(ByVal commandText As String, ByVal ParamArray values() As Object)
        Using paramConn As New SqlClient.SqlConnection(myConnString)
            Using paramCommand As New SqlClient.SqlCommand(commandText, paramConn)
                For i As Integer = 0 To values.Length - 1
                    ' A Nothing value is bound as an empty string. AddWithValue infers the
                    ' parameter type from each value, so callers pass strings such as
                    ' CStr(managerID).
                    paramCommand.Parameters.AddWithValue("@p" & i, If(values(i), CObj("")))
                Next
                Try
                    paramConn.Open()
                    paramCommand.ExecuteNonQuery()
                Catch ex As Exception
                    ErrorLog.AppEventLog(ex, commandText)
                End Try
            End Using
        End Using
    End Sub

End Class
