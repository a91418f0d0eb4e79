Imports Microsoft.VisualBasic.Compatibility.VB6
Imports MELRATRA
''' <summary>
''' Runs a gift card activation dialog: the card arrives either as a magnetic-stripe swipe typed as
''' keystrokes into txtCard, or through a manual entry panel, and is then sent through the PCGift
''' component for the amount given to the constructor. The KeyPress handler counts '%' and '?'
''' sentinels to detect a finished swipe, GetParseData pulls the account number from track 2, and
''' ProcessCredit sends the request, logs it, stores approvals and prints slips built by CreateSlip
''' or CreateDeclinedSlip. The caller must set formCheckout and formMain before a card is processed,
''' because declines write to formCheckout and approved slips read formMain. The result reaches the
''' caller as DialogResult: OK on approval, Cancel on decline or setup failure, and Abort otherwise.
''' </summary>
Public Class frmGiftcard_Valutec_Activate

    ''' <summary>
    ''' When the onscreen_keyboard setting is on, shows the full on-screen keyboard modally, bound
    ''' to the sender text box, and disposes it once it closes, even if ShowDialog throws.
    ''' </summary>
    Private Sub txtEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        If My.Settings.onscreen_keyboard Then
            Dim frmKeyboard As New frmKeyboard
            frmKeyboard.textBox = sender
            Try
                frmKeyboard.ShowDialog()
            Finally
                frmKeyboard.Dispose()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' This is the numeric-pad version of txtEnter, raised when txtCard is clicked, so a touch user
    ''' can key a card number by hand.
    ''' </summary>
    Private Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCard.Click
        If My.Settings.onscreen_keyboard Then
            Dim frmNumPad As New frmNumPad("", False, False)
            frmNumPad.textBox = sender
            Try
                frmNumPad.ShowDialog()
            Finally
                frmNumPad.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Acts as the re-entry guard for ProcessCredit, so a second swipe or button press while a
    ''' request is in flight does nothing.
    ''' </summary>
    Dim processing As Boolean
    Dim mAmount As Decimal
    Dim mOrderID As Integer
    Public formMain As frmMain
    Public formCheckout As frmCheckout
    Dim mSQL As String
    ''' <summary>
    ''' mQuery and Printers are built once per form from the same connection string, and every SQL
    ''' statement and slip print in this form goes through them.
    ''' </summary>
    Dim mQuery As New Query(CStr(Security.returnConnStr("")))
    Dim Printers As New Printer(CStr(Security.returnConnStr("")))
    ''' <summary>
    ''' Holds the PCGift transaction ID of the last approval, converted to Integer.
    ''' </summary>
    Dim response As Integer = 0
    Dim mTicketID, mServerID As Integer
    Dim mGratuity As Boolean

    ''' <summary>
    ''' Tracks becomes 2 once a '%' (the track 1 start sentinel) is typed; QuestCount counts '?' end
    ''' sentinels. Together they decide when a swipe is complete.
    ''' </summary>
    Dim Tracks As Integer = 0, QuestCount As Integer = 0
    Dim TrackData As String
    ''' <summary>
    ''' Manual is a String but gets the numbers 1 and 0, which convert to "1" and "0"; its current
    ''' value and TrackData are passed to PCGift on each send.
    ''' </summary>
    Dim Manual As String

    ''' <summary>
    ''' amount is shown at once in the title label and later copied into txtAmount; orderID becomes
    ''' the PCGift ticket number.
    ''' </summary>
    Public Sub New(ByVal amount As Decimal, ByVal orderID As Integer, ByVal ticketID As Integer, ByVal serverID As Integer)
        InitializeComponent()
        mAmount = amount
        mOrderID = orderID
        mTicketID = ticketID
        mServerID = serverID


        lblGiftcard.Text = Format(amount, "c") & " Giftcard"

        Tracks = 0
        QuestCount = 0
        lblCredit.Text = "Please Swipe Gift Card"
    End Sub
    ''' <summary>
    ''' Pulls focus back to txtCard on each tick, so swiped keystrokes always land in the box whose
    ''' KeyPress handler watches for sentinels.
    ''' </summary>
    Private Sub tmrInput_Tick(sender As System.Object, e As System.EventArgs) Handles tmrInput.Tick
        If Not txtCard.Focused Then
            txtCard.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Switches to manual entry: the focus timer stops so the user can type in other fields, and
    ''' Enter now triggers Button27.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        tmrInput.Enabled = False
        pnlPCCharge.Visible = True
        Me.AcceptButton = Button27

        txtAmount.Text = mAmount
        pnlCredit.Visible = False
        pnlManualBtn.Visible = False
    End Sub
    ''' <summary>
    ''' A track 1 + track 2 swipe ends on its second '?', a track-2-only swipe on its first. For
    ''' those, the final '?' is marked Handled, so it never reaches txtCard.Text.
    ''' </summary>
    Private Sub txtCard_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCard.KeyPress
        On Error GoTo message
        Select Case e.KeyChar
            Case "%"
                Tracks = 2
                tmrReset.Enabled = True
            Case "?"
                QuestCount += 1
        End Select

        ' In VB, Not binds looser than "=", so the second test reads "(Tracks is not 2) And
        ' (QuestCount is 1)".
        If Tracks = 2 And QuestCount = 2 Then
            e.Handled = True
            tmrReset.Enabled = False
            GetParseData()
        ElseIf Not Tracks = 2 And QuestCount = 1 Then
            e.Handled = True
            tmrReset.Enabled = False
            GetParseData()
        End If
        Exit Sub
