Imports System.Data.SqlClient
Imports MELRATRA

Public Class frmCredit_Charge

    Private processing As Boolean
    Private mAmount As Decimal
    Private mOrderID As Integer
    Public formMain As frmMain
    Public formCheckout As frmCheckout
    Private mSQL As String
    Private mQuery As New Query(Security.returnConnStr(""))
    Private Printers As New Printer(Security.returnConnStr(""))
    Private response As Integer = 0
    Private mTicketID As Integer
    Private mServerID As Integer
    Private mGratuity As Boolean
    Private mConnString As String = Security.returnConnStr("")
    Private mConn As SqlConnection
    Private mCommand As SqlCommand
    Private mReader As SqlDataReader
    Private mAmtPaid, mPreBalance As Decimal
    Private mTroutID As Integer
    Private Tracks As Integer = 0
    Private QuestCount As Integer = 0
    Private TrackData As String
    Private Manual As String

    ''' <summary>
    ''' Clicking the name box opens the on-screen keyboard only when the onscreen_keyboard setting
    ''' is on. The dialog is handed the clicked text box through its textBox property, so it edits
    ''' that box directly, and it is disposed when it closes.
    ''' </summary>
    Private Sub txtEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.Click
        If My.Settings.onscreen_keyboard Then
            Using formKeyboard As New frmKeyboard
                formKeyboard.textBox = sender
                formKeyboard.ShowDialog()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the expiry, zip code and card number boxes, but these get the numeric pad
    ''' instead of the full keyboard, again only when onscreen_keyboard is on.
    ''' </summary>
    Private Sub txtEnterNum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExpDate.Click, txtZipcode.Click, txtCard.Click
        If My.Settings.onscreen_keyboard Then
            Using formNumPad As New frmNumPad("", False, False)
                formNumPad.textBox = sender
                formNumPad.ShowDialog()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Stores the charge amount, order and ticket ids, the optional server override, the gratuity
    ''' flag and the earlier payment and balance figures that the detailed slip prints. A nonzero
    ''' trout_id makes the Load handler start tmrTrout, so the form resubmits that transaction
    ''' instead of waiting for a swipe.
    ''' </summary>
    Public Sub New(ByVal amount As Decimal, ByVal orderID As Integer, ByVal ticketID As Integer, ByVal serverID As Integer, _
                   ByVal gratuity As Boolean, ByVal amtPaid As Decimal, ByVal preBalance As Decimal, Optional ByVal trout_id As Integer = 0)

        InitializeComponent()

        mAmount = amount
        mOrderID = orderID
        mTicketID = ticketID
        mServerID = serverID
        mGratuity = gratuity
        mAmtPaid = amtPaid
        mPreBalance = preBalance
        ' Both swipe counters start at zero so the first keystroke from the reader begins a fresh
        ' count in txtCard_KeyPress.
        Tracks = 0
        QuestCount = 0
        lblCredit.Text = "Please Swipe Card"
        ' The timeout interval is read once, here, from the credit_timeout setting. The timer is
        ' only enabled inside ProcessCredit and is stopped once Send returns; if it ticks first,
        ' tmrTimeout_Tick prints a timeout slip and cancels the form.
        tmrTimeout.Interval = mQuery.GetSettingNum("credit_timeout", "settings_pos")
        mTroutID = trout_id 'For resubmits to processing

    End Sub

    ''' <summary>
    ''' Runs while the form waits for a swipe and keeps focus on txtCard, so the keystrokes the card
    ''' reader sends land there and reach txtCard_KeyPress. It is switched off for manual entry and
    ''' while a charge is processing.
    ''' </summary>
    Private Sub tmrInput_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrInput.Tick

        'Stop the scan from pulling focus (focus has to be lost and regained for the Track1Data to be populated)
        If Not txtCard.Focused Then txtCard.Focus()

    End Sub

    ''' <summary>
    ''' Switches from swipe mode to manual entry. The focus timer is stopped first, or it would keep
    ''' pulling focus back to txtCard while the operator types in the other boxes. The amount is
    ''' prefilled and Button27 becomes the Enter-key target, so pressing Enter submits the manual
    ''' charge.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        tmrInput.Enabled = False
        pnlPCCharge.Visible = True
        Me.AcceptButton = Button27
        txtAmount.Text = mAmount

        pnlCredit.Visible = False
        pnlManualBtn.Visible = False

    End Sub

    ''' <summary>
    ''' The card reader types the card as keystrokes. '%' starts track 1 and means two tracks are
    ''' coming, ';' starts track 2, and every '?' is an end sentinel that gets counted. Parsing
    ''' starts on the last expected sentinel: the second '?' for a two-track swipe, or the first one
    ''' when no '%' was seen. Either start sentinel also starts tmrReset, which gives up on a swipe
    ''' that never finishes.
    ''' </summary>
    Private Sub txtCard_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCard.KeyPress
        ' Any runtime error in this handler jumps to L0. That includes errors raised inside
        ' GetParseData and ProcessCredit when they are called from here.
        On Error GoTo L0
        If e.KeyChar = Chr(37) Then '%
            Tracks = 2
            tmrReset.Enabled = True
        End If
        If e.KeyChar = Chr(59) Then ';
            tmrReset.Enabled = True
        End If
        If e.KeyChar = Chr(63) Then '?
            QuestCount += 1
        End If

        If Tracks = 2 And QuestCount = 2 Then
            ' Setting Handled keeps the final '?' out of txtCard, so the text GetParseData reads
            ' stops at the last track data.
            e.Handled = True
            tmrReset.Enabled = False
            GetParseData()
        End If
        ' Not binds only to Tracks = 2, so this branch fires on the first '?' of a swipe that
        ' carried no '%', meaning track 2 only.
        If Not Tracks = 2 And QuestCount = 1 Then
            e.Handled = True
            tmrReset.Enabled = False
            GetParseData()
        End If
        ' The issuer box is re-evaluated on every keystroke from whatever txtCard holds at that
        ' moment, including partial swipe text.
        txtissuer.Text = PCCharge.GetCreditCardType(txtCard.Text)

        Exit Sub
