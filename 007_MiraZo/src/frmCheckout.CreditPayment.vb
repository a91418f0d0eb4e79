' Takes a credit-card payment on the checkout form. It validates the amount, then either records a
' charge made outside the system or sends it to one of two card processors, chosen by the
' credit_processor setting. Data moves from txtInput, or the balance when the input is empty,
' through optional confirmation dialogs, an optional lookup of a stored authorization, the
' processor call, slip printing and an orders_credit insert, and ends in updated totals and the
' approved or declined panel. The fields balance, credit_paid, paid, authID, transID, reason and
' response are not declared in this method and persist beyond the click, and this form is handed
' to two dialogs. The button is disabled on entry, and most exits enable tmrCooldown instead of
' re-enabling the button directly.
Imports System.Data.SqlClient

Partial Public Class frmCheckout
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Click handler for btnCredit. The amount stays as text in txtInput and is converted
    ''' implicitly wherever it meets a number, so every total below changes by the figure the
    ''' cashier entered. A stored authorization for the order routes the charge to a completion path
    ''' that ends in its own Exit Sub; otherwise a new sale is sent.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal E As System.EventArgs) Handles btnCredit.Click
        ' Disabling the button first keeps a second click from starting another charge while
        ' dialogs or processor calls are still running.
        btnCredit.Enabled = False

        ' With payment_confirm set to "Y", the cashier confirms the amount before anything else.
        ' Any answer but Yes enables the cooldown timer and leaves without touching any total.
        If Query.GetSetting("payment_confirm", "settings_pos", False, "") = "Y" Then
            ' An empty input shows the whole balance, so with a balance of 42.50 and nothing typed
            ' the dialog offers 42.50.
            Using mConfirm As New frmPayConfirm(CDec(If(txtInput.Text = "", CStr(balance), txtInput.Text)), "Credit")
                If mConfirm.ShowDialog = Windows.Forms.DialogResult.Yes Then

                Else
                    tmrCooldown.Enabled = True

                    Exit Sub
                End If
            End Using
        End If

        ' These counters and both result panels are cleared so the outcome of a previous attempt
        ' is not shown while this one runs.
        Tracks = 0
        QuestCount = 0
        pnlApproved.Visible = False
        pnlDeclined.Visible = False

        ' tender is set before validation, so it stays "credit" even when the amount is later
        ' refused.
        tender = "credit"


        ' Quick credit fills an empty input with the whole balance so the remainder can be charged
        ' with one press. The optional quick_credit_cfm dialog is a second confirmation and runs
        ' even if payment_confirm already asked.
        If txtInput.Text = "" And mQuery.GetSetting("quick_credit", "settings_pos", False, "") = "Y" Then
            txtInput.Text = balance
            If mQuery.GetSetting("quick_credit_cfm", "settings_pos", False, "") = "Y" Then
                Using mConfirm As New frmPayConfirm(CDec(txtInput.Text), "Credit")
                    If mConfirm.ShowDialog = Windows.Forms.DialogResult.Yes Then

                    Else
                        tmrCooldown.Enabled = True

                        Exit Sub
                    End If
                End Using
            End If

        End If

        ' Everything below needs a non-empty input; an input that quick credit did not fill ends
        ' at the "Please enter an amount" dialog.
        If txtInput.Text <> "" And Len(txtInput.Text) > 0 Then
            ' The text is compared as a number against the balance plus one cent, so up to a cent
            ' of rounding is tolerated: with a balance of 20.00, 20.005 passes but 20.50 is
            ' refused and the input cleared.
            If txtInput.Text > (Convert.ToDouble(balance) + 0.01) Then
                Using mDialog As New frmDialog("A credit charge can not be made for more than the amount due.")
                    mDialog.ShowDialog()
                End Using
                txtInput.Text = ""
            Else
                ' Zero and negative amounts are refused the same way, and because the input is
                ' cleared the cashier must retype the amount before trying again.
                If txtInput.Text <= 0.0 Then
                    Using mDialog As New frmDialog("A credit charge can not be made for $0.00 or less.")
                        mDialog.ShowDialog()
                    End Using
                    txtInput.Text = ""
                Else
                    ' The credit setting chooses between integrated card processing and the Else
                    ' branch near the end, which only records an amount charged elsewhere.
                    If Query.GetSetting("credit", "settings_pos", False, "") = "Y" Then
                        ' authID is zeroed so a value left from an earlier attempt cannot turn
                        ' this charge into a completion; only the authorization dialog below runs
                        ' before authID is tested.
                        authID = 0

                        ' Any row in orders_credit_auth for this order means a stored
                        ' authorization exists, so frmCredit_Authed is shown with this form passed
                        ' in. Abort re-enables the button directly and leaves; any other result
                        ' continues.
                        SQL = "SELECT null from orders_credit_auth WHERE order_id = " & orderID

                        If Query.NumRows(SQL) > 0 Then
                            Using mAuthed As New frmCredit_Authed(Me)
                                If mAuthed.ShowDialog = Windows.Forms.DialogResult.Abort Then
                                    btnCredit.Enabled = True
                                    Exit Sub
                                End If
                            End Using
                        End If

                        ' A nonzero authID selects the completion path, which charges against that
                        ' authorization and ends at the Exit Sub after the processor branches, so
                        ' the new-sale code never runs for the same click.
                        If authID <> 0 Then
                            ' This branch drives the API object directly; the next branch hands
                            ' the whole exchange to the frmCredit_Charge dialog.
                            If My.Settings.credit_processor = "OCPayment" Then
                                Dim m As New GalleTia.API
                                Dim mResponse As GalleTia.Response
                                Dim mOpenConn As Boolean = False

                                ' Servers are tried in terminal order and the first whose OpenConn
                                ' returns True is kept; later rows are never read. If none opens,
                                ' mOpenConn stays False and the cashier sees the connection
                                ' message.
                                SQL = "SELECT server_path, terminal FROM ocpp_servers ORDER BY terminal"

                                Try

                                    ' conn, myCommand and myReader are not declared in this method
                                    ' and are replaced here on every call.
                                    conn = New SqlConnection(myConnString)
                                    conn.Open()

                                    myCommand = New SqlCommand(SQL, conn)
                                    myReader = myCommand.ExecuteReader
                                    While myReader.Read
                                        ' SetServer is called before OpenConn on each row, so each
                                        ' attempt targets the server path and terminal read on
                                        ' that iteration.
                                        m.SetServer(myReader.GetString(0), myReader.GetString(1))
                                        If m.OpenConn = True Then
                                            mOpenConn = True
                                            tmrCooldown.Enabled = True
                                            Exit While
                                        End If
                                    End While
                                    ' Reader, command and connection are released only after the
                                    ' loop, whether it stopped at an open server or ran out of
                                    ' rows.
                                    myReader.Close()
                                    myCommand.Dispose()
                                    conn.Close()
                                    conn.Dispose()
                                Catch ex As Exception
                                    ' A database failure is logged with the query text and the
                                    ' connection disposed; mOpenConn keeps its value, so a server
                                    ' opened before the failure is still used.
                                    ErrorLog.AppEventLog(ex, SQL)
                                    conn.Dispose()
                                End Try

                                If mOpenConn = True Then
                                    ' The offline_credit setting maps "Y" to Enabled, "A" to Auto
                                    ' and any other value to Disabled.
                                    Dim mOfflineMode As GalleTia.API.OfflineMode

                                    If Query.GetSetting("offline_credit", "settings_pos", False, "") = "Y" Then
                                        mOfflineMode = GalleTia.API.OfflineMode.Enabled
                                    ElseIf Query.GetSetting("offline_credit", "settings_pos", False, "") = "A" Then
                                        mOfflineMode = GalleTia.API.OfflineMode.Auto
                                    Else
                                        mOfflineMode = GalleTia.API.OfflineMode.Disabled
                                    End If

                                    ' The invoice reference joins order and ticket with "00"
                                    ' between them, so order 1234 with ticket 5 becomes "1234005".
                                    ' The stored authorization is passed as text, and the
                                    ' connection is closed as soon as the response returns.
                                    mResponse = m.PreAuthCharge(CDec(txtInput.Text), CStr(orderID) & "00" & CStr(ticketID), mOfflineMode, CStr(authID))
                                    m.CloseConn()

                                    ' The status is trimmed before comparison so padded values
                                    ' still match; CAPTURED and APPROVED both count as approval.
                                    Dim mStatus As String = Trim(mResponse._status)
                                    If mStatus = "CAPTURED" OrElse mStatus = "APPROVED" Then
                                        ' response and transID keep the processor transaction ID
                                        ' after this click ends.
                                        response = mResponse._ocTranID

                                        Dim mPrint As String = ""
                                        Dim mPrint2 As String = ""
                                        Dim mPrintTip As Boolean = True
                                        ' Unless tip_line_always is set, a tip line is printed
                                        ' only when the amount reaches a per-issuer threshold from
                                        ' settings_pos; issuers other than MC, Visa, AMEX and Disc
                                        ' use tip_line_other.
                                        If My.Settings.tip_line_always = False Then
                                            Dim mTipSetting2 As String

                                            Select Case mResponse._issuer.Trim
                                                Case "MC"
                                                    mTipSetting2 = "tip_line_mc"
                                                Case "Visa"
                                                    mTipSetting2 = "tip_line_visa"
                                                Case "AMEX"
                                                    mTipSetting2 = "tip_line_amex"
                                                Case "Disc"
                                                    mTipSetting2 = "tip_line_disc"
                                                Case Else
                                                    mTipSetting2 = "tip_line_other"
                                            End Select

                                            ' _tranAmount is text converted for the comparison.
                                            ' With tip_line_visa at 10 and a Visa amount of 8.50,
                                            ' mPrintTip becomes False, so only guest copies are
                                            ' printed and no receipt prompt appears.
                                            If mResponse._tranAmount < mQuery.GetSettingNum(mTipSetting2, "settings_pos") Then
                                                mPrintTip = False
                                            End If
                                        End If

                                        If mPrintTip = True Then
                                            ' Each receipt_* setting is a copy count; a count of
                                            ' zero skips that slip, since For 1 To 0 never runs.
                                            ' Merchant copies come before guest copies.
                                            For i As Integer = 1 To mQuery.GetSettingNum("receipt_credit_merchant", "settings_pos")
                                                mPrint = CreateSlip(mResponse._cardHolder.Trim, mResponse._last4.Trim, mResponse._authCode, authID, orderID, ticketID,
                                                                        mResponse._tranAmount.Trim, mResponse._status, "MERCHANT", True) & vbCrLf
                                                Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "Y", 0)
                                            Next

                                            ' Combined slips come from CreateSlipDetailed and have
                                            ' their own copy counts, printed after the plain
                                            ' merchant copies.
                                            For i As Integer = 1 To mQuery.GetSettingNum("receipt_credit_combined_merchant", "settings_pos")
                                                mPrint = CreateSlipDetailed(mResponse._cardHolder.Trim, mResponse._last4.Trim, mResponse._authCode, authID, orderID, ticketID,
                                                                            mResponse._tranAmount.Trim, mResponse._status, "MERCHANT", True) & vbCrLf
                                                Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "Y", 0)
                                            Next

                                            For i As Integer = 1 To mQuery.GetSettingNum("receipt_credit_guest", "settings_pos")
                                                ' With prompt_receipt set to "Y", the cashier is
                                                ' asked once per guest copy, and a copy prints only
                                                ' on Yes and only when a station printer is
                                                ' configured.
                                                If mQuery.GetSetting("prompt_receipt", "settings_pos", False, "") = "Y" Then
                                                    Using mConfirm As New frmConfirm("Print Customer Receipt?", False, "", "")
                                                        If mConfirm.ShowDialog = Windows.Forms.DialogResult.Yes Then
                                                            If My.Settings.station_printer <> "" Then
                                                                mPrint = CreateSlip(mResponse._cardHolder.Trim, mResponse._last4.Trim, mResponse._authCode, authID, orderID, ticketID,
                                                                        mResponse._tranAmount.Trim, mResponse._status, "GUEST", True) & vbCrLf
                                                                Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "Y", 0)
                                                            End If
                                                        End If
                                                    End Using
                                                Else
                                                    mPrint = CreateSlip(mResponse._cardHolder.Trim, mResponse._last4.Trim, mResponse._authCode, authID, orderID, ticketID,
                                                                        mResponse._tranAmount.Trim, mResponse._status, "GUEST", True) & vbCrLf
                                                    Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "Y", 0)
                                                End If
                                            Next

                                            ' Combined guest copies follow the same prompt rule as
                                            ' plain guest copies, asking once per copy.
                                            For i As Integer = 1 To mQuery.GetSettingNum("receipt_credit_combined_guest", "settings_pos")
                                                If mQuery.GetSetting("prompt_receipt", "settings_pos", False, "") = "Y" Then
                                                    Using mConfirm As New frmConfirm("Print Customer Receipt?", False, "", "")
                                                        If mConfirm.ShowDialog = Windows.Forms.DialogResult.Yes Then
                                                            If My.Settings.station_printer <> "" Then
                                                                mPrint = CreateSlipDetailed(mResponse._cardHolder.Trim, mResponse._last4.Trim, mResponse._authCode, authID, orderID, ticketID,
                                                                        mResponse._tranAmount.Trim, mResponse._status, "GUEST", True) & vbCrLf
                                                                Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "Y", 0)
                                                            End If
                                                        End If
                                                    End Using
                                                Else
                                                    mPrint = CreateSlipDetailed(mResponse._cardHolder.Trim, mResponse._last4.Trim, mResponse._authCode, authID, orderID, ticketID,
                                                                            mResponse._tranAmount.Trim, mResponse._status, "GUEST", True) & vbCrLf
                                                    Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "Y", 0)
                                                End If
                                            Next
                                        Else
                                            ' Without a tip line, merchant copies are skipped and
                                            ' guest and combined guest copies print with no
                                            ' prompt.
                                            For i As Integer = 1 To mQuery.GetSettingNum("receipt_credit_guest", "settings_pos")
                                                mPrint = CreateSlip(mResponse._cardHolder.Trim, mResponse._last4.Trim, mResponse._authCode, authID, orderID, ticketID,
                                                                    mResponse._tranAmount.Trim, mResponse._status, "GUEST", True) & vbCrLf
                                                Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "Y", 0)
                                            Next

                                            For i As Integer = 1 To mQuery.GetSettingNum("receipt_credit_combined_guest", "settings_pos")
                                                mPrint = CreateSlipDetailed(mResponse._cardHolder, mResponse._last4.Trim, mResponse._authCode, authID, orderID, ticketID,
                                                                            mResponse._tranAmount.Trim, mResponse._status, "GUEST", True) & vbCrLf
                                                Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "Y", 0)
                                            Next
                                        End If

                                        transID = mResponse._ocTranID

                                        Dim mServer As Integer

                                        ' serverID is tested as a Boolean, so any nonzero value
                                        ' credits the charge to that server and zero falls back to
                                        ' the logged-in user from formMain.
                                        If serverID Then
                                            mServer = serverID
                                        Else
                                            mServer = formMain._UserID
                                        End If

                                        ' The timestamp runs from year to second with no
                                        ' separators, a fixed 14-character string that sorts in
                                        ' time order.
                                        Dim mDate As String = Format(Now, "yyyyMMddHHmmss")
                                        Dim mOffline As String = "N"

                                        ' An auth code of "OFFLINE" marks a charge taken in
                                        ' offline mode and is stored as "Y" in the offline column.
                                        If mResponse._authCode = "OFFLINE" Then
                                            mOffline = "Y"
                                        End If

                                        ' trans_id stores the completion's processor transaction
                                        ' ID, as the new-sale path does. receipt1 holds the last
                                        ' slip printed above, and receipt2 is always empty here.
                                        mSQL = "INSERT INTO orders_credit (order_id, invoice_id, date, amount, cardholder, issuer, approved, trans_id, auth_code, user_id, receipt1, receipt2, ocpp_term, offline) VALUES ('" & orderID & "','" & My.Settings.terminal & "','" & mDate & "','" & mQuery.EscapeString(mResponse._tranAmount.Trim) & "','" & mQuery.EscapeString(mResponse._cardHolder) & "','" & mQuery.EscapeString(mResponse._issuer) & "','A','" & mQuery.EscapeString(CStr(mResponse._ocTranID)) & "','" & mQuery.EscapeString(mResponse._authCode) & "','" & mServer & "','" & mQuery.EscapeString(mPrint) & "','" & mQuery.EscapeString(mPrint2) & "','" & mQuery.EscapeString(mResponse._creditTerm) & "','" & mOffline & "')"
                                        mQuery.NonQuery(mSQL)

                                        ' The balance falls by the entered amount, not by the
                                        ' processor's _tranAmount, and credit_paid rises by the
                                        ' same figure before CheckBalance sees the new totals.
                                        pnlApproved.Visible = True
                                        pnlDeclined.Visible = False
                                        balance = balance - txtInput.Text
                                        lblBalance.Text = String.Format("{0:c}", balance)
                                        credit_paid = credit_paid + txtInput.Text

                                        CheckBalance()
                                    ElseIf mStatus = "NOT CAPTURED" OrElse mStatus = "NOT APPROVED" OrElse mStatus = "CANCELED" OrElse mStatus = "DECLINED" OrElse mStatus = "Error" Then
                                        Dim mPrint As String
                                        mPrint = CreateDeclinedSlip(mResponse._cardHolder.Trim, mResponse._last4.Trim, mResponse._textResponse & " " & mResponse._authCode, mResponse._ocTranID, orderID, ticketID, mResponse._status)
                                        ' Declined slips pass "N" as the fifth print argument,
                                        ' where approved slips pass "Y".
                                        Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "N", 0)
                                        lblDeclined.Text = mResponse._status
                                        reason = mResponse._textResponse & " " & mResponse._authCode
                                        If reason.Trim = "" Then
                                            reason = mResponse._textResponse
                                        End If
                                        lblReason.Text = reason
                                        pnlDeclined.Visible = True
                                        lblReason.Visible = True
                                        pnlApproved.Visible = False
                                    Else
                                        ' Any other status is shown as status plus auth code, with
                                        ' the text response as the reason, and still prints a
                                        ' declined slip. The reason field is left unchanged on
                                        ' this branch.
                                        lblReason.Text = mResponse._textResponse
                                        lblDeclined.Text = mResponse._status & " " & mResponse._authCode
                                        lblReason.Visible = True

                                        Dim mPrint As String
                                        mPrint = CreateDeclinedSlip(mResponse._cardHolder, mResponse._last4, mResponse._textResponse & " " & mResponse._authCode, mResponse._ocTranID, orderID, ticketID, mResponse._status)
                                        Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "N", 0)
                                        pnlDeclined.Visible = True
                                        pnlApproved.Visible = False
                                    End If

                                    ' The cooldown timer is enabled whether the charge was
                                    ' approved or declined, and the next branch enables it when no
                                    ' server could be reached.
                                    tmrCooldown.Enabled = True
                                Else
                                    tmrCooldown.Enabled = True
                                    MessageBox.Show("Can't connect to any OCPP Servers.")
                                End If

                            ElseIf My.Settings.credit_processor = "PCCharge" Then
                                ' The dialog gets the amount, order, ticket, server, gratuity, the
                                ' sum of all payments so far, the balance and the stored
                                ' authorization, plus the main and checkout forms through the
                                ' initializer. It runs the processor exchange itself, and this
                                ' form reacts only to OK or Cancel.
                                Using mCharge As New frmCredit_Charge(CDec(txtInput.Text), orderID, ticketID, serverID, gratuity, cash_paid + credit_paid + giftcard_paid + check_paid, balance, authID) With {.formMain = formMain, .formCheckout = Me}
                                    mCharge.ShowDialog()
                                    If mCharge.DialogResult = Windows.Forms.DialogResult.OK Then
                                        ' On OK this path raises paid as well as credit_paid and
                                        ' lowers the balance, each by the entered amount.
                                        pnlApproved.Visible = True
                                        pnlDeclined.Visible = False
                                        balance = balance - txtInput.Text
                                        lblBalance.Text = String.Format("{0:c}", balance)
                                        credit_paid = credit_paid + txtInput.Text
                                        paid = paid + txtInput.Text
                                        CheckBalance()
                                    ElseIf mCharge.DialogResult = Windows.Forms.DialogResult.Cancel Then
                                        ' On Cancel the declined panel shows the reason field as
                                        ' it stands; this method does not assign it on this path.
                                        lblReason.Text = reason
                                        pnlDeclined.Visible = True
                                        pnlApproved.Visible = False
                                    End If
                                End Using

                                tmrCooldown.Enabled = True
                            End If
                            ' Leaving here keeps a completed authorization from also running the
                            ' new-sale code below.
                            Exit Sub
                        End If

                        ' The new-sale path repeats the completion steps with ChargeCard instead
                        ' of a charge against authID. Its slips print the processor transaction ID
                        ' where the completion path prints authID.
                        If My.Settings.credit_processor = "OCPayment" Then
                            Dim m As New GalleTia.API
                            Dim mResponse As GalleTia.Response
                            Dim mOpenConn As Boolean = False

                            ' This is the same first-reachable-server search as the completion
                            ' path.
                            SQL = "SELECT server_path, terminal FROM ocpp_servers ORDER BY terminal"

                            Try

                                conn = New SqlConnection(myConnString)
                                conn.Open()

                                myCommand = New SqlCommand(SQL, conn)
                                myReader = myCommand.ExecuteReader
                                While myReader.Read
                                    m.SetServer(myReader.GetString(0), myReader.GetString(1))
                                    If m.OpenConn = True Then
                                        mOpenConn = True
                                        tmrCooldown.Enabled = True
                                        Exit While
                                    End If
                                End While
                                myReader.Close()
                                myCommand.Dispose()
                                conn.Close()
                                conn.Dispose()
                            Catch ex As Exception
                                ErrorLog.AppEventLog(ex, SQL)
                                conn.Dispose()
                            End Try

                            If mOpenConn = True Then
                                Dim mOfflineMode As GalleTia.API.OfflineMode

                                If Query.GetSetting("offline_credit", "settings_pos", False, "") = "Y" Then
                                    mOfflineMode = GalleTia.API.OfflineMode.Enabled
                                ElseIf Query.GetSetting("offline_credit", "settings_pos", False, "") = "A" Then
                                    mOfflineMode = GalleTia.API.OfflineMode.Auto
                                Else
                                    mOfflineMode = GalleTia.API.OfflineMode.Disabled
                                End If

                                ' The invoice reference has the same order-"00"-ticket form as the
                                ' completion path, and no authorization argument is passed.
                                mResponse = m.ChargeCard(CDec(txtInput.Text), CStr(orderID) & "00" & CStr(ticketID), mOfflineMode)
                                m.CloseConn()

                                ' A duplicate-transaction error whose transaction ID is not yet in
                                ' orders_credit is replaced by the response stored under that ID,
                                ' so a charge the processor already holds gets recorded instead of
                                ' reported. If the ID is already recorded, the error response
                                ' stays and is shown below as a decline.
                                If Trim(mResponse._status) = "ERROR" And mResponse._textResponse = "Duplicate Transaction" Then
                                    Dim mSQL As String = "SELECT null FROM [orders_credit] WHERE [trans_id] = '" & mQuery.EscapeString(mResponse._transID) & "'"
                                    If Query.NumRows(mSQL) = 0 Then
                                        mResponse = m.GetResponseByTransID(mResponse._transID)
                                    End If
                                End If

                                Dim mStatus As String = Trim(mResponse._status)
                                ' Approval handling, slip printing, the tip-line threshold and the
                                ' copy counts mirror the completion path.
                                If mStatus = "CAPTURED" OrElse mStatus = "APPROVED" Then
                                    response = mResponse._ocTranID

                                    Dim mPrint As String = ""
                                    Dim mPrint2 As String = ""
                                    Dim mPrintTip As Boolean = True
                                    If My.Settings.tip_line_always = False Then
                                        Dim mTipSetting2 As String

                                        Select Case mResponse._issuer.Trim
                                            Case "MC"
                                                mTipSetting2 = "tip_line_mc"
                                            Case "Visa"
                                                mTipSetting2 = "tip_line_visa"
                                            Case "AMEX"
                                                mTipSetting2 = "tip_line_amex"
                                            Case "Disc"
                                                mTipSetting2 = "tip_line_disc"
                                            Case Else
                                                mTipSetting2 = "tip_line_other"
                                        End Select

                                        If mResponse._tranAmount < mQuery.GetSettingNum(mTipSetting2, "settings_pos") Then
                                            mPrintTip = False
                                        End If
                                    End If

                                    If mPrintTip = True Then
                                        For i As Integer = 1 To mQuery.GetSettingNum("receipt_credit_merchant", "settings_pos")
                                            ' The processor transaction ID fills the argument
                                            ' where the completion path passes authID.
                                            mPrint = CreateSlip(mResponse._cardHolder.Trim, mResponse._last4.Trim, mResponse._authCode, mResponse._ocTranID, orderID, ticketID,
                                                                mResponse._tranAmount.Trim, mResponse._status, "MERCHANT", True) & vbCrLf
                                            Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "Y", 0)
                                        Next

                                        For i As Integer = 1 To mQuery.GetSettingNum("receipt_credit_combined_merchant", "settings_pos")
                                            mPrint = CreateSlipDetailed(mResponse._cardHolder.Trim, mResponse._last4.Trim, mResponse._authCode, mResponse._ocTranID, orderID, ticketID,
                                                                        mResponse._tranAmount.Trim, mResponse._status, "MERCHANT", True) & vbCrLf
                                            Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "Y", 0)
                                        Next

                                        For i As Integer = 1 To mQuery.GetSettingNum("receipt_credit_guest", "settings_pos")
                                            If mQuery.GetSetting("prompt_receipt", "settings_pos", False, "") = "Y" Then
                                                Using mConfirm As New frmConfirm("Print Customer Receipt?", False, "", "")
                                                    If mConfirm.ShowDialog = Windows.Forms.DialogResult.Yes Then
                                                        If My.Settings.station_printer <> "" Then
                                                            mPrint = CreateSlip(mResponse._cardHolder.Trim, mResponse._last4.Trim, mResponse._authCode, mResponse._ocTranID, orderID, ticketID,
                                                                                mResponse._tranAmount.Trim, mResponse._status, "GUEST", True) & vbCrLf
                                                            Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "Y", 0)
                                                        End If
                                                    End If
                                                End Using
                                            Else
                                                mPrint = CreateSlip(mResponse._cardHolder.Trim, mResponse._last4.Trim, mResponse._authCode, mResponse._ocTranID, orderID, ticketID,
                                                                    mResponse._tranAmount.Trim, mResponse._status, "GUEST", True) & vbCrLf
                                                Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "Y", 0)
                                            End If
                                        Next

                                        For i As Integer = 1 To mQuery.GetSettingNum("receipt_credit_combined_guest", "settings_pos")
                                            If mQuery.GetSetting("prompt_receipt", "settings_pos", False, "") = "Y" Then
                                                Using mConfirm As New frmConfirm("Print Customer Receipt?", False, "", "")
                                                    If mConfirm.ShowDialog = Windows.Forms.DialogResult.Yes Then
                                                        If My.Settings.station_printer <> "" Then
                                                            mPrint = CreateSlipDetailed(mResponse._cardHolder.Trim, mResponse._last4.Trim, mResponse._authCode, mResponse._ocTranID, orderID, ticketID,
                                                                                        mResponse._tranAmount.Trim, mResponse._status, "GUEST", True) & vbCrLf
                                                            Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "Y", 0)
                                                        End If
                                                    End If
                                                End Using
                                            Else
                                                mPrint = CreateSlipDetailed(mResponse._cardHolder.Trim, mResponse._last4.Trim, mResponse._authCode, mResponse._ocTranID, orderID, ticketID,
                                                                        mResponse._tranAmount.Trim, mResponse._status, "GUEST", True) & vbCrLf
                                                Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "Y", 0)
                                            End If
                                        Next
                                    Else
                                        For i As Integer = 1 To mQuery.GetSettingNum("receipt_credit_guest", "settings_pos")
                                            mPrint = CreateSlip(mResponse._cardHolder.Trim, mResponse._last4.Trim, mResponse._authCode, mResponse._ocTranID, orderID, ticketID,
                                                                mResponse._tranAmount.Trim, mResponse._status, "GUEST", True) & vbCrLf
                                            Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "Y", 0)
                                        Next

                                        For i As Integer = 1 To mQuery.GetSettingNum("receipt_credit_combined_guest", "settings_pos")
                                            mPrint = CreateSlipDetailed(mResponse._cardHolder, mResponse._last4.Trim, mResponse._authCode, mResponse._ocTranID, orderID, ticketID,
                                                                        mResponse._tranAmount.Trim, mResponse._status, "GUEST", True) & vbCrLf
                                            Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "Y", 0)
                                        Next
                                    End If

                                    transID = mResponse._ocTranID

                                    Dim mServer As Integer

                                    If serverID Then
                                        mServer = serverID
                                    Else
                                        mServer = formMain._UserID
                                    End If

                                    Dim mDate As String = Format(Now, "yyyyMMddHHmmss")
                                    Dim mOffline As String = "N"

                                    If mResponse._authCode = "OFFLINE" Then
                                        mOffline = "Y"
                                    End If

                                    ' This insert matches the completion insert. receipt1 holds
                                    ' the last slip printed, or an empty string when every copy
                                    ' count is zero.
                                    mSQL = "INSERT INTO orders_credit (order_id, invoice_id, date, amount, cardholder, issuer, approved, trans_id, auth_code, user_id, receipt1, receipt2, ocpp_term, offline) VALUES ('" & orderID & "','" & My.Settings.terminal & "','" & mDate & "','" & mQuery.EscapeString(mResponse._tranAmount.Trim) & "','" & mQuery.EscapeString(mResponse._cardHolder) & "','" & mQuery.EscapeString(mResponse._issuer) & "','A','" & mQuery.EscapeString(CStr(mResponse._ocTranID)) & "','" & mQuery.EscapeString(mResponse._authCode) & "','" & mServer & "','" & mQuery.EscapeString(mPrint) & "','" & mQuery.EscapeString(mPrint2) & "','" & mQuery.EscapeString(mResponse._creditTerm) & "','" & mOffline & "')"
                                    mQuery.NonQuery(mSQL)

                                    pnlApproved.Visible = True
                                    pnlDeclined.Visible = False
                                    ' The balance and credit_paid change by the entered amount
                                    ' before CheckBalance runs.
                                    balance = balance - txtInput.Text
                                    lblBalance.Text = String.Format("{0:c}", balance)
                                    credit_paid = credit_paid + txtInput.Text

                                    CheckBalance()
                                ElseIf mStatus = "NOT CAPTURED" OrElse mStatus = "NOT APPROVED" OrElse mStatus = "CANCELED" OrElse mStatus = "DECLINED" OrElse mStatus = "Error" Then
                                    Dim mPrint As String
                                    mPrint = CreateDeclinedSlip(mResponse._cardHolder.Trim, mResponse._last4.Trim, mResponse._textResponse & " " & mResponse._authCode, mResponse._ocTranID, orderID, ticketID, mResponse._status)
                                    Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "N", 0)
                                    lblDeclined.Text = mResponse._status
                                    reason = mResponse._textResponse & " " & mResponse._authCode
                                    If reason.Trim = "" Then
                                        reason = mResponse._textResponse
                                    End If
                                    lblReason.Text = reason
                                    pnlDeclined.Visible = True
                                    lblReason.Visible = True
                                    pnlApproved.Visible = False
                                Else
                                    lblReason.Text = mResponse._textResponse
                                    lblDeclined.Text = mResponse._status & " " & mResponse._authCode
                                    lblReason.Visible = True

                                    Dim mPrint As String
                                    mPrint = CreateDeclinedSlip(mResponse._cardHolder, mResponse._last4, mResponse._textResponse & " " & mResponse._authCode, mResponse._ocTranID, orderID, ticketID, mResponse._status)
                                    Printers.Print(My.Settings.station_printer, mPrint, My.Settings.terminal, "", "N", 0)
                                    pnlDeclined.Visible = True
                                    pnlApproved.Visible = False
                                End If

                                tmrCooldown.Enabled = True
                            Else
                                tmrCooldown.Enabled = True
                                MessageBox.Show("Can't connect to any OCPP Servers.")
                            End If
                        ElseIf My.Settings.credit_processor = "PCCharge" Then
                            ' New sales through the charge dialog pass 0 as the authorization.
                            Using mCharge As New frmCredit_Charge(CDec(txtInput.Text), orderID, ticketID, serverID, gratuity, cash_paid + credit_paid + giftcard_paid + check_paid, balance, 0) With {.formMain = formMain, .formCheckout = Me}
                                mCharge.ShowDialog()
                                If mCharge.DialogResult = Windows.Forms.DialogResult.OK Then
                                    pnlApproved.Visible = True
                                    pnlDeclined.Visible = False
                                    balance = balance - txtInput.Text
                                    lblBalance.Text = String.Format("{0:c}", balance)
                                    credit_paid = credit_paid + txtInput.Text

                                    ' With tip_after_credit set to "Y", a tip is asked for right
                                    ' after approval, and the number pad writes into txtTip.
                                    ' Cancel skips the tip but still reaches CheckBalance.
                                    If Query.GetSetting("tip_after_credit", "settings_pos", False, "") = "Y" Then
                                        Using mNumPad As New frmNumPad("Enter Tip Amount", True, True) With {.textBox = Me.txtTip}
                                            If mNumPad.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                                                ' The charged amount is read by transID, which this
                                                ' path does not assign, so the lookup relies on
                                                ' transID already holding the transaction for this
                                                ' charge.
                                                SQL = "SELECT amount FROM orders_credit WHERE trans_id = " & transID

                                                ' The tip is checked as a percentage of the charge:
                                                ' a tip of 12 on 40 is 30 percent, which with
                                                ' tip_percentage_over at 25 requires a password for
                                                ' all_tips. Refusing it enables the cooldown and
                                                ' leaves after balance and credit_paid were already
                                                ' changed, and CheckBalance does not run.
                                                If (Me.txtTip.Text / Convert.ToDouble(Query.SelectDecimal(SQL, 0))) * 100 > Query.GetSettingNum("tip_percentage_over", "settings_pos") Then
                                                    Using mPassword As New frmPassword("Enter tip of " & Me.txtTip.Text & "?", 0, "main", "all_tips", True, "") With {.formLogin = formMain.formLogin, .formMain = formMain}
                                                        If mPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then
                                                            tmrCooldown.Enabled = True
                                                            Exit Sub
                                                        End If
                                                    End Using
                                                End If

                                                If My.Settings.credit_processor = "OCPayment" Then

                                                ElseIf My.Settings.credit_processor = "PCCharge" Then
                                                    ' Connection details and the user come from
                                                    ' application settings. The PccSysExists check ends
                                                    ' the method with an error message when it is True.
                                                    With PCCharge
                                                        ' Once you have established which PCCharge functions you are allowed to call, in this case pccsys.dll,
                                                        ' you run your code here.
                                                        .Path = My.Settings.pccharge_path
                                                        .IPAddress = My.Settings.pccharge_ip
                                                        .Port = My.Settings.pccharge_port
                                                        If .PccSysExists Then
                                                            ' Pccsys is not running, please tell the user to fix it.
                                                            MessageBox.Show("PCCharge not running", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                            tmrCooldown.Enabled = True
                                                            Exit Sub
                                                        End If

                                                        ' The request fields are filled from settings and
                                                        ' fixed values, and Send is called only after every
                                                        ' field is assigned, including the sale reference
                                                        ' and the tip.
                                                        .User = My.Settings.pccharge_user
                                                        .Command = "13"
                                                        .TimeOut = My.Settings.pccharge_timeout
                                                        .Multi = My.Settings.pccharge_multi
                                                        .PrintReceipts = "0"

                                                        ' TroutD carries transID to name the sale being
                                                        ' tipped. The tip is rounded through currency
                                                        ' formatting, so an entry of 12.349 is sent as
                                                        ' 12.35.
                                                        .TroutD = transID
                                                        .GratuityAmount = CDec(Format(CDec(Me.txtTip.Text), "c"))

                                                        .XMLtran = True

                                                        .Send()

                                                        Dim mResult As String = Trim(.GetResult)

                                                        ' Only the exact result "GRATUITY ADDED" counts as
                                                        ' success. Any other result shows the result, error
                                                        ' code and description, and nothing is written to
                                                        ' the till or to orders_credit.
                                                        If mResult = "GRATUITY ADDED" Then
                                                            Dim mtipAddedbyUsr As Integer
                                                            Dim mtipAddedTillOrder As Integer
                                                            Dim mtipAddedTill As Integer

                                                            ' Both lookups read column index 1 of the row
                                                            ' matched by transID, the same zero-based indexing
                                                            ' the tip_added, tip and user_id reads use below.
                                                            ' The first yields user_id and the second fee_group,
                                                            ' which becomes the last till argument.
                                                            SQL = "SELECT invoice_id, user_id FROM orders_credit WHERE trans_id = '" & CStr(transID) & "'"
                                                            mtipAddedTill = Query.SelectInteger(SQL, 1)

                                                            SQL = "SELECT invoice_id, fee_group FROM orders_credit WHERE trans_id = " & transID
                                                            mtipAddedTillOrder = Query.SelectInteger(SQL, 1)

                                                            ' The current user's till on this terminal comes
                                                            ' from GetTillUser, and zero counts as no till in
                                                            ' the test below.
                                                            mtipAddedbyUsr = Till.GetTillUser(formMain._UserID, My.Settings.terminal)

                                                            ' The tip goes to the current user's till when that
                                                            ' user has one and either always_till is on, or
                                                            ' group_till is "N" and the charge's user also has a
                                                            ' nonzero till here. Otherwise it is booked as
                                                            ' untilled for the charge's user.
                                                            If (mtipAddedbyUsr <> 0 And ((My.Settings.always_till = True) Or ((Query.GetSetting("group_till", "settings_pos", False, "") = "N") And Till.GetTillUser(mtipAddedTill, My.Settings.terminal)))) Then

                                                                SQL = "SELECT tip_added, tip, user_id FROM orders_credit WHERE trans_id = '" & CStr(transID) & "'"

                                                                ' When a tip was already added, only the difference
                                                                ' is booked: a previous tip of 5 raised to 8 adds 3.
                                                                ' Otherwise the whole tip is booked.
                                                                If Query.SelectString(SQL, 0) = "Y" Then
                                                                    Till.AddTipsTill(mtipAddedbyUsr, Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, Me.txtTip.Text - Convert.ToDouble(Query.SelectDecimal(SQL, 1)), 0, 0, False, mtipAddedTillOrder)
                                                                Else
                                                                    Till.AddTipsTill(mtipAddedbyUsr, Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, CDec(Me.txtTip.Text), 0, 0, False, mtipAddedTillOrder)
                                                                End If
                                                            Else

                                                                SQL = "SELECT tip_added, tip, user_id FROM orders_credit WHERE trans_id = '" & CStr(transID) & "'"

                                                                ' Untilled tips use the same difference rule,
                                                                ' reading the earlier tip and the charge's user from
                                                                ' the same row.
                                                                If Query.SelectString(SQL, 0) = "Y" Then
                                                                    Till.AddTipsUntilled(Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, Me.txtTip.Text - Convert.ToDouble(Query.SelectDecimal(SQL, 1)), 0, 0, 0, False, mtipAddedTillOrder)
                                                                Else
                                                                    Till.AddTipsUntilled(Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, CDec(Me.txtTip.Text), 0, 0, 0, False, mtipAddedTillOrder)
                                                                End If
                                                            End If

                                                            ' Setting tip_added and storing the new tip makes a
                                                            ' later adjustment of the same charge book only the
                                                            ' change.
                                                            SQL = "UPDATE orders_credit SET tip_added = 'Y', tip = '" & CDec(Format(CDec(txtTip.Text), "c")) & "' WHERE trans_id = '" & CStr(transID) & "'"
                                                            Query.NonQuery(SQL)
                                                            Query.NonQuery(SQL)

                                                            Using mDialog As New frmDialog("The tip has been added to the transaction.")
                                                                mDialog.ShowDialog()
                                                            End Using

                                                            ' Clearing txtTip and transID after success keeps a
                                                            ' later tip from being applied to this sale again.
                                                            txtTip.Text = ""
                                                            transID = 0
                                                        Else
                                                            If mResult = "SALE NOT FOUND" OrElse mResult = "ERROR" Then
                                                                Using mDialog As New frmDialog(.GetResult & " - Tip NOT Added." & ControlChars.NewLine & "Error Code: " & .GetErrorCode & ControlChars.NewLine & .GetErrorDesc)
                                                                    mDialog.ShowDialog()
                                                                End Using
                                                            Else
                                                                Using mDialog As New frmDialog(.GetResult & " - Tip NOT Added." & ControlChars.NewLine & "Error Code: " & .GetErrorCode & ControlChars.NewLine & .GetErrorDesc)
                                                                    mDialog.ShowDialog()
                                                                End Using
                                                            End If
                                                        End If

                                                        ' User files are deleted and the object cleared
                                                        ' after both success and failure results, but not
                                                        ' when the PccSysExists check leaves early.
                                                        .DeleteUserFiles()
                                                        .Clear()
                                                    End With
                                                End If
                                            End If
                                        End Using
                                    End If

                                    ' CheckBalance runs after the tip step on every OK result that
                                    ' did not leave at the password check.
                                    CheckBalance()
                                ElseIf mCharge.DialogResult = Windows.Forms.DialogResult.Cancel Or mCharge.DialogResult = Windows.Forms.DialogResult.Abort Then
                                    lblReason.Text = reason
                                    pnlDeclined.Visible = True
                                    pnlApproved.Visible = False

                                    ' A "Duplicate Trans" reason with credit_dups set to "Y" warns
                                    ' the cashier and sets allow_batch to 'N' on every
                                    ' settings_pos row, since the update has no WHERE clause. It
                                    ' then emails the time, action and amount, with the restName
                                    ' setting in the subject.
                                    If reason = "Duplicate Trans" And Query.GetSetting("credit_dups", "settings_pos", False, "") = "Y" Then
                                        Using mDialog As New frmDialog("This transaction could result in a duplicate transaction.  Please contact BelriVik.com support before performing the credit card batch.")
                                            mDialog.ShowDialog()
                                        End Using

                                        SQL = "UPDATE settings_pos SET allow_batch = 'N'"
                                        Query.NonQuery(SQL)

                                        Dim mBody As String = ""

                                        mBody = "--------------------------------------" & vbCrLf &
                                                "Date:                    " & Now & vbCrLf &
                                                "Action Performed:        Duplicate Transaction" & vbCrLf &
                                                "Amount:                  " & CDec(txtInput.Text) & vbCrLf &
                                                "--------------------------------------"

                                        Dim mSubject As String = "Duplicate Transaction @ " & Query.GetSetting("restName", "settings_pos", False, "")

                                        Dim mNotifications As New MELRATRA.Notifications(MELRATRA.Security.returnConnStr(""))

                                        mNotifications.SendEmail(mBody, "info@belrivik.com", mSubject)

                                    End If
                                End If
                            End Using
                        End If
                    Else
                        ' With integrated credit off, no processor is contacted: credit_paid, paid
                        ' and balance change by the entered amount, ShowItems refreshes the order
                        ' and the input is cleared before CheckBalance.
                        credit_paid = credit_paid + txtInput.Text
                        paid = paid + txtInput.Text
                        balance = balance - txtInput.Text
                        lblBalance.Text = String.Format("{0:c}", balance)
                        ShowItems(orderID, prefix)
                        txtInput.Text = ""
                        CheckBalance()
                    End If
                End If
            End If

        Else
            ' Reached only when the input is still empty after the quick-credit step.
            Using mDialog As New frmDialog("Please enter an amount.")
                mDialog.ShowDialog()
            End Using
        End If

        ' The final cooldown covers every path that reaches the end, including refused amounts,
        ' new sales and manual entries.
        tmrCooldown.Enabled = True
    End Sub
End Class