' Any runtime error in the handler, including one raised inside GetParseData or ProcessCredit,
' lands here and resets for a fresh swipe.
message:
        Clear()
        tmrReset.Enabled = False
        tmrInput.Enabled = True
        MessageBox.Show("Error reading card.  Please try again.")

    End Sub
    ''' <summary>
    ''' tmrReset starts on the '%'; if it ticks before two '?' have arrived, the partial swipe is
    ''' dropped and swipe mode starts again.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrReset.Tick
        If Not QuestCount = 2 Then
            Clear()
            MessageBox.Show("Error reading card.  Please try again.")
            tmrReset.Enabled = False
            tmrInput.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Takes the account number from track 2, meaning the text after ';' up to '='. Example:
    ''' "%B...?;1234567890=1234" gives questPos = first '?' and semiPos = index of ';', so
    ''' cardTrack2 = "1234567890=1234" and cardnum = "1234567890".
    ''' </summary>
    Public Sub GetParseData()

        Dim cardnum As String
        Dim carddata As String
        Dim equalPosition As Integer

        If Not txtCard.Text = "" Then

            carddata = txtCard.Text.Trim

            Dim percentPos As Integer
            Dim questPos As Integer
            Dim fieldPos As Integer
            Dim semiPos As Integer
            Dim endPos As Integer


            ' With no '%', questPos stays 0 and cardTrack1 is empty. With no ';', semiPos is -1
            ' and cardTrack2 becomes the whole text.
            If Tracks = 2 Then
                percentPos = carddata.IndexOf("%")
                questPos = carddata.IndexOf("?")
            End If
            semiPos = carddata.IndexOf(";")
            endPos = carddata.Length
            Dim cardTrack1 As String = carddata.Substring(0, questPos)
            Dim cardTrack2 As String = carddata.Substring(semiPos + 1, endPos - semiPos - 1)

            If cardTrack2.Length > 0 Then
                cardTrack2 = cardTrack2.Replace(";", "")
                cardTrack2 = cardTrack2.Replace("?", "")

                equalPosition = cardTrack2.IndexOf("=")
                ' A track with no '=' is used whole as the card number.
                If equalPosition < 0 Then equalPosition = cardTrack2.Length

                cardnum = cardTrack2.Substring(0, equalPosition)

                txtCard.Text = ""
                txtCard.Text = cardnum
                txtAmount.Text = mAmount
                txtTicket.Text = mOrderID

                ' The cleaned track 2 text and a Manual flag of 1 go to PCGift. The counters are
                ' reset first, so the next swipe starts from zero.
                TrackData = cardTrack2
                Manual = 1

                Tracks = 0
                cardTrack1 = ""
                cardTrack2 = ""
                QuestCount = 0
                ProcessCredit(True)
            End If
        End If


    End Sub
    ''' <summary>
    ''' Puts the form back in swipe-waiting state and drops the processing guard. It does not touch
    ''' the timers or PCGift.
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
    ''' activate = True sends action "28" and False sends "27". The only False call is the retry
    ''' made when the reply's auth text is "ALREADY ACTIVE".
    ''' </summary>
    Private Sub ProcessCredit(ByVal activate As Boolean)
        If Not processing Then
            processing = True
            pnlCredit.Visible = True
            lblCredit.Text = "Processing..."
            tmrInput.Enabled = False
            tmrReset.Enabled = False

            Dim voided As Boolean = False
            Dim recieptContentHold As String = ""
            Dim recieptContent As String = ""

            With PCGift
                .Path = My.Settings.pccharge_path
                .IPAddress = My.Settings.pccharge_ip
                .Port = My.Settings.pccharge_port

                ' When PccSysExists is True, the form prints a declined slip, sets the checkout
                ' labels and closes with Cancel, with nothing sent.
                If .PccSysExists Then
                    Clear()
                    formCheckout.lblReason.Text = "Credit software not found."
                    formCheckout.lblDeclined.Text = "Processing Software Not Found"
                    recieptContentHold = CreateDeclinedSlip("", txtCard.Text.Trim, "Check Server for PCCharge", 0, mOrderID, mTicketID, "PCCharge Software Not Found", "")
                    Printers.Print(My.Settings.station_printer, recieptContentHold, My.Settings.terminal, "", "N", 0)
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
                    Exit Sub
                End If

                If Not .ValidCardLength(txtCard.Text) Then
                    Clear()
                    formCheckout.lblReason.Text = "Invalid Card."
                    formCheckout.lblDeclined.Text = "Card Read Error"
                    recieptContentHold = CreateDeclinedSlip("", txtCard.Text.Trim, "Invalid Card", 0, mOrderID, mTicketID, "Card Read Error", "")
                    Printers.Print(My.Settings.station_printer, recieptContentHold, My.Settings.terminal, "", "N", 0)
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
                    Exit Sub
                End If

                ' The action code is chosen before the amount check, but it only matters once Send
                ' runs.
                If activate Then
                    .Action = "28"
                Else
                    .Action = "27"
                End If

                ' Here the form stays open: an empty or "0.00" amount resets the fields and drops
                ' the guard so the user can try again.
                If txtAmount.Text = "0.00" Or Len(txtAmount.Text) < 1 Then
                    MessageBox.Show("Amount Required", "Amount Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    pnlCredit.Visible = False
                    Clear()
                    pnlManualBtn.Visible = False
                    processing = False
                    Exit Sub
                End If

                .User = My.Settings.pccharge_user
                .Processor = My.Settings.valutec_proc
                .MerchantNumber = My.Settings.valutec_mid
                ' Only processor values "VTEC" and "VLNK" set Industry; any other setting leaves
                ' it unchanged.
                If My.Settings.valutec_proc = "VTEC" Then
                    .Industry = "2"
                ElseIf My.Settings.valutec_proc = "VLNK" Then
                    .Industry = "1"
                End If
                .Manual = Manual
                .Track = TrackData
                .Amount = txtAmount.Text.Trim
                .Card = txtCard.Text.Trim
                .Ticket = mOrderID
                .PrintReceipts = "0"
                .XMLtran = True

                ' A row is written before Send and updated after it. The UPDATE finds that row by
                ' this second-resolution timestamp plus the terminal name.
                Dim tranDate As String = Format(Now(), "yyyyMMddHHmmss")

                mSQL = "INSERT INTO orders_credit_response (date, amount, terminal) VALUES ('" & tranDate & "'," & mAmount & ",'" & My.Settings.terminal & "')"
                mQuery.NonQuery(mSQL)
                .Send()

                mSQL = "UPDATE orders_credit_response SET response = '" & mQuery.EscapeString(.GetResult & " " & .GetAuth) & "', trout_id = '" & mQuery.EscapeString(.GetTroutD) & "' WHERE date = " & tranDate & " AND terminal = '" & mQuery.EscapeString(My.Settings.terminal) & "'"
                mQuery.NonQuery(mSQL)

                ' The result text is trimmed and then matched case-sensitively; anything not
                ' listed goes to Case Else.
                Select Case Trim(.GetResult)
                    Case "CAPTURED", "APPROVED"
                        response = .GetTroutD
                        ' Two slips are built from the same reply: a GUEST copy and a MERCHANT
                        ' copy. Both are stored in orders_credit and then printed together as one
                        ' job.
                        recieptContentHold = CreateSlip("", txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, txtAmount.Text.Trim, .GetResult, "GUEST", .GetGiftCardBalance)
                        recieptContent = CreateSlip("", txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, txtAmount.Text.Trim, .GetResult, "MERCHANT", .GetGiftCardBalance)

                        Dim serverID As Integer
                        ' A serverID of 0 means none was given, so the logged-in user from
                        ' formMain is credited. CreateSlip uses the same rule.
                        If Not mServerID = 0 Then
                            serverID = mServerID
                        Else
                            serverID = formMain._UserID
                        End If

                        Dim giftDate As String = Format(Now(), "yyyyMMddHHmmss")

                        ' The terminal name fills invoice_id, approved is set to 'A' and giftcard
                        ' to 'Y'.
                        mSQL = "INSERT INTO orders_credit (order_id, invoice_id, date, amount, cardholder, issuer, approved, trans_id, auth_code, user_id, receipt1, receipt2, giftcard) VALUES ('" & _
                                  mOrderID & "','" & My.Settings.terminal & "','" & giftDate & "','" & mQuery.EscapeString(txtAmount.Text.Trim) & "','" & mQuery.EscapeString("") & "','" & mQuery.EscapeString(txtissuer.Text) & "','" & _
                                  "A" & "','" & mQuery.EscapeString(.GetTroutD) & "','" & mQuery.EscapeString(.GetAuth) & "','" & serverID & "','" & mQuery.EscapeString(recieptContentHold) & "','" & mQuery.EscapeString(recieptContent) & "','" & "Y" & "')"
                        mQuery.NonQuery(mSQL)

                        ' PCGift state is cleared before printing and closing, so the next
                        ' transaction starts from empty fields.
                        .DeleteUserFiles()
                        .Clear()

                        TrackData = ""
                        Manual = 0
                        voided = True
                        processing = False

                        'PRINT BOTH COPIES THAT WERE CREATED
                        Printers.Print(My.Settings.station_printer, recieptContentHold & recieptContent, My.Settings.terminal, "", "Y", 0)

                        Clear()
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()

                    Case "NOT CAPTURED", "NOT APPROVED", "CANCELED", "Error"
                        ' The guard is reset before the recursive call so that call passes the
                        ' processing check. It repeats validation, logging and Send with the other
                        ' action code.
                        If .GetAuth.Trim = "ALREADY ACTIVE" Then
                            processing = False
                            .DeleteUserFiles()
                            .Clear()
                            ProcessCredit(False)
                        Else
                            recieptContent = CreateDeclinedSlip("", txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, .GetResult, "")
                            Printers.Print(My.Settings.station_printer, recieptContent, My.Settings.terminal, "", "N", 0)
                            formCheckout.lblReason.Text = .GetAuth
                            formCheckout.lblDeclined.Text = .GetResult

                            .DeleteUserFiles()
                            .Clear()

                            TrackData = ""
                            Manual = 0

                            ' The auth text is also given to formCheckout.reason so the checkout
                            ' screen can show why the card failed.
                            Dim setting As String = .GetAuth
                            Me.DialogResult = Windows.Forms.DialogResult.Cancel
                            formCheckout.reason = setting
                            Me.Close()
                            Exit Sub
                        End If
                    ' Any other result prints a declined slip and closes with Abort rather than
                    ' Cancel.
                    Case Else
                        formCheckout.lblReason.Text = .GetAuth
                        formCheckout.lblDeclined.Text = .GetResult
                        recieptContent = CreateDeclinedSlip("", txtCard.Text.Trim, .GetAuth, .GetTroutD, mOrderID, mTicketID, .GetResult, "")
                        Printers.Print(My.Settings.station_printer, recieptContent, My.Settings.terminal, "", "N", 0)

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

    ''' <returns>Slip as string.</returns>
    Public Function CreateSlip(ByVal custName As String, ByVal cardNum As String, ByVal authCode As String, ByVal transID As Integer, ByVal orderID As Integer, ByVal ticketID As Integer, ByVal total As Decimal, ByVal result As String, ByVal copy As String, ByVal balance As Decimal)
        Dim restName As String
        Dim lineone As String
        Dim linetwo As String
        Dim escape As FixedLengthString = New FixedLengthString(1)
        Dim serverID As Integer

        ' Each formatting code in the slip starts with this single ESC character.
        escape.Value = Chr(27)

        If Not mServerID = 0 Then
            serverID = mServerID
        Else
            serverID = formMain._UserID
        End If

        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS fname FROM employees WHERE employee_id = '" & serverID & "'"
        Dim mServer As String = mQuery.SelectString(mSQL, 0)

        mSQL = "SELECT restName, address1 + ' ' + address2 AS address1, city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) AS address2 FROM settings_pos"
        restName = mQuery.SelectString(mSQL, 0)
        lineone = mQuery.SelectString(mSQL, 1)
        linetwo = mQuery.SelectString(mSQL, 2)

        Dim slip As String = escape.Value & "|cA" & escape.Value & "|bC" & restName & vbNewLine & lineone & vbNewLine & linetwo & vbNewLine & vbNewLine

        Try
            ' Keeps the last four digits, so "1234567890" becomes "7890". A number shorter than
            ' four characters throws, and the empty Catch leaves it whole.
            cardNum = cardNum.Substring(cardNum.Length - 4, 4)
        Catch

        End Try

        'CHECKS TO SEE IF THIS CAME FROM A CARRY OUT ORDER
        If formMain._Method = "V" Then
            slip &= escape.Value & "|cA" & escape.Value & "|4CDELIVERY ORDER" & vbNewLine & vbNewLine
        End If

        slip &= escape.Value & "|cA" & escape.Value & "|4C*** GIFTCARD ***" & vbNewLine & vbNewLine

        slip &= escape.Value & "|NOrder Number: " & orderID & vbNewLine & _
                          "Ticket Number: " & ticketID & vbNewLine & vbNewLine & _
                          "Status: " & result & vbNewLine & _
                          "Card Number: XXXXXXXXXXXX" & cardNum & vbNewLine & _
                          "Trans ID: " & transID & vbNewLine & _
                          "Auth Code: " & authCode & vbNewLine & _
                          "Date/Time: " & Format(Now(), "g") & vbNewLine & _
                          "Server: " & mServer & vbNewLine & vbNewLine

        ' "Value Added" is read from txtAmount, not from the total parameter, so txtAmount must
        ' still hold a number when this runs.
        slip &= escape.Value & "|NValue Added: " & Format(CDec(txtAmount.Text), "c") & vbNewLine & _
                           "New Balance: " & Format(balance, "c") & vbNewLine

        slip &= escape.Value & "|cA" & copy & " COPY"

        slip &= escape.Value & "|fP"

        Return slip
    End Function
    ''' <returns>Slip as string.</returns>
    Public Function CreateDeclinedSlip(ByVal custName As String, ByVal cardNum As String, ByVal authCode As String, ByVal transID As Integer, ByVal orderID As Integer, ByVal ticketID As Integer, ByVal result As String, ByVal copy As String)
        Dim restName As String
        Dim lineone As String
        Dim linetwo As String
        Dim escape As FixedLengthString = New FixedLengthString(1)
        escape.Value = Chr(27)

        mSQL = "SELECT restName, address1 + ' ' + address2 AS address1, city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) AS address2 FROM settings_pos"
        restName = mQuery.SelectString(mSQL, 0)
        lineone = mQuery.SelectString(mSQL, 1)
        linetwo = mQuery.SelectString(mSQL, 2)

        Dim notCaptured As String
        Dim slip As String = escape.Value & "|cA" & escape.Value & "|bC" & restName & vbNewLine & lineone & vbNewLine & linetwo & vbNewLine & vbNewLine

        Try
            cardNum = cardNum.Substring(cardNum.Length - 4, 4)
        Catch

        End Try

        ' The auth text "IP Init" is printed as a connection error; any other auth text is printed
        ' as the reason.
        If authCode = "IP Init" Then
            notCaptured = "Internet Connection Error"
        Else
            notCaptured = authCode
        End If
        slip &= escape.Value & "|cA" & escape.Value & "|4CUNSUCCESSFUL" & vbNewLine & "TRANSACTION" & vbNewLine & vbNewLine
        slip &= escape.Value & "|N" & escape.Value & "|bCStatus: " & result & vbNewLine & _
                                "Reason: " & notCaptured & vbNewLine & vbNewLine & _
                                escape.Value & "|NOrder Number: " & orderID & vbNewLine & _
                                "Ticket Number: " & ticketID & vbNewLine & vbNewLine & _
                                "Card Number: XXXXXXXXXXXX" & cardNum & vbNewLine & _
                                "Trans ID: " & transID & vbNewLine & _
                                "Date/Time: " & Format(Now(), "g") & vbNewLine
        slip &= escape.Value & "|fP"

        Return slip
    End Function

    ''' <summary>
    ''' Closes without processing and returns Abort to the caller.
    ''' </summary>
    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs) Handles Button13.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    ''' <summary>
    ''' Strips spaces and dashes from a keyed card number and then runs activation. Manual and
    ''' TrackData keep whatever values they already had.
    ''' </summary>
    Private Sub Button27_Click(sender As System.Object, e As System.EventArgs) Handles Button27.Click
        txtCard.Text = txtCard.Text.Replace(" ", "")
        txtCard.Text = txtCard.Text.Replace("-", "")
        ProcessCredit(True)
    End Sub

    ''' <summary>
    ''' Returns to swipe mode: it shows the prompt panel and the manual button again and restarts
    ''' the focus timer.
    ''' </summary>
    Private Sub Button28_Click(sender As System.Object, e As System.EventArgs) Handles Button28.Click
        pnlCredit.Visible = True
        pnlManualBtn.Visible = True
        tmrInput.Enabled = True
    End Sub
End Class