' Reached only through On Error. It logs the exception, stops both timers, clears the fields and
' puts the form back into swipe mode with a read-error prompt.
L0:
        ErrorLog.AppEventLog(Err.GetException(), "")
        tmrTimeout.Enabled = False
        tmrReset.Enabled = False
        Clear()
        pnlCredit.Visible = True
        tmrInput.Enabled = True
        lblCredit.Text = "Card Read Error - Please Swipe Again"

    End Sub

    ''' <summary>
    ''' tmrReset runs after a start sentinel. If the second '?' has not arrived by the time it
    ''' ticks, the swipe is treated as incomplete: the fields are cleared and the focus timer
    ''' restarts. When QuestCount is already 2 it changes nothing, because KeyPress stops this timer
    ''' on completion.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrReset.Tick

        If Not QuestCount = 2 Then
            Clear()
            tmrReset.Enabled = False
            tmrInput.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Splits the swiped text into tracks, takes the cardholder name from track 1 and the card
    ''' number and expiry from track 2, fills the form and hands off to ProcessCredit. It expects
    ''' either '%...?;...' (both tracks) or ';...' (track 2 only). Nothing happens when txtCard is
    ''' empty or no track 2 text remains.
    ''' </summary>
    Public Sub GetParseData()

        Dim CardNumber As String
        Dim ExpDate As String
        Dim name As String

        Dim Longest As String

        If Not txtCard.Text = "" Then

            Longest = txtCard.Text.Trim()

            Dim TrackStart As Integer
            Dim TrackEnd As Integer
            Dim NameStart As Integer
            Dim NameEnd As Integer

            ' TrackEnd stays 0 when no '%' was seen, so Track1 below comes out empty for a
            ' track-2-only swipe.
            If Tracks = 2 Then
                TrackStart = Longest.IndexOf("%")
                TrackEnd = Longest.IndexOf("?")
            End If

            ' When there is no ';', IndexOf returns -1. The Substring below then starts at 0, and
            ' Track2 becomes the whole text.
            Dim Track2Start As Integer = Longest.IndexOf(";")

            Dim Track2End As Integer = Longest.Length

            ' Track1 is everything before the first '?'. In a two-track swipe that is the whole
            ' first track, including its leading '%'.
            Dim Track1 As String = Longest.Substring(0, TrackEnd)
            Dim Track2 As String = Longest.Substring(Track2Start + 1, Track2End - Track2Start - 1)

            ' The name is only looked for when ';' is not the first character, that is when track
            ' 1 text comes before track 2.
            If Track2Start > 0 Then
                Try
                    ' The name sits between the first and second '^' of track 1. If the second
                    ' caret is missing, IndexOf gives -1, Substring throws, and the empty Catch
                    ' leaves txtName unchanged.
                    NameStart = Track1.IndexOf("^") + 1
                    NameEnd = Track1.IndexOf("^", NameStart)
                    name = Track1.Substring(NameStart, NameEnd - NameStart)
                    txtName.Text = name
                Catch
                End Try

            End If
            If Track2.Length > 0 Then

                ' Sentinels are removed so that the text before '=' is purely the card number.
                Track2 = Track2.Replace(";", "")
                Track2 = Track2.Replace("?", "")
                Dim EqualsPos As Integer
                ' If there is no '=', IndexOf returns -1 and the Substring below throws. When this
                ' method was called from txtCard_KeyPress, that error becomes the read-error
                ' prompt.
                EqualsPos = Track2.IndexOf("=")
                CardNumber = Track2.Substring(0, EqualsPos)
                ' The four characters after '=' are the expiry as year then month, and they are
                ' swapped to month then year. For example, "2512" gives str1 "12" and str2 "25",
                ' so ExpDate becomes "1225".
                ExpDate = Track2.Substring(EqualsPos + 1, 4)
                Dim str1 As String
                Dim str2 As String
                str1 = ExpDate.Substring(2, 2)
                str2 = ExpDate.Substring(0, 2)
                ExpDate = str1 + str2
                ' txtCard is replaced by the bare card number, so ProcessCredit's length check and
                ' the masked slip text see digits rather than raw track text.
                txtCard.Text = ""
                txtCard.Text = CardNumber
                txtExpDate.Text = ExpDate
                Try
                    txtissuer.Text = PCCharge.GetCreditCardType(CardNumber)
                Catch
                End Try

                txtAmount.Text = mAmount
                txtTicket.Text = mOrderID


                ' ProcessCredit reads TrackData and Manual into the PCCharge properties, so both
                ' must be set before the call. The counters are reset so that a later swipe counts
                ' from zero.
                TrackData = Track2
                Manual = 1
                Tracks = 0
                Track1 = ""
                Track2 = ""
                QuestCount = 0
                ProcessCredit()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the form to its swipe-ready state. It resets the counters and the processing flag,
    ''' so ProcessCredit can run again. It clears the card, issuer, name, expiry and ticket boxes,
    ''' but leaves txtAmount and txtZipcode as they are.
    ''' </summary>
    Private Sub Clear()

        processing = False
        pnlManualBtn.Visible = True
        lblCredit.Text = "Please Swipe Card"
        txtCard.Text = ""
        txtissuer.Text = ""
        txtName.Text = ""

        txtExpDate.Text = ""

        txtTicket.Text = ""
        QuestCount = 0
        Tracks = 0
    End Sub

    ''' <summary>
    ''' Runs one charge: a re-entry guard, pre-checks, then PCCharge properties loaded from settings
    ''' and the form. A pending response row is logged, Send is called and the response recorded,
    ''' and then slips are printed and an orders_credit row saved on approval. The form closes with
    ''' OK on approval, Cancel on a decline, or Abort on an error or unknown result; a missing
    ''' amount is the one exit that leaves the form open.
    ''' </summary>
    Private Sub ProcessCredit()

        ' The processing flag blocks a second run while one is in progress, such as another swipe
        ' completing or Enter being pressed again. Clear and the exit branches reset it.
        If Not processing Then

            processing = True
            pnlCredit.Visible = True
            lblCredit.Text = "Processing..."
            tmrInput.Enabled = False
            pnlManualBtn.Visible = False
            tmrReset.Enabled = False
            Dim approved As Boolean = False
            Dim printString As String = ""
            Dim printString2 As String = ""
            ' The timeout timer is armed before the checks, so each early exit below has to switch
            ' it off itself.
            tmrTimeout.Enabled = True

            With PCCharge

                .Path = My.Settings.pccharge_path
                .IPAddress = My.Settings.pccharge_ip
                .Port = My.Settings.pccharge_port

                ' A True result from PccSysExists is handled here as the credit software being
                ' unavailable. A declined slip saying so is printed and the form closes with
                ' Cancel.
                If .PccSysExists = True Then

                    tmrTimeout.Enabled = False
                    Clear()
                    formCheckout.lblReason.Text = "Credit software not found."
                    formCheckout.lblDeclined.Text = "Processing Software Not Found"
                    printString = CreateDeclinedSlip(txtName.Text.Trim, txtCard.Text.Trim, "Check Server for PCCharge", 0, mOrderID, mTicketID, "PCCharge Software Not Found", "")
                    Printers.Print(My.Settings.station_printer, printString, My.Settings.terminal, "", "N", 0) 'LPT1
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
                    Exit Sub

                End If

                ' A card number that ValidCardLength rejects prints a "Card Read Error" slip and
                ' cancels before anything is sent.
                If .ValidCardLength(txtCard.Text) = False Then

                    tmrTimeout.Enabled = False
                    formCheckout.lblReason.Text = "Invalid Card."
                    formCheckout.lblDeclined.Text = "Card Read Error"
                    printString = CreateDeclinedSlip(txtName.Text.Trim, txtCard.Text.Trim, "Invalid Card", 0, mOrderID, mTicketID, "Card Read Error", "")
                    Printers.Print(My.Settings.station_printer, printString, My.Settings.terminal, "", "N", 0) 'LPT1
                    Clear()
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
                    Exit Sub
                End If

                .Command = "1"

                ' A blank amount, or exactly "0.00", stops before anything is logged or sent. The
                ' form stays open with the message shown.
                If txtAmount.Text = "0.00" Or Len(txtAmount.Text) < 1 Then

                    tmrTimeout.Enabled = False
                    MessageBox.Show("Amount Required", "Amount Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    pnlCredit.Visible = False
                    Clear()
                    pnlManualBtn.Visible = False
                    processing = False
                    Exit Sub
                End If

                .User = My.Settings.pccharge_user
                .Processor = My.Settings.pccharge_proc
                .MerchantNumber = My.Settings.pccharge_merchant
                .LastValidDate = My.Settings.pccharge_lastvaliddate
                .Multi = My.Settings.pccharge_multi
                .TimeOut = My.Settings.pccharge_timeout
                ' For swipes, Manual and TrackData hold what GetParseData stored. Every completed
                ' attempt below resets them to 0 and "".
                .Manual = Manual
                .Track = TrackData
                ' The amount sent is whatever txtAmount holds, which the operator can edit in the
                ' manual panel. It is not necessarily the mAmount the form was built with.
                .Amount = CDec(txtAmount.Text.Trim)
                ' The offline_credit setting is read for each transaction. The same setting later
                ' decides whether the stored approval is flagged offline.
                If mQuery.GetSetting("offline_credit", "settings_pos", False, "") = "Y" Then
                    .Offline = 1
                Else
                    .Offline = 0
                End If
                .Card = txtCard.Text.Trim
                .ExpDate = txtExpDate.Text.Trim
                .Member = txtName.Text.Trim
                .Ticket = mOrderID
                .PrintReceipts = "0"
                .XMLtran = True
                .Zip = txtZipcode.Text

                ' The timestamp, to the second, identifies the response row. The row is inserted
                ' before Send and updated afterwards by matching this date, so the attempt is
                ' recorded even if Send never returns.
                Dim dateStr As String = Format(Now, "yyyyMMddHHmmss")
                mSQL = "INSERT INTO orders_credit_response (date, amount, terminal) VALUES ('" _
                    & dateStr & "'," & mAmount & ",'" & My.Settings.terminal & "')"

                mQuery.NonQuery(mSQL)

                .Send()

                tmrTimeout.Enabled = False

                ' Error code 17 with a CAPTURED result is treated as success. Any other nonzero
                ' code takes the error branch.
                Dim errorID As Integer = .GetErrorCode()
                If errorID = 17 And .GetResult() = "CAPTURED" Then errorID = 0

                mSQL = "UPDATE orders_credit_response SET response = '" & mQuery.EscapeString(.GetResult()) & " " & mQuery.EscapeString(.GetAuth()) & "', " _
                    & "trout_id = '" & .GetTroutD() & "' WHERE date = " & dateStr

                mQuery.NonQuery(mSQL)

                ' On the error branch, a declined slip carries the result, error code and
                ' description. PCCharge's user files and state are cleared, and the form closes
                ' with Abort.
                If Not errorID = 0 Then
                    'Something went wrong
                    tmrTimeout.Enabled = False
                    printString = CreateDeclinedSlip(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, 0, mOrderID, mTicketID, _
                        "ERROR - " & .GetResult & " " & .GetErrorCode() & " " & .GetErrorDesc, "")
                    Printers.Print(My.Settings.station_printer, printString, My.Settings.terminal, "", "N", 0) 'LPT1
                    .DeleteUserFiles()
                    .Clear()
                    TrackData = ""
                    Manual = 0
                    Clear()
                    processing = False
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                    Me.Close()
                Else

                    tmrTimeout.Enabled = False
                    Dim result As String
                    result = .GetResult
                    ' Any result text containing "17" is switched to CAPTURED for the dispatch
                    ' below. The slips still print the original GetResult text.
                    If .GetResult().ToString().Contains("17") Then
                        result = "CAPTURED"
                    End If

                    ' The trimmed result picks the outcome: CAPTURED or APPROVED closes with OK,
                    ' the listed decline words close with Cancel, and anything else closes with
                    ' Abort.
                    Select Case Trim(result)
                        Case "CAPTURED", "APPROVED"
                            response = .GetTroutD()
                            printString = ""
                            printString2 = ""

                            ' approve here decides only how the slips look, not whether the charge
                            ' went through. When it is false, only guest copies print, without tip
                            ' or signature lines, and no merchant copy prints.
                            Dim approve As Boolean = True

                            ' When tip_line_always is off, the amount is compared numerically with
                            ' a threshold for the card type. For example, with tip_line_visa at 25
                            ' a 18.00 Visa charge prints without tip lines, while 30.00 prints
                            ' with them.
                            If Not My.Settings.tip_line_always Then

                                Dim cardType As String = txtissuer.Text.Trim

                                Dim tipLine As String

                                ' The issuer codes come from PCCharge.GetCreditCardType. Any code
                                ' other than the four listed falls back to tip_line_other.
                                If cardType = "MC" Then
                                    tipLine = "tip_line_mc"
                                ElseIf cardType = "Visa" Then
                                    tipLine = "tip_line_visa"
                                ElseIf cardType = "AMEX" Then
                                    tipLine = "tip_line_amex"
                                ElseIf cardType = "Disc" Then
                                    tipLine = "tip_line_disc"
                                Else
                                    tipLine = "tip_line_other"
                                End If

                                If txtAmount.Text < mQuery.GetSettingNum(tipLine, "settings_pos") Then approve = False

                            End If

                            If approve Then

                                Try

                                    ' Each loop prints as many copies as its setting asks for; a
                                    ' count of 0 prints none. The order is plain merchant,
                                    ' detailed merchant, plain guest, then detailed guest.
                                    For js As Integer = 1 To mQuery.GetSettingNum("receipt_credit_merchant", "settings_pos")
                                        printString = CreateSlip(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, _
                                            txtAmount.Text.Trim, .GetResult, "MERCHANT", True) & vbNewLine
                                        Printers.Print(My.Settings.station_printer, printString, My.Settings.terminal, "", "Y", 0) 'LPT1
                                    Next

                                    For js As Integer = 1 To mQuery.GetSettingNum("receipt_credit_combined_merchant", "settings_pos")
                                        printString = CreateSlipDetailed(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, _
                                            txtAmount.Text.Trim, .GetResult, "MERCHANT", True) & vbNewLine
                                        Printers.Print(My.Settings.station_printer, printString, My.Settings.terminal, "", "Y", 0) 'LPT1
                                    Next

                                    For js As Integer = 1 To CInt(mQuery.GetSettingNum("receipt_credit_guest", "settings_pos"))

                                        ' With prompt_receipt set to Y, each guest copy is asked
                                        ' about separately. It prints only on Yes and only when a
                                        ' station printer is configured.
                                        If mQuery.GetSetting("prompt_receipt", "settings_pos", False, "") = "Y" Then
                                            Using printForm As New frmConfirm("Print Customer Receipt?", False, "", "")
                                                If printForm.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                                                    If Not My.Settings.station_printer = "" Then
                                                        printString = CreateSlip(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, _
                                                            txtAmount.Text.Trim, .GetResult, "GUEST", True) & vbNewLine
                                                        Printers.Print(My.Settings.station_printer, printString, My.Settings.terminal, "", "Y", 0) 'LPT1
                                                    End If
                                                End If
                                            End Using
                                        Else
                                            printString = CreateSlip(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, _
                                                txtAmount.Text.Trim, .GetResult, "GUEST", True) & vbNewLine
                                            Printers.Print(My.Settings.station_printer, printString, My.Settings.terminal, "", "Y", 0) 'LPT1
                                        End If
                                    Next

                                    For js As Integer = 1 To CInt(mQuery.GetSettingNum("receipt_credit_combined_guest", "settings_pos"))

                                        If mQuery.GetSetting("prompt_receipt", "settings_pos", False, "") = "Y" Then
                                            Using printForm As New frmConfirm("Print Customer Receipt?", False, "", "")
                                                If printForm.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                                                    If Not My.Settings.station_printer = "" Then
                                                        printString = CreateSlipDetailed(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, _
                                                            txtAmount.Text.Trim, .GetResult, "GUEST", True) & vbNewLine
                                                        Printers.Print(My.Settings.station_printer, printString, My.Settings.terminal, "", "Y", 0) 'LPT1
                                                    End If
                                                End If
                                            End Using
                                        Else
                                            printString = CreateSlipDetailed(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, _
                                                txtAmount.Text.Trim, .GetResult, "GUEST", True) & vbNewLine
                                            Printers.Print(My.Settings.station_printer, printString, My.Settings.terminal, "", "Y", 0) 'LPT1
                                        End If
                                    Next

                                Catch ex As Exception
                                    ErrorLog.AppEventLog(ex, "")
                                End Try

                            Else

                                For js As Integer = 1 To CInt(mQuery.GetSettingNum("receipt_credit_guest", "settings_pos"))
                                    printString = CreateSlip(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, _
                                        txtAmount.Text.Trim, .GetResult, "GUEST", False) & vbNewLine
                                    Printers.Print(My.Settings.station_printer, printString, My.Settings.terminal, "", "Y", 0) 'LPT1
                                Next

                                For js As Integer = 1 To CInt(mQuery.GetSettingNum("receipt_credit_combined_guest", "settings_pos"))
                                    printString = CreateSlipDetailed(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, _
                                        txtAmount.Text.Trim, .GetResult, "GUEST", False) & vbNewLine
                                    Printers.Print(My.Settings.station_printer, printString, My.Settings.terminal, "", "Y", 0) 'LPT1
                                Next

                            End If

                            ' The checkout form receives the transaction id before this form
                            ' closes.
                            formCheckout.transID = .GetTroutD()

                            ' The sale is credited to the server passed in when nonzero, otherwise
                            ' to the user logged in on the main form.
                            Dim serverID As Integer
                            If Not mServerID = 0 Then
                                serverID = mServerID
                            Else
                                serverID = formMain._UserID
                            End If

                            Dim dateTime As String = Format(Now, "yyyyMMddHHmmss")
                            ' Stores the approval with code 'A'. receipt1 gets printString, which
                            ' holds whichever slip was built last (empty if none printed), and
                            ' receipt2 stays empty.
                            mSQL = "INSERT INTO orders_credit (order_id, invoice_id, date, amount, cardholder, issuer, approved, trans_id, auth_code, user_id, receipt1, receipt2) VALUES ('" _
                                & mOrderID & "','" & My.Settings.terminal & "','" _
                                & dateTime & "','" & txtAmount.Text.Trim & "','" & mQuery.EscapeString(txtName.Text) & "','" _
                                & mQuery.EscapeString(txtissuer.Text) & "','A','" & .GetTroutD() & "','" & _
                                mQuery.EscapeString(.GetAuth()) & "','" & serverID & "','" _
                                & mQuery.EscapeString(printString) & "','" & mQuery.EscapeString(printString2) & "')"

                            mQuery.NonQuery(mSQL)

                            ' The approval just stored is flagged offline, matching on its
                            ' transaction id.
                            If mQuery.GetSetting("offline_credit", "settings_pos", False, "") = "Y" Then 'If it's an offline credit, mark it offline. Likely to be invalid and need to be deleted from POS

                                mSQL = "UPDATE orders_credit SET offline = 'Y' WHERE trans_id = " & .GetTroutD()
                                mQuery.NonQuery(mSQL)

                            End If

                            ' PCCharge files and state are cleared and the track and manual values
                            ' reset, so the next charge starts clean.
                            .DeleteUserFiles()
                            .Clear()
                            TrackData = ""
                            Manual = 0
                            approved = True
                            processing = False
                            Clear()
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()

                        ' For a recognised decline, a NOT CAPTURED slip is printed and the result
                        ' and auth text are passed to the checkout form. The form closes with
                        ' Cancel.
                        Case "NOT CAPTURED", "NOT APPROVED", "CANCELED", "Error"
                            printString = CreateDeclinedSlip(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, "NOT CAPTURED - " & .GetResult, "")
                            Printers.Print(My.Settings.station_printer, printString, My.Settings.terminal, "", "N", 0) 'LPT1
                            formCheckout.lblDeclined.Text = .GetResult
                            Dim auth As String = .GetAuth
                            .DeleteUserFiles()
                            .Clear()
                            TrackData = ""
                            Manual = 0
                            Me.DialogResult = Windows.Forms.DialogResult.Cancel
                            formCheckout.reason = auth
                            Me.Close()

                        ' For any result not recognised above, the auth and result texts go to the
                        ' checkout labels, a slip is printed and the form closes with Abort.
                        Case Else
                            formCheckout.lblReason.Text = .GetAuth
                            formCheckout.lblDeclined.Text = .GetResult
                            printString = CreateDeclinedSlip(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, "ELSE - " & .GetResult, "")
                            Printers.Print(My.Settings.station_printer, printString, My.Settings.terminal, "", "N", 0) 'LPT1
                            Clear()
                            .DeleteUserFiles()
                            .Clear()
                            TrackData = ""
                            Manual = 0
                            processing = False
                            Me.DialogResult = Windows.Forms.DialogResult.Abort
                            Me.Close()

                    End Select

                End If

            End With

        End If

    End Sub

    ''' <summary>
    ''' Builds the full itemised receipt. In order it adds an optional address header, the order
    ''' type, table or short order number, a training banner, the items, totals with taxes, discount
    ''' and balance, coupons, card details, gratuity note, tip and signature lines, a copy label, a
    ''' terminal footer, an optional boxed message, then a paper cut. It reuses the shared mSQL,
    ''' mConn, mCommand and mReader fields, which each query overwrites.
    ''' </summary>
    Public Function CreateSlipDetailed(ByVal custName As String, ByVal cardNum As String, ByVal authCode As String, ByVal transID As Integer, ByVal orderID As Integer, _
                             ByVal ticketID As Integer, ByVal totalCharged As Decimal, ByVal result As String, ByVal copy As String, ByVal showTip As Boolean)
        ' The ESC character prefixes UnifiedPOS-style printer sequences used throughout: |cA
        ' centers, |rA right-aligns, |bC bolds, |uC underlines, |4C prints double size, |N resets
        ' to normal and |fP cuts the paper.
        Dim esc As New FixedLengthString(1)
        esc.Value = Chr(27)
        Dim address1, address2, address3 As String
        Dim orderType As String
        Dim orderInfo As String
        ' SelectString is called once per column index against this same statement to pull the
        ' restaurant name, the two address lines and the custom receipt line.
        mSQL = "SELECT restName, address1 + ' ' + address2 AS address1, city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) AS address2, show_options, receiptLine FROM settings_pos"
        Dim restName As String = mQuery.SelectString(mSQL, 0)
        address1 = mQuery.SelectString(mSQL, 1)
        address2 = mQuery.SelectString(mSQL, 2)
        Dim showOptions As String = mQuery.SelectString(mSQL, 3)
        Dim customLine As String = mQuery.SelectString(mSQL, 4)

        'Header
        If mQuery.GetSetting("print_address", "settings_pos", False, "") = "Y" Then address3 = esc.Value & "|cA" & esc.Value & "|bC" & restName & vbNewLine & address1 & vbNewLine & address2 & vbNewLine & mQuery.GetSetting("restPhone", "settings_pos", False, "") & vbNewLine & vbNewLine

        ' The order method code from the main form picks the order-type line. Some entries carry
        ' their own line break or reset sequence.
        Select Case formMain._Method 'Dine-In etc
            Case "D"
                orderType = "Dine In Order"
            Case "T"
                orderType = esc.Value & "|NTakeout Order" & vbNewLine
            Case "V"
                orderType = esc.Value & "|NDelivery Order" & vbNewLine
            Case "L"
                orderType = "Table Service Order"
            Case "R"
                orderType = "Bar Order"
            Case "F"
                orderType = "For Here" & esc.Value & "|N"
            Case "G"
                orderType = "To Go" & esc.Value & "|N"
            Case "U"
                orderType = "Drive Thru" & esc.Value & "|N"
            Case Else
                orderType = ""
        End Select

        ' A nonzero tableID prints the table number and the name of that table's server. Otherwise
        ' a short order number is printed instead.
        If Not formMain.tableID = 0 Then
            mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS name FROM employees WHERE employee_id IN " & _
                "(SELECT server_id FROM tables_info WHERE table_id = '" & formMain.tableID & "')"

            Dim svrName As String = mQuery.SelectString(mSQL, 0)

            mSQL = "SELECT table_number FROM tables_info WHERE table_id = '" & formMain.tableID & "'"

            Dim tName As String = MakePrintString(42, "", "Table #: " & mQuery.SelectString(mSQL, 0))

            orderInfo = tName & vbNewLine & "Server: " & svrName & vbNewLine & vbNewLine

        Else

            Dim shortOID As String

            ' order_num from orders_pending is preferred. Failing that, the last two digits of the
            ' id are used, so 1234 becomes "34". A one-digit id makes Substring throw, and the
            ' whole id is used, so 7 stays "7".
            mSQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
            If Not mQuery.SelectString(mSQL, 0) = "" Then
                shortOID = mQuery.SelectString(mSQL, 0)
            Else

                Try
                    shortOID = orderID.ToString.Substring(orderID.ToString().Length - 2, 2)
                Catch
                    shortOID = orderID
                End Try

            End If

            ' A letter is prefixed by order method: D and F give F, T and G give T, L gives S, B
            ' gives B, V gives D, and others get none. For example, takeout order 34 prints as
            ' "T34".
            Select Case formMain._Method
                Case "D", "F"
                    shortOID = "F" & shortOID
                Case "T", "G"
                    shortOID = "T" & shortOID
                Case "L"
                    shortOID = "S" & shortOID
                Case "B"
                    shortOID = "B" & shortOID
                Case "V"
                    shortOID = "D" & shortOID
                Case Else
            End Select

            orderInfo = MakePrintString(42, "Order #:", esc.Value & "|bC" & esc.Value & "|4C" & shortOID) & esc.Value & "|N" & vbNewLine & vbNewLine

        End If

        address3 = address3 & esc.Value & "|N" & orderType & vbNewLine & orderInfo

        ' A connection string naming the training database adds a centered TRAINING MODE banner.
        If InStr(Security.returnConnStr(""), "melratra_trainer") Then
            address3 = address3 & vbNewLine & esc.Value & "|cA*** TRAINING MODE ***" & vbNewLine & vbNewLine & esc.Value & "|N"
        End If

        Dim itemCnt As Integer
        ' Items are appended to address3 through ByRef, and itemCnt comes back holding the summed
        ' quantities.
        ShowReceiptItems(orderID, ticketID, address3, itemCnt)

        Dim cart As New Cart(Security.returnConnStr(""))

        Dim taxes As String = ""

        ' One tax line is printed for each tax code whose total for this order and ticket is
        ' nonzero, showing that code's rate from menu_taxcodes.
        mSQL = "SELECT taxcode_id, taxrate FROM menu_taxcodes"
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            While mReader.Read
                If cart.GetTaxCodeTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID, mReader.GetValue(0)) <> 0 Then
                    taxes = taxes & MakePrintString(42, "      Tax (" & mReader.GetDecimal(1) & "%):", Format(cart.GetTaxCodeTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID, mReader.GetValue(0)), "c")) & vbNewLine
                End If
            End While
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try

        Dim lRecLineChars As Integer = 42
        Dim s1 As Decimal = cart.GetSubTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID, False) 'OK, discount is accounted for in the below. I just want to not add it to coupons in GetSubtotal
        Dim g1 As Decimal = cart.GetGrandTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID)
        Dim s2 As String = MakePrintString(lRecLineChars, "     Sub-total:", Format(s1, "c"))
        Dim d1 As String = ""
        ' The discount line appears only when the discount is positive.
        If Not cart.getDiscount(orderID, ticketID) <= 0 Then
            d1 = MakePrintString(lRecLineChars, "     Discount:", String.Format("{0:c}", cart.getDiscount(orderID, ticketID))) & vbNewLine
        End If
        Dim t1 As String = MakePrintString(lRecLineChars, "     Total:", Format(g1, "c"))

        address3 = address3 & vbNewLine & s2 & vbNewLine & d1 & taxes & t1 & vbNewLine

        ' The Payments and Previous Balance lines appear only when earlier payments were made.
        If Not mAmtPaid = 0 Then
            address3 = address3 & MakePrintString(lRecLineChars, "      Payments:", String.Format("{0:c}", mAmtPaid)) & vbNewLine 'Put in amount paid
        End If

        If Not mAmtPaid = 0 Then
            address3 = address3 & MakePrintString(lRecLineChars, "      Previous Balance:", String.Format("{0:c}", mPreBalance)) & vbNewLine 'Put in amount paid
        End If

        address3 = address3 & MakePrintString(lRecLineChars, "     Credit Paid:", String.Format("{0:c}", totalCharged)) & vbNewLine
        ' Balance is the previous balance minus this charge. For example, 50.00 minus 30.00 prints
        ' 20.00.
        address3 = address3 & MakePrintString(lRecLineChars, "     Balance:", String.Format("{0:c}", mPreBalance - totalCharged)) & vbNewLine & vbNewLine

        address3 = address3 & esc.Value & "|cATotal Items: " & itemCnt & vbNewLine & vbNewLine

        'Display coupons used
        If Not cart.getDiscount(orderID, ticketID) <= 0 Then
            Dim couponString As String = esc.Value & "|bC" & esc.Value & "|uCCoupons Used" & vbNewLine
            mSQL = "SELECT title FROM coupons_advanced WHERE coupon_id IN (SELECT coupon_id FROM orders_coupons WHERE order_id = " & orderID & " AND ticket_id = " & ticketID & ")"
            mConn = New SqlConnection(mConnString)
            Try
                mConn = New SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader()
                While mReader.Read
                    couponString = couponString & esc.Value & "|N" & mReader.GetString(0) & vbNewLine
                End While
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                mConn.Dispose()
                ErrorLog.AppEventLog(ex, mSQL)
            End Try
            address3 = address3 & couponString & vbNewLine & vbNewLine
        End If

        ' Same server rule as the stored record: the explicit server id when nonzero, otherwise
        ' the logged-in user.
        Dim serverID As Integer
        If Not mServerID = 0 Then
            serverID = mServerID
        Else
            serverID = formMain._UserID
        End If
        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS fname FROM employees WHERE employee_id = '" & serverID & "'"
        Dim servName As String = mQuery.SelectString(mSQL, 0)

        address3 = address3 & vbNewLine
        Try
            ' Only the last four characters of the card number are kept. A value shorter than four
            ' makes Substring throw, and the empty Catch leaves it whole.
            cardNum = cardNum.Substring(cardNum.Length - 4, 4)
        Catch
        End Try

        If formMain._Method = "V" Then address3 = address3 & esc.Value & "|cA" & esc.Value & "|4CDELIVERY ORDER" & vbNewLine & vbNewLine

        address3 = address3 & esc.Value & "|NOrder Number: " & orderID & vbNewLine & _
        "Ticket Number: " & ticketID & vbNewLine & vbNewLine & _
        "Status: " & result & vbNewLine & _
        "Card Member: " & custName & vbNewLine & _
        "Card Number: XXXXXXXXXXXX" & cardNum & vbNewLine & _
        "Trans ID: " & transID & vbNewLine & _
        "Auth Code: " & authCode & vbNewLine & _
        "Date/Time: " & Format(Now, "g") & vbNewLine & _
        "Server: " & servName & vbNewLine & vbNewLine

        ' The gratuity note appears when the form was opened with gratuity and gratuity_slip is Y.
        ' The fractional gratuity_amt is shown as a percentage, so 0.18 prints "18".
        If mGratuity Then
            mSQL = "SELECT gratuity_slip FROM settings_pos"
            If mQuery.SelectString(mSQL, 0) = "Y" Then
                address3 = address3 & (mQuery.GetSettingNum("gratuity_amt", "settings_pos") * 100) & "% Gratuity was added to this ticket." & vbNewLine & vbNewLine
            End If
        End If

        ' Eight underscore characters lengthen the signature line. Dot-matrix printers get the
        ' shorter SUBTTL label and no extension, keeping each line short.
        Dim sigSpace As String = Chr(95) & Chr(95) & Chr(95) & Chr(95) & Chr(95) & Chr(95) & Chr(95) & Chr(95)
        Dim totStr As String = "SUBTOTAL"

        If My.Settings.dot_matix Then 'Special one line print for dot-matrix
            totStr = "SUBTTL"
            sigSpace = ""
        End If

        address3 = address3 & esc.Value & "|rA" & totStr & ": " & String.Format("{0:c}", totalCharged) & "   " & vbNewLine & vbNewLine

        mSQL = "SELECT credit_tip_show FROM settings_pos"
        ' The tip and total lines print when showTip is set, unless credit_tip_show is N.
        If (Not mQuery.SelectString(mSQL, 0) = "N") And showTip Then address3 = address3 & esc.Value & "|rATIP: ______________" & vbNewLine & vbNewLine & _
                                                        esc.Value & "|rATOTAL: ______________" & vbNewLine & vbNewLine
        If mQuery.GetSetting("credit_sig_show", "settings_pos", False, "") = "Y" And showTip Then address3 = address3 & esc.Value & "|NSIGNATURE: ______________________" & sigSpace & vbNewLine & vbNewLine
        address3 = address3 & esc.Value & "|cA" & copy & " COPY" & vbNewLine & vbNewLine

        Dim termID As String = "Term: " & My.Settings.terminal
        Dim dateDisplay As String = Format(Now, "g")

        ' MakePrintString puts the terminal on the left and the date on the right of one line,
        ' followed by the custom receipt line.
        address3 = address3 & MakePrintString(lRecLineChars, termID, dateDisplay) & vbNewLine & vbNewLine & customLine & vbNewLine & vbNewLine

        ' With receipt_box set to Y, the non-empty receipt_lines rows are framed in asterisks and
        ' each is centered in the 40 inner columns. An 11-character line gives padding 29, so 14
        ' spaces go in front and 15 behind, with the odd space on the right.
        If mQuery.GetSetting("receipt_box", "settings_pos", False, "") = "Y" Then

            address3 = address3 & esc.Value & "|N" & "******************************************" & vbNewLine & MakePrintString(lRecLineChars, "*", "*")
            mSQL = "SELECT line_text FROM receipt_lines ORDER BY line_num"
            Try
                mConn = New SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader()
                While mReader.Read
                    If Not mReader.GetString(0) = "" Then
                        Dim padding As Integer = ((lRecLineChars - 2) - mReader.GetString(0).Length)
                        Dim front As Integer = padding \ 2
                        Dim back As Integer = padding \ 2
                        Dim remainder As Integer
                        remainder = (padding Mod 2)
                        If remainder = 1 Then back = back + 1
                        address3 = address3 & "*" & Space(front) & mReader.GetString(0) & Space(back) & "*" & vbNewLine
                    End If
                End While
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, mSQL)
                mConn.Dispose()
            End Try
            address3 = address3 & MakePrintString(lRecLineChars, "*", "*") & vbNewLine & "******************************************" & vbNewLine
        End If
        address3 = address3 & vbNewLine & esc.Value & "|fP" 'Close up the slip 

        Return address3

    End Function

    ''' <summary>
    ''' Appends a header and one line for each open item (status 'O') of the order, limited to one
    ''' ticket when ticketID is nonzero. Rows are ordered by special_id so the items of a special
    ''' print together under their group header. cnt is added to rather than reset, so callers pass
    ''' it starting at zero.
    ''' </summary>
    Private Sub ShowReceiptItems(ByVal orderID As Integer, ByVal ticketID As Integer, ByRef receiptStr As String, ByRef cnt As Integer)

        Dim lRecLineChars As Integer = 42
        Dim esc As New FixedLengthString(1)
        Dim showOptions As String = mQuery.GetSetting("show_options", "settings_pos", False, "")

        Dim itemHdr As String = "QTY  ITEM"
        Dim priceHdr As String = "PRICE"

        esc.Value = Chr(27)

        receiptStr = receiptStr & esc.Value & "|uC" & esc.Value & "|bC" & MakePrintString(lRecLineChars, itemHdr, priceHdr) & esc.Value & "|N" & vbNewLine
        Dim prevSpecial As Integer = 0
        Dim whereTicket As String = ""
        ' A ticketID of 0 means the whole order, across all tickets.
        If Not ticketID = 0 Then whereTicket = " AND ticket = " & ticketID & ""

        mSQL = "SELECT unique_id, quantity, item_name, price, itemID, isComped, special_id FROM pending_order WHERE id = '" & orderID & "' AND status = 'O' " & whereTicket & " ORDER BY special_id"

        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            Dim qty As Double
            Dim spaces As String
            Dim item As String
            Dim price As Decimal
            While mReader.Read
                qty = mReader.GetValue(1)
                ' Quantities above 9 get one space fewer so item names start in the same column.
                ' For example, "2    Burger" and "12   Burger" line up.
                If mReader.GetValue(1) > 9 Then
                    spaces = "   "
                Else
                    spaces = "    "
                End If
                item = qty & spaces & mReader.GetString(2)
                ' The item text is cut to 35 characters to leave room for the price column.
                If item.Length > 35 Then
                    item = item.Substring(0, 35)
                End If
                price = mReader.GetDecimal(3)

                ' Comped items are priced from menu_items, so the line shows the full menu price.
                ' The COMPED line added further down offsets it.
                If mReader.GetValue(5) = "Y" Then

                    mSQL = "SELECT item_price FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"
                    price = mQuery.SelectDecimal(mSQL, 0)

                End If

                ' Unless show_options is Y, the option prices are folded into the item price
                ' instead of being shown on their own lines.
                If Not showOptions = "Y" Then

                    mSQL = "SELECT SUM(price) AS price FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "'"
                    price = price + mQuery.SelectDecimal(mSQL, 0)

                End If

                ' A change to a new nonzero special_id starts a group. A blank line separates it
                ' from the previous group, and a bold header shows the menu name and the sum of
                ' the prices of that special's rows.
                If Not mReader.GetValue(6) = 0 And Not mReader.GetValue(6) = prevSpecial Then

                    If Not prevSpecial = 0 Then
                        receiptStr = receiptStr & vbNewLine
                    End If

                    Dim specialID As Integer
                    Dim menuName As String

                    mSQL = "SELECT special_id FROM orders_special_id WHERE special_uid = '" & mReader.GetValue(6) & "'"
                    specialID = mQuery.SelectInteger(mSQL, 0)

                    mSQL = "SELECT menu_name FROM menu_menus WHERE menu_id = '" & specialID & "'"
                    menuName = mQuery.SelectString(mSQL, 0)

                    mSQL = "SELECT SUM(price) FROM pending_order WHERE special_id = '" & mReader.GetValue(6) & "'"
                    receiptStr = receiptStr & esc.Value & "|bC" & MakePrintString(lRecLineChars, menuName, Format(mQuery.SelectDecimal(mSQL, 0), "c")) & vbNewLine & esc.Value & "|N" 'Put menu name here if it changes


                End If

                ' prevSpecial remembers the previous row's group, so the header prints only once
                ' per special.
                prevSpecial = mReader.GetValue(6)

                ' Items inside a special print without a price, because the group header already
                ' carries the total.
                If Not mReader.GetValue(6) = 0 Then
                    receiptStr = receiptStr & MakePrintString(lRecLineChars, item, "") & vbNewLine
                Else
                    receiptStr = receiptStr & MakePrintString(lRecLineChars, item, String.Format("{0:c}", (qty * price))) & vbNewLine
                End If

                ' cnt accumulates quantities, not rows. For example, items of quantity 2 and 3
                ' give 5.
                cnt = cnt + qty

                'Show options
                If Not showOptions = "N" Then
                    Dim optConn As New SqlConnection(mConnString)
                    mSQL = "SELECT option_name, modifier, price, optionID FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "' ORDER BY modifier DESC"
                    Try
                        optConn.Open()
                        Dim optCmd As New SqlCommand(mSQL, optConn)
                        Dim optReader As SqlDataReader = optCmd.ExecuteReader()
                        While optReader.Read
                            ' An option prints when its option set has print_options Y, when its
                            ' set is 0, or when the option id itself is 0.
                            mSQL = "SELECT null FROM menu_options WHERE option_id = " & optReader.GetValue(3) & " AND (optionset_id IN (SELECT optionset_id FROM menu_optionsets WHERE print_options = 'Y') OR optionset_id = 0)" 'Show options or 0 which are all one line no options
                            If mQuery.NumRows(mSQL) > 0 Or optReader.GetValue(3) = 0 Then
                                Dim modifier As String = optReader.GetString(1)
                                ' A non-empty modifier is wrapped in dashes, so "NO" prints as
                                ' "-NO-".
                                If Not modifier = "" Then modifier = "-" & modifier & "-"
                                Dim tPrice As String
                                ' Option prices show only when show_options is Y, as quantity
                                ' times price. For example, 2 × 0.50 prints $1.00.
                                If Not showOptions = "Y" Then
                                    tPrice = ""
                                Else
                                    tPrice = Format((qty * optReader.GetDecimal(2)), "c")
                                End If

                                receiptStr = receiptStr & MakePrintString(lRecLineChars, "        " & modifier & " " & optReader.GetString(0), tPrice) & vbNewLine
                            End If
                        End While
                        optReader.Close()
                        optConn.Close()
                        optConn.Dispose()
                    Catch ex As SqlException
                        optConn.Dispose()
                        ErrorLog.AppEventLog(ex, "")
                    End Try
                End If

                ' The comped line is minus the gap between the menu price and the stored price
                ' over the whole quantity. For example, quantity 2 at a 5.00 menu price with a
                ' stored 0 prints -$10.00.
                If mReader.GetValue(5) = "Y" Then
                    mSQL = "SELECT item_price FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"
                    Dim defPrice As Decimal = -(qty * mQuery.SelectDecimal(mSQL, 0) - qty * mReader.GetDecimal(3))
                    receiptStr = receiptStr & MakePrintString(lRecLineChars, "***** COMPED ITEM *****", Format(defPrice, "c")) & vbNewLine
                End If

            End While
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Pads the gap so the left text and right text fill one line of the width set by
    ''' receipt_chars. At 42, "Total:" and "$10.00" get 30 spaces between them. When the two texts
    ''' together exceed the width, they are joined with no space at all.
    ''' </summary>
    Public Function MakePrintString(ByRef lRecLineChars As Integer, ByRef sBuf As String, ByRef sPrice As String)

        Dim retStr As String

        If mQuery.GetSettingNum("receipt_chars", "settings_pos") < Len(sBuf) + Len(sPrice) Then
            retStr = sBuf & sPrice
        Else
            retStr = sBuf & Space(mQuery.GetSettingNum("receipt_chars", "settings_pos") - (Len(sBuf) + Len(sPrice))) & sPrice
        End If

        Return retStr

    End Function

    ''' <summary>
    ''' Builds the short card slip used for plain copies: an address header always, card and order
    ''' details, an optional gratuity note, tip, signature and email lines, optional suggested tips
    ''' and the copy label. Items and totals are left out.
    ''' </summary>
    Public Function CreateSlip(ByVal custName As String, ByVal cardNum As String, ByVal authCode As String, ByVal transID As Integer, ByVal orderID As Integer, ByVal ticketID As Integer, _
                               ByVal total As Decimal, ByVal result As String, ByVal copy As String, ByVal showTip As Boolean)
        Dim esc As New FixedLengthString(1)
        esc.Value = Chr(27)

        Dim servName As String
        Dim serverID As Integer
        If Not mServerID = 0 Then
            serverID = mServerID
        Else
            serverID = formMain._UserID
        End If
        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS fname FROM employees WHERE employee_id = '" & serverID & "'"
        servName = mQuery.SelectString(mSQL, 0)

        Dim restName, address1, address2, address3 As String
        mSQL = "SELECT restName, address1 + ' ' + address2 AS address1, city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) AS address2 FROM settings_pos"
        restName = mQuery.SelectString(mSQL, 0)
        address1 = mQuery.SelectString(mSQL, 1)
        address2 = mQuery.SelectString(mSQL, 2)
        address3 = esc.Value & "|cA" & esc.Value & "|bC" & restName & vbNewLine & address1 & vbNewLine & address2 & vbNewLine & mQuery.GetSetting("restPhone", "settings_pos", False, "") & vbNewLine & vbNewLine

        Try
            cardNum = cardNum.Substring(cardNum.Length - 4, 4)
        Catch
        End Try

        If formMain._Method = "V" Then address3 = address3 & esc.Value & "|cA" & esc.Value & "|4CDELIVERY ORDER" & vbNewLine & vbNewLine

        address3 = address3 & esc.Value & "|NOrder Number: " & orderID & vbNewLine & _
        "Ticket Number: " & ticketID & vbNewLine & vbNewLine & _
        "Status: " & result & vbNewLine & _
        "Card Member: " & custName & vbNewLine & _
        "Card Number: XXXXXXXXXXXX" & cardNum & vbNewLine & _
        "Trans ID: " & transID & vbNewLine & _
        "Auth Code: " & authCode & vbNewLine & _
        "Date/Time: " & Format(Now, "g") & vbNewLine & _
        "Server: " & servName & vbNewLine & vbNewLine

        If mGratuity Then
            mSQL = "SELECT gratuity_slip FROM settings_pos"
            If mQuery.SelectString(mSQL, 0) = "Y" Then
                address3 = address3 & (mQuery.GetSettingNum("gratuity_amt", "settings_pos") * 100) & "% Gratuity was added to this ticket." & vbNewLine & vbNewLine
            End If
        End If

        ' Same signature-line extension and dot-matrix label rule as in CreateSlipDetailed.
        Dim space As String = Chr(95) & Chr(95) & Chr(95) & Chr(95) & Chr(95) & Chr(95) & Chr(95) & Chr(95)
        Dim totStr As String = "SUBTOTAL"
        If My.Settings.dot_matix Then 'Special one line print for dot-matrix
            totStr = "SUBTTL"
            space = ""
        End If
        address3 = address3 & esc.Value & "|rA" & totStr & ": " & String.Format("{0:c}", total) & "   " & vbNewLine & vbNewLine

        mSQL = "SELECT credit_tip_show FROM settings_pos"
        If (Not mQuery.SelectString(mSQL, 0) = "N") And showTip Then address3 = address3 & esc.Value & "|rATIP: ______________" & vbNewLine & vbNewLine & _
                                                        esc.Value & "|rATOTAL: ______________" & vbNewLine & vbNewLine
        If mQuery.GetSetting("credit_sig_show", "settings_pos", False, "") = "Y" And showTip Then address3 = address3 & esc.Value & "|NSIGNATURE: ______________________" & space & vbNewLine & vbNewLine
        ' The email line appears only when credit_email is Y and showTip is set.
        If mQuery.GetSetting("credit_email", "settings_pos", False, "") = "Y" And showTip Then address3 = address3 & esc.Value & "|NEMAIL: ______________________" & space & vbNewLine & vbNewLine
        ' Suggested tips are printed whether or not showTip is set. Each is the charged total
        ' times a rate setting. For example, 40.00 × 0.18 prints "18%" next to $7.20.
        If mQuery.GetSetting("suggested_tip", "settings_pos", False, "") = "Y" Then
            Dim tip1 As Decimal = total * mQuery.GetSettingNum("suggested_tip1", "settings_pos")
            Dim tip2 As Decimal = total * mQuery.GetSettingNum("suggested_tip2", "settings_pos")
            Dim tip3 As Decimal = total * mQuery.GetSettingNum("suggested_tip3", "settings_pos")
            address3 = address3 & esc.Value & "|cA* * * * * * Suggested Tips * * * * * *" & vbNewLine
            address3 = address3 & esc.Value & "|N" & MakePrintString(42, mQuery.GetSettingNum("suggested_tip1", "settings_pos") * 100 & "%", Format(tip1, "c")) & vbNewLine
            address3 = address3 & esc.Value & "|N" & MakePrintString(42, mQuery.GetSettingNum("suggested_tip2", "settings_pos") * 100 & "%", Format(tip2, "c")) & vbNewLine
            address3 = address3 & esc.Value & "|N" & MakePrintString(42, mQuery.GetSettingNum("suggested_tip3", "settings_pos") * 100 & "%", Format(tip3, "c")) & vbNewLine & vbNewLine
        End If

        ' The copy label, such as GUEST or MERCHANT, comes from the caller.
        address3 = address3 & esc.Value & "|cA" & copy & " COPY"
        address3 = address3 & vbNewLine & esc.Value & "|fP" 'Close up the slip 

        Return address3

    End Function

    ''' <summary>
    ''' Builds the slip printed for every failure path: a header, an UNSUCCESSFUL TRANSACTION
    ''' banner, status and reason, then order, masked card and transaction details. No amount is
    ''' printed.
    ''' </summary>
    Public Function CreateDeclinedSlip(ByVal custName As String, ByVal cardNum As String, ByVal authCode As String, ByVal transID As Integer, ByVal orderID As Integer, _
                                        ByVal ticketID As Integer, ByVal result As String, ByVal copy As String)

        Dim esc As New FixedLengthString(1)
        esc.Value = Chr(27)

        Dim restName, address1, address2, address3 As String
        mSQL = "SELECT restName, address1 + ' ' + address2 AS address1, city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) AS address2 FROM settings_pos"
        restName = mQuery.SelectString(mSQL, 0)
        address1 = mQuery.SelectString(mSQL, 1)
        address2 = mQuery.SelectString(mSQL, 2)
        address3 = esc.Value & "|cA" & esc.Value & "|bC" & restName & vbNewLine & address1 & vbNewLine & address2 & vbNewLine & mQuery.GetSetting("restPhone", "settings_pos", False, "") & vbNewLine & vbNewLine

        Try
            cardNum = cardNum.Substring(cardNum.Length - 4, 4)
        Catch
        End Try

        Dim reason As String
        ' The "IP Init" auth text is replaced by a readable connection-error reason. Any other
        ' auth text is printed as the reason unchanged.
        If authCode = "IP Init" Then
            reason = "Internet Connection Error"
        Else
            reason = authCode
        End If

        address3 = address3 & esc.Value & "|cA" & esc.Value & "|4CUNSUCCESSFUL" & vbNewLine & "TRANSACTION" & vbNewLine & vbNewLine
        address3 = address3 & esc.Value & "|N" & esc.Value & "|bCStatus: " & result & vbNewLine & "Reason: " & reason & vbNewLine & vbNewLine & esc.Value & _
        "|NOrder Number: " & orderID & vbNewLine & _
        "Ticket Number: " & ticketID & vbNewLine & vbNewLine & _
        "Card Member: " & custName & vbNewLine & _
        "Card Number: XXXXXXXXXXXX" & cardNum & vbNewLine & _
        "Trans ID: " & transID & vbNewLine & _
        "Date/Time: " & Format(Now, "g") & vbNewLine

        address3 = address3 & esc.Value & "|fP" 'Close up the slip 

        Return address3

    End Function

    ''' <summary>
    ''' Closes with Abort without sending anything.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    ''' <summary>
    ''' Spaces and dashes are stripped so a card number typed in groups passes ValidCardLength as
    ''' bare digits.
    ''' </summary>
    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        'Remove spaces
        txtCard.Text = txtCard.Text.Replace(" ", "")
        txtCard.Text = txtCard.Text.Replace("-", "")
        ProcessCredit()
    End Sub

    ''' <summary>
    ''' Returns from manual entry to swipe mode and restarts the focus timer so the reader's
    ''' keystrokes reach txtCard again.
    ''' </summary>
    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click

        pnlCredit.Visible = True
        pnlManualBtn.Visible = True
        tmrInput.Enabled = True

    End Sub

    ''' <summary>
    ''' Resubmits an existing transaction by its id with Command "5"; no card fields are set. All
    ''' success slips are concatenated, guest copies before merchant copies, and printed as one job
    ''' at the end. Here any nonzero error code aborts, and PROCESSED also counts as success.
    ''' </summary>
    Private Sub ProcessCreditTrout(ByVal troutID As Integer)

        txtAmount.Text = mAmount
        lblCredit.Text = "Processing..."
        tmrInput.Enabled = False
        tmrReset.Enabled = False
        Dim approved As Boolean = False
        Dim printString As String = ""
        Dim printString2 As String = ""

        With PCCharge

            .Path = My.Settings.pccharge_path
            .IPAddress = My.Settings.pccharge_ip
            .Port = My.Settings.pccharge_port

            If .PccSysExists = True Then

                Clear()
                formCheckout.lblReason.Text = "Credit software not found."
                formCheckout.lblDeclined.Text = "Processing Software Not Found"
                ' Unlike ProcessCredit, the declined slip here carries GetTroutD as its
                ' transaction id.
                printString = CreateDeclinedSlip(txtName.Text.Trim, txtCard.Text.Trim, "Check Server for PCCharge", .GetTroutD(), mOrderID, mTicketID, "PCCharge Software Not Found", "")
                Printers.Print(My.Settings.station_printer, printString, My.Settings.terminal, "", "N", 0) 'LPT1
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
                Exit Sub

            End If

            .Command = "5"

            ' A blank or "0.00" amount shows the message and leaves the form open. Nothing is
            ' logged or sent.
            If txtAmount.Text = "0.00" Or Len(txtAmount.Text) < 1 Then

                MessageBox.Show("Amount Required", "Amount Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                pnlCredit.Visible = False
                Clear()
                pnlManualBtn.Visible = False
                processing = False

            Else

                .User = My.Settings.pccharge_user
                .Processor = My.Settings.pccharge_proc
                .MerchantNumber = My.Settings.pccharge_merchant
                .LastValidDate = My.Settings.pccharge_lastvaliddate
                .Multi = My.Settings.pccharge_multi
                .TimeOut = My.Settings.pccharge_timeout
                .Amount = txtAmount.Text.Trim
                ' The transaction id passed in identifies what is resubmitted, in place of the
                ' track and card fields ProcessCredit fills.
                .TroutD = troutID
                .PrintReceipts = "0"
                .XMLtran = True

                Dim dateStr As String = Format(Now, "yyyyMMddHHmmss")
                mSQL = "INSERT INTO orders_credit_response (date, amount, terminal) VALUES ('" _
                    & dateStr & "'," & mAmount & ",'" & My.Settings.terminal & "')"

                mQuery.NonQuery(mSQL)

                .Send()

                If Not .GetErrorCode() = 0 Then
                    'Something went wrong
                    tmrTimeout.Enabled = False

                    printString = CreateDeclinedSlip(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, 0, mOrderID, mTicketID, _
                        .GetResult & " " & .GetErrorCode() & " " & .GetErrorDesc, "")
                    Printers.Print(My.Settings.station_printer, printString, My.Settings.terminal, "", "N", 0) 'LPT1
                    .DeleteUserFiles()
                    .Clear()
                    TrackData = ""
                    Manual = 0
                    Clear()
                    processing = False
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                    Me.Close()
                Else

                    tmrTimeout.Enabled = False

                    ' In this method the response row is updated only after an error-free send.
                    mSQL = "UPDATE orders_credit_response SET response = '" & mQuery.EscapeString(.GetResult()) & " " & mQuery.EscapeString(.GetAuth()) & "', " _
                        & "trout_id = '" & .GetTroutD() & "' WHERE date = " & dateStr

                    mQuery.NonQuery(mSQL)

                    Select Case Trim(.GetResult)
                        Case "CAPTURED", "APPROVED", "PROCESSED"
                            response = .GetTroutD()
                            printString = ""
                            printString2 = ""

                            ' The slips are accumulated into printString here rather than printed
                            ' one by one. printString2 stays empty.
                            For js As Integer = 1 To CInt(mQuery.GetSettingNum("receipt_credit_guest", "settings_pos"))
                                printString = printString & CreateSlip(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, _
                                    txtAmount.Text.Trim, .GetResult, "GUEST", True) & vbNewLine
                            Next

                            For js As Integer = 1 To CInt(mQuery.GetSettingNum("receipt_credit_merchant", "settings_pos"))
                                printString = printString & CreateSlip(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, _
                                    txtAmount.Text.Trim, .GetResult, "MERCHANT", True) & vbNewLine
                            Next

                            For js As Integer = 1 To CInt(mQuery.GetSettingNum("receipt_credit_combined_guest", "settings_pos"))
                                printString = printString & CreateSlipDetailed(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, _
                                    txtAmount.Text.Trim, .GetResult, "GUEST", True) & vbNewLine
                            Next

                            For js As Integer = 1 To CInt(mQuery.GetSettingNum("receipt_credit_combined_merchant", "settings_pos"))
                                printString = printString & CreateSlipDetailed(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, _
                                    txtAmount.Text.Trim, .GetResult, "MERCHANT", True) & vbNewLine
                            Next

                            formCheckout.transID = .GetTroutD()

                            Dim serverID As Integer
                            If Not mServerID = 0 Then
                                serverID = mServerID
                            Else
                                serverID = formMain._UserID
                            End If

                            Dim dateTime As String = Format(Now, "yyyyMMddHHmmss")
                            ' receipt1 stores every slip built in this run, concatenated.
                            mSQL = "INSERT INTO orders_credit (order_id, invoice_id, date, amount, cardholder, issuer, approved, trans_id, auth_code, user_id, receipt1, receipt2) VALUES ('" _
                                & mOrderID & "','" & My.Settings.terminal & "','" _
                                & dateTime & "','" & txtAmount.Text.Trim & "','" & mQuery.EscapeString(txtName.Text) & "','" _
                                & mQuery.EscapeString(txtissuer.Text) & "','A','" & .GetTroutD() & "','" & _
                                mQuery.EscapeString(.GetAuth()) & "','" & serverID & "','" _
                                & mQuery.EscapeString(printString) & "','" & mQuery.EscapeString(printString2) & "')"

                            mQuery.NonQuery(mSQL)

                            If mQuery.GetSetting("offline_credit", "settings_pos", False, "") = "Y" Then 'If it's an offline credit, mark it offline. Likely to be invalid and need to be deleted from POS

                                mSQL = "UPDATE orders_credit SET offline = 'Y' WHERE trans_id = " & .GetTroutD()
                                mQuery.NonQuery(mSQL)

                            End If

                            .DeleteUserFiles()
                            .Clear()
                            TrackData = ""
                            Manual = 0
                            approved = True
                            processing = False
                            ' The combined slips print once, and only when at least one was built.
                            If Not printString = "" Or Not printString2 = "" Then Printers.Print(My.Settings.station_printer, printString & printString2, My.Settings.terminal, "", "Y", 0) 'LPT1
                            Clear()
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()

                        Case "NOT CAPTURED", "NOT APPROVED", "CANCELED", "Error"
                            printString = CreateDeclinedSlip(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, .GetResult, "")
                            Printers.Print(My.Settings.station_printer, printString, My.Settings.terminal, "", "N", 0) 'LPT1
                            formCheckout.lblDeclined.Text = .GetResult
                            Dim auth As String = .GetAuth
                            .DeleteUserFiles()
                            .Clear()
                            TrackData = ""
                            Manual = 0
                            Me.DialogResult = Windows.Forms.DialogResult.Cancel
                            formCheckout.reason = auth
                            Me.Close()

                        Case Else
                            formCheckout.lblReason.Text = .GetAuth
                            formCheckout.lblDeclined.Text = .GetResult
                            printString = CreateDeclinedSlip(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, .GetResult, "")
                            Printers.Print(My.Settings.station_printer, printString, My.Settings.terminal, "", "N", 0) 'LPT1
                            Clear()
                            .DeleteUserFiles()
                            .Clear()
                            TrackData = ""
                            Manual = 0
                            processing = False
                            Me.DialogResult = Windows.Forms.DialogResult.Abort
                            Me.Close()

                    End Select

                End If

            End If

        End With

    End Sub

    ''' <summary>
    ''' Fires when no response arrived within credit_timeout. It prints a communication-timeout slip
    ''' and closes with Cancel.
    ''' </summary>
    Private Sub tmrTimeout_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTimeout.Tick

        Clear()
        formCheckout.lblReason.Text = "Communication Timeout."
        formCheckout.lblDeclined.Text = "No Response Received"
        Dim printString As String = CreateDeclinedSlip(txtName.Text.Trim, txtCard.Text.Trim, "No Response Received", 0, mOrderID, mTicketID, "Communication Timeout.", "") 'Credit never came back
        Printers.Print(My.Settings.station_printer, printString, My.Settings.terminal, "", "N", 0) 'LPT1
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' With a transaction id to resubmit, the work is started from tmrTrout rather than inside
    ''' Load, so it runs once the form is up.
    ''' </summary>
    Private Sub frmCredit_Charge_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not mTroutID = 0 Then tmrTrout.Enabled = True

    End Sub

    Private Sub tmrTrout_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrout.Tick

        ' The timer is disabled before resubmitting so ProcessCreditTrout runs only once per form.
        tmrTrout.Enabled = False
        If Not mTroutID = 0 Then
            ProcessCreditTrout(mTroutID)
        End If

    End Sub
End Class
