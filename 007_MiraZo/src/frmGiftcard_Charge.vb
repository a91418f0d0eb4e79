''' <summary>
''' Takes a gift card payment for an order, with the card either swiped into txtCard as typed text
''' or keyed in by hand, and sends it through the PCGift payment component. Key presses are counted
''' until the swipe's end sentinel arrives, GetParseData cuts the account number out of the swipe,
''' and ProcessCredit checks the inputs, logs the attempt, sends the charge and branches on the
''' returned result. Approved charges are written to orders_credit and printed as guest and merchant
''' slips built by CreateSlip, while declines print a slip from CreateDeclinedSlip and pass the
''' reason to formCheckout. The caller reads the outcome from DialogResult: OK when approved, Cancel
''' for declines and setup failures, and Abort for unrecognised results or the cancel button.
''' formMain and formCheckout must be set before a card is processed, because they are read while
''' processing and while building slips.
''' </summary>
Public Class frmGiftcard_Charge
    ''' <summary>
    ''' Re-entry guard for ProcessCredit. It is set while a charge is in flight so a second Enter or
    ''' swipe cannot send another one, and Clear resets it.
    ''' </summary>
    Private processing As Boolean
    Private mAmount As Decimal
    Private mOrderID As Integer
    Public formMain As frmMain
    Public formCheckout As frmCheckout
    Private mSQL As String
    Private mQuery As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    Private Printers As New MELRATRA.Printer(MELRATRA.Security.returnConnStr(""))
    Private response As Integer = 0
    Private mTicketID, mServerID As Integer
    Private mGratuity As Boolean
    ''' <summary>
    ''' Swipe parsing state. Tracks becomes 2 once a '%' start sentinel is typed, and QuestCount
    ''' counts '?' end sentinels; both return to 0 in Clear and after a parse.
    ''' </summary>
    Dim Tracks As Integer = 0
    Dim QuestCount As Integer = 0
    ''' <summary>
    ''' TrackData holds the cleaned swipe text handed to the component's Track. Manual holds the
    ''' entry mode flag, which is set to 1 after a swipe and to 0 after a result.
    ''' </summary>
    Dim TrackData As String
    Dim Manual As String

    ''' <summary>
    ''' Opens the on-screen keyboard bound to the sender text box when the onscreen_keyboard setting
    ''' is on; the modal dialog writes into that box.
    ''' </summary>
    Private Sub txtEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        If My.Settings.onscreen_keyboard = True Then
            Using frmK As New frmKeyboard
                frmK.textBox = sender
                frmK.ShowDialog()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Works like txtEnter but shows the numeric pad, and is hooked to clicks on the card number
    ''' box.
    ''' </summary>
    Private Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCard.Click
        If My.Settings.onscreen_keyboard = True Then
            Using frmN As New frmNumPad("", False, False)
                frmN.textBox = sender
                frmN.ShowDialog()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Stores the charge context. The amount is what gets sent, orderID goes out as the ticket and
    ''' onto the slips, and a serverID of 0 means the slips and the record use formMain's current
    ''' user instead.
    ''' </summary>
    Public Sub New(ByVal amount As Decimal, ByVal orderID As Integer, ByVal ticketID As Integer, ByVal serverID As Integer, ByVal gratuity As Boolean, Optional ByVal trout_id As Integer = 0)
        InitializeComponent()
        mAmount = amount
        mOrderID = orderID
        mTicketID = ticketID
        mServerID = serverID
        mGratuity = gratuity
        Tracks = 0
        QuestCount = 0
        lblCredit.Text = "Please Swipe Card"
    End Sub

    ''' <summary>
    ''' Keeps focus on txtCard while swipe mode is active, so the reader's keystrokes, which arrive
    ''' as typed text, land in the card box.
    ''' </summary>
    Private Sub tmrInput_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrInput.Tick

        If Not txtCard.Focused Then txtCard.Focus()
    End Sub

    ''' <summary>
    ''' Switches to manual entry: it stops the focus timer, shows the entry panel with the amount
    ''' filled in, and makes Button27 the Enter target so pressing Enter submits the typed card.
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
    ''' Watches each typed character for track sentinels. A '%' marks a two-track swipe and starts
    ''' tmrReset as a timeout; such a swipe is complete at the second '?', while a swipe without '%'
    ''' is complete at its first '?'. Setting Handled keeps that final '?' out of the text box
    ''' before GetParseData reads it. Any run-time error resets the form and asks for another swipe.
    ''' </summary>
    Private Sub txtCard_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCard.KeyPress

        On Error GoTo L0
        Select Case e.KeyChar
            Case "%"
                Tracks = 2
                tmrReset.Enabled = True
            Case "?"
                QuestCount = QuestCount + 1
        End Select
        If Tracks = 2 And QuestCount = 2 Then
            e.Handled = True
            tmrReset.Enabled = False
            GetParseData()
        End If
        If Tracks <> 2 And QuestCount = 1 Then
            e.Handled = True
            tmrReset.Enabled = False
            GetParseData()
        End If
        Exit Sub
L0:
        Clear()
        tmrReset.Enabled = False
        tmrInput.Enabled = True
        MessageBox.Show("Error reading card.  Please try again.")
    End Sub

    ''' <summary>
    ''' Timeout for a swipe that started with '%'. If two '?' sentinels have not arrived by the
    ''' tick, the partial read is discarded and the focus timer resumes for a new swipe.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrReset.Tick
        If QuestCount <> 2 Then
            Clear()
            MessageBox.Show("Error reading card.  Please try again.")
            tmrReset.Enabled = False
            tmrInput.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Extracts the account number from the swipe text. The part after the first ';' is taken, ';'
    ''' and '?' are stripped, and everything before '=' becomes the card number. With no '=' the
    ''' whole remainder is used, and with no ';' the search yields -1 so the whole text is taken.
    ''' For example "%ABC?;1234=5678" gives the remainder "1234=5678" and the card number "1234". A
    ''' non-empty result resets the sentinel counters and goes straight to ProcessCredit.
    ''' </summary>
    Sub GetParseData()
        Dim Endloop As Integer
        Dim cardName As String
        Dim Start As Integer
        Dim ExpirationDate As String
        If txtCard.Text <> "" Then
            cardName = txtCard.Text.Trim
            If Tracks = 2 Then
                Start = cardName.IndexOf("%")
                Endloop = cardName.IndexOf("?")
            End If
            Dim track3Start As Integer = cardName.IndexOf(";")
            Dim track3End As Integer = cardName.Length
            ExpirationDate = cardName.Substring(0, Endloop)

            ' track 3
            Dim strTrack3 As String = cardName.Substring(track3Start + 1, track3End - track3Start - 1)
            If strTrack3.Length > 0 Then
                strTrack3 = strTrack3.Replace(";", "")
                strTrack3 = strTrack3.Replace("?", "")
                Dim start3 As Integer = strTrack3.IndexOf("=")
                If start3 < 0 Then start3 = strTrack3.Length

                Dim accName As String = strTrack3.Substring(0, start3)
                txtCard.Text = ""
                txtCard.Text = accName
                txtAmount.Text = mAmount
                txtTicket.Text = mOrderID
                ' The whole cleaned remainder, including the part after '=', is kept for the
                ' component, while the box shows only the number.
                TrackData = strTrack3
                Manual = 1 'swipe
                Tracks = 0
                ExpirationDate = ""
                strTrack3 = ""
                QuestCount = 0
                ProcessCredit()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the form to the swipe prompt and empties the entry boxes and sentinel counters. It
    ''' also clears the processing guard, so any path that calls it allows a new charge.
    ''' </summary>
    Private Sub Clear()
        processing = False
        lblCredit.Text = "Please Swipe Card"
        txtCard.Text = ""
        txtissuer.Text = ""
        txtAmount.Text = ""
        txtTicket.Text = ""
        QuestCount = 0
        Tracks = 0
    End Sub

    ''' <summary>
    ''' Runs one gift card charge from the current box contents. The processing flag is checked and
    ''' set first, so only one charge is sent at a time. Setup and card-length failures print a
    ''' declined slip and close with Cancel, while an empty amount returns to the form instead. The
    ''' component is then loaded from settings and the boxes, the attempt is logged, Send is called,
    ''' and the trimmed result picks one of three outcome branches.
    ''' </summary>
    Private Sub ProcessCredit()
        If processing = False Then
            processing = True
            pnlCredit.Visible = True
            lblCredit.Text = "Processing..."
            ' Both timers stop so a focus change or a swipe timeout cannot fire during the send.
            tmrInput.Enabled = False
            tmrReset.Enabled = False

            Dim Approved As Boolean = False
            Dim slip As String = ""
            Dim merchantSlip As String = ""
            With PCGift
                .Path = My.Settings.pccharge_path
                .IPAddress = My.Settings.pccharge_ip
                .Port = My.Settings.pccharge_port
                If .PccSysExists = True Then
                    Clear()
                    formCheckout.lblReason.Text = "Credit software not found."
                    formCheckout.lblDeclined.Text = "Processing Software Not Found"
                    slip = CreateDeclinedSlip("", txtCard.Text.Trim, "Check Server for PCCharge", 0, mOrderID, mTicketID, "PCCharge Software Not Found", "")
                    Printers.Print(My.Settings.station_printer, slip, My.Settings.terminal, "", "N", 0)
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
                    Exit Sub
                End If
                ' A card number whose length the component rejects ends the charge here with a
                ' Card Read Error slip.
                If .ValidCardLength(txtCard.Text) = False Then
                    Clear()
                    formCheckout.lblReason.Text = "Invalid Card."
                    formCheckout.lblDeclined.Text = "Card Read Error"
                    slip = CreateDeclinedSlip("", txtCard.Text.Trim, "Invalid Card", 0, mOrderID, mTicketID, "Card Read Error", "")
                    Printers.Print(My.Settings.station_printer, slip, My.Settings.terminal, "", "N", 0)
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
                    Exit Sub
                End If
                .Action = 25
                ' An empty box or "0.00" stops the charge here. The form clears and stays open so
                ' the cashier can try again.
                If txtAmount.Text = "0.00" Or Len(txtAmount.Text) < 1 Then
                    MessageBox.Show("Amount Required", "Amount Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    pnlCredit.Visible = False
                    Clear()
                    pnlManualBtn.Visible = False
                    processing = False
                    Exit Sub
                End If
                .User = My.Settings.pccharge_user
                .Processor = My.Settings.valutec_proc
                .MerchantNumber = My.Settings.valutec_mid
                ' The processor code from settings picks the Industry value: VTEC sends 2, VLNK
                ' sends 1, and any other code leaves the component's value as it was.
                If My.Settings.valutec_proc = "VTEC" Then
                    .Industry = 2
                ElseIf My.Settings.valutec_proc = "VLNK" Then
                    .Industry = 1
                End If
                .Manual = Manual

                .Track = TrackData
                ' For VLNK the amount goes out negated, so a 12.50 charge is sent as -12.5; other
                ' processors get the box text as it stands.
                If My.Settings.valutec_proc = "VLNK" Then
                    .Amount = -CDbl(txtAmount.Text.Trim)
                Else
                    .Amount = txtAmount.Text.Trim
                End If
                .Card = txtCard.Text.Trim
                .Ticket = mOrderID
                .PrintReceipts = "0"
                .XMLtran = True
                ' This timestamp, accurate to the second, together with the terminal name
                ' identifies the log row, so the update after Send can find it.
                Dim dt As String = Format(Now, "yyyyMMddHHmmss")

                ' The log row is inserted before Send, so a record of the attempt exists before
                ' the request goes out; its response and transaction ID are filled in afterwards.
                mSQL = "INSERT INTO orders_credit_response (date, amount, terminal) VALUES ('" & dt & "'," & mAmount & ",'" & My.Settings.terminal & "')"
                mQuery.NonQuery(mSQL)

                .Send()
                ' save the response
                mSQL = "UPDATE orders_credit_response SET response = '" & mQuery.EscapeString(.GetResult) & " " & mQuery.EscapeString(.GetAuth) & "', trout_id = '" & mQuery.EscapeString(.GetTroutD()) & "' WHERE date = " & dt & " AND terminal = '" & mQuery.EscapeString(My.Settings.terminal) & "'"
                mQuery.NonQuery(mSQL)

                ' CAPTURED or APPROVED counts as success. NOT CAPTURED, NOT APPROVED, CANCELED and
                ' Error are declines that close with Cancel, and any other text closes with Abort
                ' after a declined slip.
                Dim myResult As String = Trim(.GetResult())
                Select Case myResult
                    Case "CAPTURED", "APPROVED"
                        response = .GetTroutD
                        slip = CreateSlip("", txtCard.Text.Trim, .GetAuth(), .GetTroutD, mOrderID, mTicketID, txtAmount.Text.Trim, .GetResult, "GUEST", .GetGiftCardBalance)
                        merchantSlip = CreateSlip("", txtCard.Text.Trim, .GetAuth(), .GetTroutD, mOrderID, mTicketID, txtAmount.Text.Trim, .GetResult, "MERCHANT", .GetGiftCardBalance)
                        ' The server recorded and printed is the form's serverID, unless it is 0,
                        ' in which case the logged-in user from formMain is used.
                        Dim _server As Integer
                        If mServerID <> 0 Then
                            _server = mServerID
                        Else
                            _server = formMain._UserID
                        End If
                        Dim dt2 As String = Format(Now, "yyyyMMddHHmmss")

                        ' Stores the approved charge with the terminal name in invoice_id, both
                        ' slips as receipts and giftcard set to 'Y'. The card number is encrypted
                        ' by the database's ENCRYPTBYPASSPHRASE rather than stored as entered.
                        mSQL = "INSERT INTO orders_credit (order_id, invoice_id, date, amount, cardholder, issuer, approved, trans_id, auth_code, user_id, receipt1, receipt2, giftcard, giftcard_num) VALUES ('" & mOrderID & "','" & My.Settings.terminal & "','" & dt2 & "','" & txtAmount.Text.Trim & "','" & mQuery.EscapeString("") & "','" & mQuery.EscapeString(txtissuer.Text) & "','A','" & mQuery.EscapeString(.GetTroutD) & "','" & mQuery.EscapeString(.GetAuth) & "','" & _server & "','" & mQuery.EscapeString(slip) & "','" & mQuery.EscapeString(merchantSlip) & "','Y',ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQuery.EscapeString(txtCard.Text.Trim) & "'))"
                        mQuery.NonQuery(mSQL)

                        ' Component files and state are cleared before printing, so the next
                        ' charge starts from an empty component.
                        .DeleteUserFiles()
                        .Clear()
                        TrackData = ""
                        Manual = 0
                        Approved = True
                        processing = False
                        ' The guest and merchant slips go to the station printer as one job.
                        Printers.Print(My.Settings.station_printer, slip & merchantSlip, My.Settings.terminal, "", "Y", 0)
                        Clear()
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    ' Declines hand the auth text to formCheckout both as the visible reason and
                    ' as its reason field, so the checkout screen can show why the card failed.
                    Case "NOT CAPTURED", "NOT APPROVED", "CANCELED", "Error"
                        slip = CreateDeclinedSlip("", txtCard.Text.Trim, .GetAuth(), .GetTroutD, mOrderID, mTicketID, .GetResult, "")
                        Printers.Print(My.Settings.station_printer, slip, My.Settings.terminal, "", "N", 0)
                        formCheckout.lblReason.Text = .GetAuth
                        formCheckout.lblDeclined.Text = .GetResult
                        .DeleteUserFiles()
                        .Clear()
                        TrackData = ""
                        Manual = 0
                        Dim strError As String = .GetAuth
                        Me.DialogResult = Windows.Forms.DialogResult.Cancel
                        formCheckout.reason = strError
                        Me.Close()
                    Case Else
                        formCheckout.lblReason.Text = .GetAuth
                        formCheckout.lblDeclined.Text = .GetResult
                        slip = CreateDeclinedSlip("", txtCard.Text.Trim, .GetAuth(), .GetTroutD, mOrderID, mTicketID, .GetResult, "")
                        Printers.Print(My.Settings.station_printer, slip, My.Settings.terminal, "", "N", 0)
                        Clear()
                        .DeleteUserFiles()
                        .Clear()
                        TrackData = ""
                        Manual = 0
                        processing = False
                        Me.DialogResult = Windows.Forms.DialogResult.Abort
                        Me.Close()
                End Select

            End With

        End If

    End Sub

    ''' <summary>
    ''' Builds the approved slip text for the station printer. The restaurant name and address come
    ''' from settings_pos, and the server's first name is decrypted from employees. The card number
    ''' is cut to its last four digits behind a fixed mask, so "6011223344" prints as
    ''' XXXXXXXXXXXX3344. The copy argument labels the footer, for example GUEST COPY, and each
    ''' ESC-prefixed code is a printer control sequence embedded in the text.
    ''' </summary>
    Function CreateSlip(ByVal custName As String, ByVal cardNum As String, ByVal authCode As String, ByVal transID As Integer, ByVal orderID As Integer, ByVal ticketID As Integer, ByVal total As Decimal, ByVal result As String, ByVal copy As String, ByVal balance As Decimal)

        Dim esc As New Compatibility.VB6.FixedLengthString(1)
        Dim slip As String
        Dim address1 As String
        Dim address2 As String
        esc.Value = Chr(27)
        Dim _server As Integer
        If mServerID <> 0 Then
            _server = mServerID
        Else
            _server = formMain._UserID
        End If
        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS fname FROM employees WHERE employee_id = '" & _server & "'"
        Dim serverName As String = mQuery.SelectString(mSQL, 0)
        mSQL = "SELECT restName, address1 + ' ' + address2 AS address1, city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) AS address2 FROM settings_pos"
        Dim restName = mQuery.SelectString(mSQL, 0)
        address1 = mQuery.SelectString(mSQL, 1)
        address2 = mQuery.SelectString(mSQL, 2)

        slip = esc.Value & "|cA" & esc.Value & "|bC" & restName & vbNewLine _
                           & address1 & vbNewLine _
                           & address2 & vbNewLine _
                & vbNewLine

        ' A number shorter than four characters makes Substring throw, and the empty Catch then
        ' leaves the number as passed.
        Try
            cardNum = cardNum.Substring(cardNum.Length - 4, 4)
        Catch
        End Try
        ' Delivery orders, marked by a formMain._Method of "V", get an extra header line.
        If formMain._Method = "V" Then
            slip = slip & esc.Value & "|cA" & esc.Value & "|4CDELIVERY ORDER" & vbNewLine & vbNewLine
        End If
        slip = slip & esc.Value & "|cA" & esc.Value & "|4C*** GIFTCARD ***" & vbNewLine & vbNewLine & esc.Value & "|NOrder Number: " & orderID & vbNewLine & _
                   "Ticket Number: " & ticketID & vbNewLine & vbNewLine & _
                  "Status: " & result & vbNewLine & _
                  "Card Number: XXXXXXXXXXXX" & cardNum & vbNewLine & _
                  "Trans ID: " & transID & vbNewLine & _
                  "Auth Code: " & authCode & vbNewLine & _
                  "Date/Time: " & Format(Now, "g") & vbNewLine & _
                  "Server: " & serverName & vbNewLine & _
                  vbNewLine & _
                  "Remaining Balance: " & Format(balance, "c") & vbNewLine & vbNewLine

        ' The gratuity line appears only when this ticket carries gratuity and settings_pos
        ' enables the slip note. The stored gratuity_amt is multiplied by 100, so 0.18 prints as
        ' 18%.
        If mGratuity = True Then
            mSQL = "SELECT gratuity_slip FROM settings_pos"
            If mQuery.SelectString(mSQL, 0) = "Y" Then
                slip = slip & mQuery.GetSettingNum("gratuity_amt", "settings_pos") * 100 & "% Gratuity was added to this ticket." & vbNewLine & vbNewLine
            End If
        End If
        slip = slip & esc.Value & "|rASUBTOTAL: " & String.Format("{0:c}", total) & vbNewLine & vbNewLine
        mSQL = "SELECT credit_tip_show FROM settings_pos"
        ' Tip and total lines are printed unless credit_tip_show is exactly "N", so an empty or
        ' any other value shows them.
        If mQuery.SelectString(mSQL, 0) <> "N" Then
            slip = slip & "TIP: ______________" & vbNewLine & vbNewLine & "TOTAL: ______________" & vbNewLine & vbNewLine
        End If
        slip = slip & esc.Value & "|NSIGNATURE: ______________________________" & vbNewLine & vbNewLine & _
                   esc.Value & "|cA" & copy & " COPY"
        slip = slip & esc.Value & "|fP"
        Return slip
    End Function

    ''' <summary>
    ''' Builds the unsuccessful-transaction slip in the same layout, with status and reason near the
    ''' top. An auth text of "IP Init" prints as Internet Connection Error, and any other text
    ''' prints as the reason itself. custName prints as Card Member, and callers here pass it empty.
    ''' </summary>
    Function CreateDeclinedSlip(ByVal custName As String, ByVal cardNum As String, ByVal authCode As String, ByVal transID As Integer, ByVal orderID As Integer, ByVal ticketID As Integer, ByVal result As String, ByVal copy As String)

        Dim esc As New Compatibility.VB6.FixedLengthString(1)
        Dim slip As String
        esc.Value = Chr(27)
        Dim reason As String
        mSQL = "SELECT restName, address1 + ' ' + address2 AS address1, city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) AS address2 FROM settings_pos"
        Dim restName = mQuery.SelectString(mSQL, 0)
        Dim address1 = mQuery.SelectString(mSQL, 1)
        Dim address2 = mQuery.SelectString(mSQL, 2)

        slip = esc.Value & "|cA" & esc.Value & "|bC" & restName & vbNewLine _
                         & address1 & vbNewLine _
                         & address2 & vbNewLine & vbNewLine

        Try
            cardNum = cardNum.Substring(cardNum.Length - 4, 4)
        Catch
        End Try

        If authCode = "IP Init" Then
            reason = "Internet Connection Error"
        Else
            reason = authCode
        End If
        slip = slip & esc.Value & "|cA" & esc.Value & "|4CUNSUCCESSFUL" & vbNewLine & "TRANSACTION" & vbNewLine & vbNewLine & _
               esc.Value & "|N" & esc.Value & "|bCStatus: " & result & vbNewLine & "Reason: " & reason & vbNewLine & vbNewLine & _
               esc.Value & "|NOrder Number: " & orderID & vbNewLine & _
                   "Ticket Number: " & ticketID & vbNewLine & vbNewLine & _
                  "Card Member: " & custName & vbNewLine & _
                  "Card Number: XXXXXXXXXXXX" & cardNum & vbNewLine & _
                  "Trans ID: " & transID & vbNewLine & _
                  "Date/Time: " & Format(Now, "g") & vbNewLine
        slip = slip & esc.Value & "|fP"
        Return slip

    End Function
    ''' <summary>
    ''' Cancel button: closes with Abort, the same result the caller sees for unrecognised processor
    ''' results.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub


    ''' <summary>
    ''' Manual submit: spaces and dashes are removed first, so "1234 5678-90" is sent as
    ''' "1234567890".
    ''' </summary>
    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        txtCard.Text = txtCard.Text.Replace(" ", "")
        txtCard.Text = txtCard.Text.Replace("-", "")
        ProcessCredit()
    End Sub

    ''' <summary>
    ''' Returns from manual entry to the swipe prompt and restarts the focus timer, so the reader's
    ''' input reaches txtCard again.
    ''' </summary>
    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        pnlCredit.Visible = True
        pnlManualBtn.Visible = True
        tmrInput.Enabled = True
    End Sub
End Class
