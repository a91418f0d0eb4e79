' Runs a card pre-authorization dialog: a magnetic-stripe reader types the swipe into txtCard, the
' KeyPress handler counts start and end sentinels, and GetParseData splits out account number,
' expiry and cardholder name before calling ProcessCredit. ProcessCredit configures PCCharge from
' My.Settings and sends an authorization for the card_auth_amt setting against formMain.orderID.
' On approval it builds receipt slips, optionally prints them and closes with DialogResult OK.
' Tracks, QuestCount, TrackData and Manual are shared by the key handler, parser and
' ProcessCredit, and every failure path calls Clear. tmrCard keeps focus on the card box while
' waiting, and Timer2 abandons a swipe that never completes.
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Compatibility
Imports MELRATRA
Public Class frmCreditAuth
    ''' <summary>
    ''' mQuery and Printers are both built on the connection string from Security.returnConnStr;
    ''' mQuery supplies settings and the slip's database lookups.
    ''' </summary>
    Dim mQuery As New Query(Security.returnConnStr(""))
    Public formMain As frmMain
    Public formLogin As frmLogin
    Dim Printers As New Printer(Security.returnConnStr(""))
    Dim mSQL As String
    ''' <summary>
    ''' Set to 2 when a '%' (track 1 start sentinel) arrives, meaning the swipe carries two tracks
    ''' and needs two '?' end sentinels before parsing.
    ''' </summary>
    Dim Tracks As Integer = 0
    ''' <summary>
    ''' Number of '?' end sentinels typed so far in the current swipe.
    ''' </summary>
    Dim QuestCount As Integer = 0
    ''' <summary>
    ''' Track 2 text and the swipe flag passed to PCCharge; Manual is set to 1 by a parsed swipe and
    ''' both are reset after each failed or approved send.
    ''' </summary>
    Dim TrackData As String
    Dim Manual As String

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCard.Tick
        ' Ticks repeatedly while waiting for a swipe so the reader's keystrokes land in txtCard
        ' even if another control was clicked.
        If txtCard.Focused = False Then
            txtCard.Focus()
        End If
    End Sub

    Private Sub Button174_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button174.Click
        ' Switches to keyed entry; the focus timer is stopped so the user can type in other boxes.
        tmrCard.Enabled = False
        pnlSwipe.Visible = False
        Panel2.BringToFront()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Only the 'Skip' caption asks for the override_auth password; when the constructor was
        ' given allowCancel = True the caption differs and the form closes without the prompt.
        If CType(sender, System.Windows.Forms.Button).Text = "Skip" Then
            Using frm As New frmPassword("Override Credit Authorization?", 0, "Credit", "override_auth", True, "")
                frm.formLogin = formLogin
                frm.formMain = formMain
                ' If the override is refused, the form stays open.
                If frm.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End Using
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub frmCreditAuth_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub btnAuthorize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuthorize.Click
        ProcessCredit()
    End Sub

    Private Sub txtCard_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCard.KeyPress
        ' An exception while handling a partial or malformed swipe jumps to L0, so the keystroke
        ' is still accepted and the swipe can run out via Timer2.
        On Error GoTo L0
        ' '%' starts track 1 and ';' starts track 2; either one arms Timer2 as a deadline for the
        ' rest of the swipe.
        If e.KeyChar = "%"c Then
            Tracks = 2
            Timer2.Enabled = True
        End If

        If e.KeyChar = ";"c Then
            Timer2.Enabled = True
        End If

        If e.KeyChar = "?"c Then
            QuestCount += 1
        End If

        'two track swipe
        If Tracks = 2 And QuestCount = 2 Then
            e.Handled = True
            Timer2.Enabled = False
            GetParseData()
        End If

        'single track swipe
        If Tracks <> 2 And QuestCount = 1 Then
            e.Handled = True
            Timer2.Enabled = False
            GetParseData()
        End If
        ' Refreshes the issuer guess on every keystroke, which also covers keyed card numbers.
        txtIssuer.Text = PCCharge.GetCreditCardType(txtCard.Text)
L0:
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Unless two end sentinels have arrived by the deadline, the partial read is discarded and
        ' the focus timer restarts for a new swipe.
        If Not QuestCount = 2 Then
            Clear()
            MessageBox.Show("Error reading card.  Please try again.")
            Timer2.Enabled = False
            tmrCard.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Resets the visible fields and the sentinel counters; TrackData and Manual are reset
    ''' separately by the callers.
    ''' </summary>
    Private Sub Clear()
        lblCredit.Text = "Please Swipe Card"
        txtCard.Text = ""
        txtIssuer.Text = ""
        txtName.Text = ""
        txtExpDate.Text = ""
        QuestCount = 0
        Tracks = 0
    End Sub

    ''' <summary>
    ''' Splits swiped text such as '%B1234^NAME/GIVEN^2712...?;1234567890123456=2712...' into name,
    ''' account number and expiry, then sends it. On a single-track swipe trackEnd stays 0, so
    ''' track1Data is empty and only track 2 is used.
    ''' </summary>
    Sub GetParseData()
        If txtCard.Text <> "" Then
            Dim paramTrack As String = txtCard.Text.Trim
            Dim trackStart As Integer
            Dim trackEnd As Integer
            If Tracks = 2 Then
                trackStart = paramTrack.IndexOf("%")
                trackEnd = paramTrack.IndexOf("?")
            End If
            ' With no ';', splitPoint is -1 and track2Data becomes the whole string.
            Dim splitPoint As Integer = paramTrack.IndexOf(";")

            Dim track1Data As String = paramTrack.Substring(0, trackEnd)
            Dim track2Data As String = paramTrack.Substring(splitPoint + 1, paramTrack.Length - splitPoint - 1)
            ' The name lies between the first two '^' of track 1; a missing caret makes Substring
            ' throw, which leaves txtName unchanged.
            If splitPoint > 0 Then
                Try
                    Dim TrackStart1 As Integer
                    TrackStart1 = track1Data.IndexOf("^") + 1
                    Dim TrackEnd1 As Integer
                    TrackEnd1 = track1Data.IndexOf("^", TrackStart1)
                    Dim NameOnCard As String
                    NameOnCard = track1Data.Substring(TrackStart1, TrackEnd1 - TrackStart1)
                    txtName.Text = NameOnCard
                Catch
                End Try
            End If
            If (track2Data.Length > 0) Then
                Dim accountNumber As String
                Dim expirationDate As String
                Dim firstName As String
                Dim firstNameMonth As String
                Dim firstYear As String

                Dim indexOfEqual As Integer

                track2Data = track2Data.Replace(";", "")
                track2Data = track2Data.Replace("?", "")

                ' Track 2 holds the account number before '=' and a YYMM expiry right after it;
                ' '1234567890123456=2712' gives account '1234567890123456', and '2712' is
                ' reordered to '1227' (MMYY).
                indexOfEqual = track2Data.IndexOf("=")

                accountNumber = track2Data.Substring(0, indexOfEqual)
                firstName = track2Data.Substring(indexOfEqual + 1, 4)

                firstNameMonth = firstName.Substring(2, 2)
                firstYear = firstName.Substring(0, 2)
                firstName = firstNameMonth + firstYear
                txtCard.Text = ""
                txtCard.Text = accountNumber
                txtExpDate.Text = firstName
                Try
                    txtIssuer.Text = PCCharge.GetCreditCardType(accountNumber)
                Catch
                End Try
                TrackData = track2Data
                ' Resetting the counters here matters because the approved path of ProcessCredit
                ' never calls Clear.
                Manual = 1
                Tracks = 0

                track1Data = ""
                track2Data = ""
                QuestCount = 0

                ' A complete swipe is sent at once, without pressing Authorize.
                ProcessCredit()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends one authorization with the current field values. Both timers stop while it runs, and
    ''' tmrCard is re-enabled on every path that leaves the form open.
    ''' </summary>
    Private Sub ProcessCredit()
        lblCredit.Text = "Processing..."
        tmrCard.Enabled = False
        Timer2.Enabled = False
        Dim Auth As Boolean = False
        Dim MerchantCopy As String = ""
        Dim CustomerCopy As String = ""

        With PCCharge
            .Path = My.Settings.pccharge_path
            .IPAddress = My.Settings.pccharge_ip
            .Port = My.Settings.pccharge_port

            If .PccSysExists = True Then
                Clear()
                Using frm As New frmDialog("Credit software not found.")
                    frm.ShowDialog()
                End Using
                tmrCard.Enabled = True
                Exit Sub
            End If
            ' The length check runs before any transaction values are set, so a rejected card
            ' sends nothing.
            If .ValidCardLength(txtCard.Text) = False Then
                MessageBox.Show("Invalid Card, Re-Enter", "Card Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Clear()
                TrackData = ""
                Manual = 0
                txtCard.Focus()
                tmrCard.Enabled = True
                Exit Sub
            End If

            ' Command '4' and the merchant values come from My.Settings; the amount is the
            ' card_auth_amt setting, not the order total.
            .Command = "4"
            .User = My.Settings.pccharge_user
            .Processor = My.Settings.pccharge_proc
            .MerchantNumber = My.Settings.pccharge_merchant
            .LastValidDate = My.Settings.pccharge_lastvaliddate
            .Multi = My.Settings.pccharge_multi
            .TimeOut = My.Settings.pccharge_timeout

            .Manual = Manual
            .Track = TrackData
            .Amount = mQuery.GetSettingNum("card_auth_amt", "settings_pos")
            .Card = txtCard.Text.Trim
            .ExpDate = txtExpDate.Text.Trim
            .Member = txtName.Text.Trim
            .Ticket = formMain.orderID
            .PrintReceipts = "0"
            .XMLtran = True
            .Zip = txtZipcode.Text
            .Send()

            ' Error code 0 means the request completed; the result text then decides approval or
            ' decline.
            If .GetErrorCode() = 0 Then 'success 
                Dim Trout As Integer
                Dim UserID As Integer
                Dim Result As String

                Result = Trim(.GetResult)
                ' The slips and formMain.troutID are filled from the response before
                ' DeleteUserFiles and Clear are called on PCCharge.
                If Result = "CAPTURED" = True OrElse Result = "APPROVED" Then
                    'transaction approved
                    Trout = .GetTroutD
                    formMain.txtBarTabName.Text = txtName.Text.Trim
                    MerchantCopy = CreateSlip(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, .GetTroutD, formMain.orderID, 1, mQuery.GetSettingNum("card_auth_amt", "settings_pos"), .GetResult, "GUEST")
                    CustomerCopy = CreateSlip(txtName.Text.Trim, txtCard.Text.Trim, .GetAuth, .GetTroutD, formMain.orderID, 1, mQuery.GetSettingNum("card_auth_amt", "settings_pos"), .GetResult, "MERCHANT")
                    UserID = formMain._UserID
                    .DeleteUserFiles()
                    .Clear()
                    TrackData = ""
                    Manual = 0
                    Auth = True
                    formMain.troutID = Trout
                    If mQuery.GetSetting("print_auth", "settings_pos", False, "") = "Y" Then
                        ' Both slips go out as one print job, one after the other.
                        Printers.Print(My.Settings.station_printer, MerchantCopy + CustomerCopy, My.Settings.terminal, "", "Y", 0)
                    End If

                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                ElseIf Result = "NOT CAPTURED" = True OrElse Result = "NOT APPROVED" = True OrElse Result = "CANCELED" = True OrElse Result = "Error" = True Then
                    Clear()
                    ' An 'IP Init' auth value is reported as a communication problem rather than a
                    ' decline.
                    If (.GetAuth = "IP Init") Then
                        Using frm As New frmDialog("Communication Error")
                            frm.ShowDialog()
                        End Using
                    Else
                        Using frm As New frmDialog("Card has been declined.")
                            frm.ShowDialog()
                        End Using
                    End If
                    tmrCard.Enabled = True
                    TrackData = ""
                    Manual = 0
                    Exit Sub
                Else
                    ' Any other result text is reported with the processor's error code and
                    ' description.
                    MessageBox.Show("Error Code: " & .GetErrorCode() & vbCrLf & "Error Description: " & .GetErrorDesc(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Clear()
                    .DeleteUserFiles()
                    .Clear()
                    TrackData = ""
                    Manual = 0
                    tmrCard.Enabled = True
                End If
            Else
                MessageBox.Show("Error Code: " & .GetErrorCode() & vbCrLf & "Error Description: " & .GetErrorDesc(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                .DeleteUserFiles()
                .Clear()
                TrackData = ""
                Manual = 0
                Clear()
                tmrCard.Enabled = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Builds one receipt as a printer string using ESC-prefixed codes in the UnifiedPOS style (|cA
    ''' centre, |bC bold, |N normal, |rA right, |fP paper cut). Each call also writes the cardholder
    ''' name and last four digits to formMain and reruns the server-name and restaurant-header
    ''' queries.
    ''' </summary>
    Function CreateSlip(ByVal custName As String, ByVal cardNum As String, _
    ByVal authCode As String, ByVal transID As Integer, ByVal orderID As Integer, _
    ByVal ticketID As Integer, ByVal total As Decimal, ByVal result As String, ByVal copy As String)
        Dim esc As New VB6.FixedLengthString(1)
        Dim adjust, timeZone, slipString As String
        Dim userid As Integer
        esc.Value = Chr(27)
        userid = formMain._UserID
        ' The employee's first name is stored encrypted and decrypted inside the query.
        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS fname FROM employees WHERE employee_id = '" & userid & "'"
        Dim userName As String = mQuery.SelectString(mSQL, 0)
        mSQL = "SELECT restName, address1 + ' ' + address2 AS address1, city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) AS address2, options, receiptLine FROM settings_pos"
        Dim restName As String = mQuery.SelectString(mSQL, 0)
        Dim address1 As String = mQuery.SelectString(mSQL, 1)
        Dim address2 As String = mQuery.SelectString(mSQL, 2)
        Dim options, receiptLine As String
        options = mQuery.SelectString(mSQL, 3)
        receiptLine = mQuery.SelectString(mSQL, 4)
        slipString = esc.Value + "|cA" + esc.Value + "|bC" + restName + vbCrLf + address1 + vbCrLf + address2 + vbCrLf + vbCrLf
        Try
            ' Keeps only the last 4 digits. The slip shows 11 X's in front of them.
            cardNum = cardNum.Substring(cardNum.Length - 4)
        Catch
        End Try
        formMain.cardholder_name = custName
        formMain.last4 = cardNum
        slipString = slipString & esc.Value & "|NOrder Number: " & orderID & vbCrLf & "Ticket Number: " & ticketID & vbCrLf & vbCrLf & "Status: " & result & vbCrLf & "Card Member: " & custName & vbCrLf & "Card Number: XXXXXXXXXXX" & cardNum & vbCrLf & "Trans ID: " & transID & vbCrLf & "Auth Code: " & authCode & vbCrLf & "Date/Time: " & Format(Now, "g") & vbCrLf & "Server: " & userName & vbCrLf & vbCrLf
        ' '{0:c}' uses the current culture's currency format, so 25 prints as $25.00 under en-US.
        slipString = slipString + esc.Value + "|rAAUTHORIZED TOTAL: " + String.Format("{0:c}", total) + vbCrLf + vbCrLf
        slipString = slipString + esc.Value + "|NSIGNATURE: ______________________________" + vbCrLf + vbCrLf + esc.Value + "|cA" + copy + " COPY"
        slipString = slipString + esc.Value + "|fP"
        Return slipString
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Retry hands the decision on how to restart authorization back to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Returns from keyed entry to swipe mode and restores the focus timer.
        tmrCard.Enabled = True
        pnlSwipe.Visible = True
        Panel2.SendToBack()
    End Sub

    Sub New(ByVal allowCancel As Boolean)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If allowCancel = True Then
            btnCancel.Text = "CanceL"
        End If
    End Sub

    Private Sub txtEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.Click
        ' Opens the full on-screen keyboard bound to the clicked box when the setting is on;
        ' numeric boxes use the number pad in txtEnterNum instead.
        If My.Settings.onscreen_keyboard = True Then
            Using frm As New frmKeyboard
                frm.textBox = CType(sender, System.Windows.Forms.TextBox)
                frm.ShowDialog()
            End Using
        End If
    End Sub
    Private Sub txtEnterNum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCard.Click, txtZipcode.Click, txtExpDate.Click
        If My.Settings.onscreen_keyboard = True Then
            Using frm As New frmNumPad("", False, False)
                frm.textBox = CType(sender, System.Windows.Forms.TextBox)
                frm.ShowDialog()
            End Using
        End If
    End Sub
End Class
