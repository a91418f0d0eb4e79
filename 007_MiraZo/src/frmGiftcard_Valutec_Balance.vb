' Looks up a gift card balance through the PCGift payment control, from either a magnetic-stripe
' swipe or a typed card number, and prints the result on the station printer. Keystrokes from the
' reader land in txtCard, where txtCard_KeyPress counts track sentinels and then calls
' GetParseData, which pulls out the card number and track data and hands off to ProcessCredit.
' ProcessCredit sends the request and prints a slip from CreateSlip or CreateDeclinedSlip. It then
' closes the form with OK, Cancel or Abort, after writing any failure text onto formCheckout's
' labels. The fields Tracks, QuestCount, TrackData, Manual and processing carry the read state
' between these calls, and Clear resets most of them.
Imports Microsoft.Win32.Registry
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports DPFPDevNET
Imports DPFPShrNET
Imports DPFPEngNET
Imports System.IO

Public Class frmGiftcard_Valutec_Balance
    ''' <summary>
    ''' Set while a request is in progress, so that a second swipe or a second Enter cannot start
    ''' another send.
    ''' </summary>
    Private processing As Boolean
    Public formMain As frmMain
    Public formCheckout As frmCheckout
    Private mSQL As String
    ''' <summary>
    ''' Used only by the two slip builders to read the store name and address lines.
    ''' </summary>
    Private mQuery As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    Private Printers As New MELRATRA.Printer(MELRATRA.Security.returnConnStr(""))
    Private response As Integer = 0
    ''' <summary>
    ''' Set to 2 when a "%" is seen, meaning a second "?"-terminated track is expected before the
    ''' read is complete.
    ''' </summary>
    Private Tracks As Integer = 0
    ''' <summary>
    ''' Counts "?" end sentinels typed into txtCard during the current read.
    ''' </summary>
    Private QuestCount As Integer = 0
    Private TrackData As String
    Private Manual As String
    ''' <summary>
    ''' Both keyboard helpers open a modal on-screen keyboard bound to the clicked text box, and
    ''' only when the onscreen_keyboard setting is on.
    ''' </summary>
    Private Sub txtEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        If My.Settings.onscreen_keyboard Then
            Dim objForm As New frmKeyboard()
            objForm.textBox = sender
            Using (objForm)
                objForm.ShowDialog()
            End Using
        End If
    End Sub
    Private Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCard.Click
        If My.Settings.onscreen_keyboard Then
            Dim objForm As New frmNumPad("", False, False)
            objForm.textBox = sender
            Using (objForm)
                objForm.ShowDialog()
            End Using
        End If
    End Sub
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Tracks = 0
        QuestCount = 0
        Me.lblCredit.Text = "Please Swipe Card"
    End Sub
    ''' <summary>
    ''' Keeps focus on txtCard in swipe mode, because the reader types into whichever control has
    ''' focus.
    ''' </summary>
    Private Sub tmrInput_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrInput.Tick
        If Not Me.txtCard.Focused Then
            Me.txtCard.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Switches to manual entry: stops the focus timer so the user can type, shows the manual panel
    ''' and makes Enter trigger Button27.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        tmrInput.Enabled = False
        pnlPCCharge.Visible = True
        Me.AcceptButton = Button27
        Me.pnlCredit.Visible = False
        Me.pnlManualBtn.Visible = False
    End Sub

    Private Sub txtCard_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCard.KeyPress
        ' Any error in parsing or in the payment call below clears the read and shows a message.
        On Error GoTo Out

        ' A "%" starts a read with two tracks and arms tmrReset, so an incomplete swipe is
        ' discarded after the timer interval.
        Select Case CChar(e.KeyChar)
            Case "%"c
                Tracks = 2
                tmrReset.Enabled = True
        End Select

        Select Case CChar(e.KeyChar)
            Case "?"c
                QuestCount += 1
        End Select
        ' The read is complete after two "?" when a "%" was seen, or after one "?" otherwise;
        ' marking the key Handled keeps that final "?" out of txtCard.Text.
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
Out:
        Clear()
        tmrReset.Enabled = False
        tmrInput.Enabled = True
        MessageBox.Show("Error reading card.  Please try again.")
    End Sub
    ''' <summary>
    ''' Fires only if a "%" read was started, and discards the read unless both "?" sentinels have
    ''' arrived by then.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrReset.Tick
        If QuestCount <> 2 Then
            Clear()
            MessageBox.Show("Error reading card.  Please try again.")
            tmrReset.Enabled = False
            tmrInput.Enabled = True
            Exit Sub
        End If

    End Sub
    Public Sub GetParseData() 'track2 parse 
        Dim CardNumStr As String
        Dim CardNum As String
        Dim delimiterfield As Integer, delimiterend As Integer
        Dim trackNode As Integer, trackNodeEnd As Integer
        Dim trackstr As String
        Dim AcctNumField As Integer
        Dim ExpData As String, AcctNumLength As Integer
        Dim tokens() As String
        Dim LenToken As Integer


        If txtCard.Text <> "" Then
            CardNumStr = txtCard.Text.Trim
            If Tracks = 2 Then
                ' When Tracks is not 2, delimiterend stays 0, so the Substring below takes zero
                ' characters.
                delimiterfield = CardNumStr.IndexOf("%")
                delimiterend = CardNumStr.IndexOf("?")
            End If

            ' With no ";" in the text, trackNode is -1 and ExpData below becomes the whole string.
            trackNode = CardNumStr.IndexOf(";")
            trackNodeEnd = CardNumStr.Length

            trackstr = CardNumStr.Substring(0, delimiterend)
            ' Example: text "%XYZ?;1234567890=4567" gives ExpData "1234567890=4567"; the "=" is at
            ' index 10, so CardNum is "1234567890".
            ExpData = CardNumStr.Substring(trackNode + 1, (trackNodeEnd - trackNode - 1))
            If ExpData.Length > 0 Then
                ExpData = ExpData.Replace(";", "")
                ExpData = ExpData.Replace("?", "")

                AcctNumField = ExpData.IndexOf("=")
                ' Without an "=", the whole cleaned text is used as the card number.
                If AcctNumField < 0 Then AcctNumField = ExpData.Length

                CardNum = ExpData.Substring(0, AcctNumField)
                txtCard.Text = ""
                txtCard.Text = CardNum

                ' TrackData keeps the full track text after the ";", including what follows "=",
                ' for sending with the request.
                TrackData = ExpData
                Manual = 1
                Tracks = 0
                trackstr = ""
                ExpData = ""
                QuestCount = 0
                ProcessCredit()

            End If
        End If


    End Sub

    Private Sub Clear()
        processing = False
        lblCredit.Text = "Please Swipe Card"
        txtCard.Text = ""
        txtissuer.Text = ""
        txtTicket.Text = ""
        QuestCount = 0
        Tracks = 0
    End Sub

    ''' <summary>
    ''' Needs formCheckout to be set by the caller, because every failure path writes to its labels.
    ''' </summary>
    Private Sub ProcessCredit()
        If processing = False Then
            processing = True
            pnlCredit.Visible = True
            lblCredit.Text = "Processing..."
            tmrInput.Enabled = False
            tmrReset.Enabled = False
            Dim wasProcessed As Boolean = False
            Dim receipt As Object = ""
            Dim receiptFull As String = ""
            Dim mResp As String
            ' The control is pointed at the configured path, IP and port before each request.
            With Me.PCGift
                .Path = My.Settings.pccharge_path
                .IPAddress = My.Settings.pccharge_ip
                .Port = My.Settings.pccharge_port
                ' Both early exits below print a declined slip, cancel and close without sending a
                ' request.
                If .PccSysExists Then
                    Clear()
                    formCheckout.lblReason.Text = "Credit software not found."
                    formCheckout.lblDeclined.Text = "Processing Software Not Found"
                    receipt = CreateDeclinedSlip(txtCard.Text.Trim, "Check Server for PCCharge", "PCCharge Software Not Found")
                    Printers.Print(My.Settings.station_printer, receipt, My.Settings.terminal, "", "N", 0)
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
                    Exit Sub
                End If
                If Not .ValidCardLength(Me.txtCard.Text) Then
                    Clear()
                    formCheckout.lblReason.Text = "Invalid Card."
                    formCheckout.lblDeclined.Text = "Card Read Error"
                    receipt = CreateDeclinedSlip(txtCard.Text.Trim, "Invalid Card", "Card Read Error")
                    Printers.Print(My.Settings.station_printer, receipt, My.Settings.terminal, "", "N", 0)
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
                    Exit Sub

                End If

                .Action = "18"
                .User = My.Settings.pccharge_user
                .Processor = My.Settings.valutec_proc
                .MerchantNumber = My.Settings.valutec_mid


                ' Industry is set only for the two processor codes listed; any other value leaves
                ' it as it was.
                If My.Settings.valutec_proc = "VTEC" Then

                    .Industry = "2"

                ElseIf My.Settings.valutec_proc = "VLNK" Then

                    .Industry = "1"

                End If
                .Manual = Manual
                .Track = TrackData

                .Card = txtCard.Text.Trim

                .PrintReceipts = "0"
                .XMLtran = True

                ' Send runs before the control's results are read; GetResult's text then selects
                ' one of three outcomes.
                .Send()

                mResp = Trim(.GetResult)

                ' On success the balance goes onto the slip, the control's files and state are
                ' cleared, and the form returns OK.
                If (mResp = "CAPTURED") Or (mResp = "APPROVED") Then

                    ' Stored in the form-level field response.
                    response = .GetTroutD

                    receipt = CreateSlip(txtCard.Text.Trim, .GetGiftCardBalance)

                    Dim rNum As String = Format(Now, "yyyyMMddHHmmss")


                    .DeleteUserFiles()
                    .Clear()
                    TrackData = ""
                    Manual = 0
                    wasProcessed = True
                    processing = False

                    Printers.Print(My.Settings.station_printer, receipt & receiptFull, My.Settings.terminal, "", "Y", 0)
                    Me.Clear()
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()

                ElseIf (mResp = "NOT CAPTURED") Or (mResp = "NOT APPROVED") Or (mResp = "CANCELED") Or (mResp = "Error") Then

                    receipt = CreateDeclinedSlip(txtCard.Text.Trim, .GetAuth, .GetResult)

                    Printers.Print(My.Settings.station_printer, receipt, My.Settings.terminal, "", "N", 0)

                    formCheckout.lblReason.Text = .GetAuth
                    formCheckout.lblDeclined.Text = .GetResult

                    .DeleteUserFiles()
                    .Clear()
                    TrackData = ""
                    Manual = 0
                    Dim reason As String = .GetAuth
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    formCheckout.reason = reason
                    Me.Close()
                Else
                    formCheckout.lblReason.Text = .GetAuth
                    formCheckout.lblDeclined.Text = .GetResult
                    receipt = CreateDeclinedSlip(txtCard.Text.Trim, .GetAuth, .GetResult)
                    Printers.Print(My.Settings.station_printer, receipt, My.Settings.terminal, "", "N", 0)
                    Clear()
                    .DeleteUserFiles()
                    .Clear()
                    TrackData = ""
                    Manual = 0
                    processing = False
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                    Me.Close()
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Builds an ESC-prefixed command string for Printers.Print: store header, masked card number,
    ''' time and balance in the current culture's currency format.
    ''' </summary>
    Public Function CreateSlip(ByVal cardNum As String, ByVal balance As Decimal)
        Dim dEsc As New Compatibility.VB6.FixedLengthString(1)
        dEsc.Value = Chr(27)
        Dim receipt As String
        ' The same query is run once for each of columns 0, 1 and 2 to get the name and the two
        ' address lines.
        mSQL = "SELECT restName, address1 + ' ' + address2 AS address1, city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) AS address2 FROM settings_pos"
        Dim restName As String = mQuery.SelectString(mSQL, 0)
        Dim address1 As String = mQuery.SelectString(mSQL, 1)
        Dim address2 As String = mQuery.SelectString(mSQL, 2)
        receipt = dEsc.Value & "|cA" & dEsc.Value & "|bC" & restName & vbNewLine & address1 & vbNewLine & address2 & vbNewLine & vbNewLine
        Try
            ' Keeps only the last four characters, for example "1234567890" becomes "7890"; a
            ' number shorter than four characters throws, and the catch leaves it printed in full.
            cardNum = cardNum.Substring(cardNum.Length - 4, 4)
        Catch ex As Exception

        End Try
        receipt &= dEsc.Value & "|cA" & dEsc.Value & "|4C*** GIFTCARD BALANCE ***" & vbNewLine & vbNewLine
        receipt &= dEsc.Value & "|N" & "Card Number: XXXXXXXXXXXX" & cardNum & vbNewLine & "Date/Time: " & Format(Now, "g") & vbNewLine & _
            "Remaining Balance: " & Format(balance, "c") & vbNewLine & vbNewLine
        receipt &= dEsc.Value & "|fP"

        Return receipt
    End Function
    ''' <summary>
    ''' Same header and masking as CreateSlip, followed by the status and reason instead of a
    ''' balance.
    ''' </summary>
    Public Function CreateDeclinedSlip(ByVal cardNum As String, ByVal authCode As String, ByVal result As String)
        Dim dEsc As New Compatibility.VB6.FixedLengthString(1)
        dEsc.Value = Chr(27)
        Dim reason, receipt As String
        mSQL = "SELECT restName, address1 + ' ' + address2 AS address1, city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) AS address2 FROM settings_pos"
        Dim restName As String = mQuery.SelectString(mSQL, 0)
        Dim address1 As String = mQuery.SelectString(mSQL, 1)
        Dim address2 As String = mQuery.SelectString(mSQL, 2)
        receipt = dEsc.Value & "|cA" & dEsc.Value & "|bC" & restName & vbNewLine & address1 & vbNewLine & address2 & vbNewLine & vbNewLine
        Try
            cardNum = cardNum.Substring(cardNum.Length - 4, 4)
        Catch ex As Exception

        End Try

        ' An "IP Init" auth text is printed as a connection error; any other auth text is printed
        ' as the reason.
        If authCode = "IP Init" Then
            reason = "Internet Connection Error"
        Else
            reason = authCode
        End If

        receipt &= dEsc.Value & "|cA" & dEsc.Value & "|4CUNSUCCESSFUL" & vbNewLine & "TRANSACTION" & vbNewLine & vbNewLine
        receipt &= dEsc.Value & "|N" & dEsc.Value & "|bC" & "Status: " & result & vbNewLine & "Reason: " & reason & vbNewLine & vbNewLine & "Card Number: XXXXXXXXXXXX" & cardNum & vbNewLine & "Date/Time: " & Format(Now, "g") & vbNewLine

        receipt &= dEsc.Value & "|fP"

        Return receipt
    End Function

    ''' <summary>
    ''' Returns Abort without contacting the processor.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub


    ''' <summary>
    ''' Spaces and dashes are removed so that a typed number reaches ValidCardLength and the request
    ''' as digits only.
    ''' </summary>
    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        txtCard.Text = txtCard.Text.Replace(" ", "")
        txtCard.Text = txtCard.Text.Replace("-", "")

        ProcessCredit()
    End Sub



    ''' <summary>
    ''' Returns to swipe mode and restarts the focus timer so reader input goes to txtCard again.
    ''' </summary>
    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        pnlCredit.Visible = True
        pnlManualBtn.Visible = True
        tmrInput.Enabled = True
    End Sub

End Class
