Imports System.Data.SqlClient
Imports System.Threading
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.IO
Imports MELRATRA
Imports System.Security.Cryptography
Imports System.Text
Imports System.Net
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class frmMain
    Inherits Form

    ''' <summary>
    ''' Records a tip against the untipped transaction chosen in dgvUntipped, using the amount typed
    ''' in txtTipAmount and the transaction id held in the form-level transID. Column 5 of the
    ''' selected row picks the path: "C" rows are credit transactions, sent to whichever credit
    ''' processor My.Settings names or just recorded when the row is offline, and "G" rows are
    ''' gift-card transactions, which debit the card's balance. Each successful credit path posts
    ''' the tip to an open till or to the untilled pool, marks orders_credit as tipped, confirms
    ''' with a dialog and resets the tip panel. The shared SQL field is reassigned before every
    ''' query, so each Query helper call reads whatever statement was built just before it. transID
    ''' must already hold the selected row's id before the button is clicked, and the method sets it
    ''' back to 0 once it finishes.
    ''' </summary>
    Private Sub Button190_Click_1(sender As Object, e As EventArgs) Handles btnSumbitTip.Click
        ' An empty box skips all processing and only the final clear runs. Any other text is
        ' assumed numeric, because the CDbl and CDec conversions below throw on text that is not a
        ' number.
        If txtTipAmount.Text <> "" Then
            ' The confirmation prompt appears only when the tip_confirm setting is "Y". Exit Sub
            ' inside the Try still runs the Finally block, so the dialog is disposed whether or
            ' not the user confirms.
            If Query.GetSetting("tip_confirm", "settings_pos", False, "") = "Y" Then
                Dim frmC As New frmConfirm("Enter a " & txtTipAmount.Text & " on Trans ID " & transID & "?", False, "", "")
                Try
                    If frmC.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                        Exit Sub
                    End If
                Finally
                    frmC.Dispose()
                End Try
            End If
            ' This reads the first selected grid row, so a row must be selected. "C" takes the
            ' credit path, "G" takes the gift-card path, and any other value skips straight to the
            ' panel reset at the end.
            If dgvUntipped.SelectedRows(0).Cells(5).Value = "C" Then
                SQL = "SELECT amount, ocpp_term FROM orders_credit WHERE trans_id = " & transID
                ' The terminal that ran the original sale is kept so the processor lookup and the
                ' gratuity call below can target the same terminal.
                Dim strTermOne As String = Query.SelectString(SQL, 1)
                ' The tip is taken as a percentage of the original sale. A 6.00 tip on 40.00 is
                ' 15, which passes when tip_percentage_over is 20. A 10.00 tip gives 25 and needs
                ' a password. If the stored amount is 0, the division gives Infinity, which is
                ' always over the limit.
                If ((CDbl(txtTipAmount.Text) / Convert.ToDouble(Query.SelectDecimal(SQL, 0))) * 100) > Query.GetSettingNum("tip_percentage_over", "settings_pos") Then
                    ' The password form must succeed with OK. Any other result abandons the tip
                    ' before anything is sent or written.
                    Dim frmP As New frmPassword("Enter tip of " & txtTipAmount.Text & "?", 0, "main", "all_tips", True, "")
                    frmP.formLogin = formLogin
                    frmP.formMain = Me
                    Try
                        If frmP.ShowDialog <> Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        End If
                    Finally
                        frmP.Dispose()
                    End Try
                End If

                ' The credit processor is chosen from the credit_processor setting. If the value
                ' matches neither branch, nothing is posted, but the grid is still refreshed and
                ' the panel is still reset below.
                If My.Settings.credit_processor = "OCPayment" Then
                    Dim OCPayment As New GalleTia.API
                    Dim boolConn As Boolean = False
                    ' Several server rows can exist for the terminal. Each is tried in turn until
                    ' one opens.
                    SQL = "SELECT server_path, terminal FROM ocpp_servers WHERE terminal = @terminal"
                    Try
                        conn = New SqlConnection(myConnString)
                        conn.Open()
                        myCommand = New SqlCommand(SQL, conn)
                        myCommand.Parameters.AddWithValue("@terminal", strTermOne)
                        myReader = myCommand.ExecuteReader()
                        ' The first server whose connection opens is kept, and the loop stops
                        ' there. boolConn stays False if no row opens or if the query throws, and
                        ' the user then sees the connection message instead of a gratuity call.
                        Do While myReader.Read()
                            OCPayment.SetServer(myReader.GetString(0), myReader.GetString(1))
                            If OCPayment.OpenConn = True Then
                                boolConn = True
                                Exit Do
                            End If
                        Loop
                        myReader.Close()
                        myCommand.Dispose()
                        conn.Close()
                        conn.Dispose()
                    Catch ex As Exception
                        ' Failures are logged together with the SQL that was being run. The method
                        ' then carries on with boolConn False.
                        Call ErrorLog.AppEventLog(ex, SQL)
                        conn.Dispose()
                    End Try

                    If boolConn = True Then
                        ' The gratuity goes to the open connection with the tip, the transaction
                        ' id and the original terminal. The connection is closed right away,
                        ' before the status is examined.
                        Dim OCPResponse As GalleTia.Response = OCPayment.AddGratuity(CDec(txtTipAmount.Text), transID, strTermOne)
                        OCPayment.CloseConn()
                        ' Only a trimmed status of exactly "APPROVED" counts as success. Every
                        ' other status falls to the message that says the tip was not added.
                        Select Case Trim(OCPResponse._status)
                            Case "APPROVED"
                                Dim userID As Integer
                                Dim strInvoiceOne As String
                                Dim feeGroup As Integer
                                Dim orderIDTips As Integer

                                SQL = "SELECT invoice_id, user_id, fee_group, order_id FROM orders_credit WHERE trans_id = '" & transID & "'"
                                userID = Query.SelectInteger(SQL, 1)
                                ' invoice_id is read as an integer and stored in a string, because
                                ' the till query below quotes it as text.
                                strInvoiceOne = Query.SelectInteger(SQL, 0)
                                feeGroup = Query.SelectInteger(SQL, 2)
                                orderIDTips = Query.SelectInteger(SQL, 3)

                                'see if tip should be added to a till
                                SQL = "SELECT null FROM orders_pending WHERE id = " & orderIDTips & " AND status NOT IN ('C', 'X', 'F') AND method = 'V'"
                                ' The tip goes to a till or to the untilled pool unless driver
                                ' banks are on and the order is still a pending "V" order whose
                                ' status is not C, X or F. In that case only orders_credit is
                                ' marked. VB's Or does not short-circuit, so both the row count
                                ' and the setting are always evaluated.
                                If Query.NumRows(SQL) = 0 Or Query.GetSetting("driver_banks", "settings_pos", False, "") <> "Y" Then
                                    Dim intTillID As Integer
                                    SQL = "SELECT till_id FROM tills_register_trans WHERE invoice_id = '" & strInvoiceOne & "'"
                                    ' SelectInteger gives 0 when the invoice has no till row. A
                                    ' till whose status is "L" is also set to 0 here, which sends
                                    ' the tip to the untilled pool instead.
                                    intTillID = Query.SelectInteger(SQL, 0)
                                    If intTillID <> 0 Then
                                        SQL = "SELECT status FROM tills_register WHERE till_id = " & intTillID
                                        If Query.SelectString(SQL, 0) = "L" Then
                                            intTillID = 0
                                        End If
                                    End If

                                    ' The tip goes to the till only if one was found and either
                                    ' always_till is on, or group_till is "N" and the employee has
                                    ' a till on this terminal. Example: till 12 is open,
                                    ' always_till is False, group_till is "N" and GetTillUser
                                    ' returns 0, so the tip goes untilled.
                                    If intTillID <> 0 And (My.Settings.always_till = True Or (Query.GetSetting("group_till", "settings_pos", False, "") = "N" And Till.GetTillUser(userID, My.Settings.terminal) <> 0)) Then
                                        SQL = "SELECT tip_added, tip, user_id FROM orders_credit WHERE trans_id = '" & transID & "'"
                                        ' If a tip was already recorded, only the change is
                                        ' posted. An earlier tip of 5.00 replaced by 8.00 posts
                                        ' 3.00, and replacing it with 4.00 posts -1.00. The
                                        ' employee comes from orders_credit.user_id.
                                        If Query.SelectString(SQL, 0) = "Y" Then
                                            ' On this credit path the tip amount goes in the fifth
                                            ' argument. The gift-card paths in this method pass it
                                            ' in the seventh slot instead.
                                            Till.AddTipsTill(intTillID, Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, CDbl(txtTipAmount.Text) - Query.SelectDecimal(SQL, 1), 0, 0, False, feeGroup)
                                        Else
                                            Till.AddTipsTill(intTillID, Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, CDec(txtTipAmount.Text), 0, 0, False, feeGroup)
                                        End If
                                    Else
                                        SQL = "SELECT tip_added, tip, user_id FROM orders_credit WHERE trans_id = '" & transID & "'"
                                        If Query.SelectString(SQL, 0) = "Y" Then
                                            Till.AddTipsUntilled(Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, CDbl(txtTipAmount.Text) - Query.SelectDecimal(SQL, 1), 0, 0, 0, False, feeGroup)
                                        Else
                                            Till.AddTipsUntilled(Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, CDec(txtTipAmount.Text), 0, 0, 0, False, feeGroup)
                                        End If
                                    End If
                                End If

                                ' Formatting as currency and converting back rounds to the
                                ' culture's currency precision, so 5.678 is stored as 5.68.
                                ' tip_added is set even when the till posting was skipped for a
                                ' driver-bank order.
                                SQL = "UPDATE orders_credit SET tip_added = 'Y', tip = '" & CDec(Format(CDec(txtTipAmount.Text), "c")) & "' WHERE trans_id = '" & transID & "'"
                                Query.NonQuery(SQL)

                                Dim frmD As New frmDialog("The tip has been added to the transaction.")
                                Try
                                    frmD.ShowDialog()
                                Finally
                                    frmD.Dispose()
                                End Try

                                ' A tip slip is printed at the station printer only when
                                ' tip_receipt is "Y".
                                If Query.GetSetting("tip_receipt", "settings_pos", False, "") = "Y" Then
                                    Print(My.Settings.station_printer, CreateTipSlip(transID, CDec(txtTipAmount.Text)), My.Settings.terminal, "", "N", 0)
                                End If

                                txtTipAmount.Text = ""

                                ' Clearing the panel, transID and the add-tip button, then
                                ' reloading the grid, stops the same transaction from being
                                ' submitted twice.
                                pnlTipAmount.Visible = False
                                transID = 0
                                btnAddTip.Visible = False
                                Call PopulateUntipped()
                            Case Else
                                ' The processor's status and its text response are shown. No
                                ' database rows are changed when the tip is declined.
                                Dim frmD2 As New frmDialog(OCPResponse._status + " - Tip NOT Added." + vbCrLf + "Error Code: " & OCPResponse._textResponse)
                                Try
                                    frmD2.ShowDialog()
                                Finally
                                    frmD2.Dispose()
                                End Try
                        End Select
                    Else
                        ' This is reached when no configured server for the original terminal
                        ' could be opened.
                        MessageBox.Show("Can't connect to the OCPP Server that contains this transaction.")
                    End If
                ElseIf My.Settings.credit_processor = "PCCharge" Then 'end check for OCPayment
                    Dim strCardnum As String

                    ' Column 0 flags whether the credit row was paid by gift card. Column 1 is the
                    ' card number, which the database decrypts into text.
                    SQL = "SELECT giftcard, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',giftcard_num)) FROM orders_credit WHERE trans_id = " & transID
                    ' The gift-card route needs both the row flag and the valutec setting to be
                    ' "Y". VB's And evaluates both sides either way. Every other row takes the
                    ' offline check or the standard gratuity command.
                    If Query.SelectString(SQL, 0) = "Y" And Query.GetSetting("valutec", "settings_pos", False, "") = "Y" Then
                        strCardnum = Query.SelectString(SQL, 1)

                        ' The submit button is hidden and Timer1 is stopped while the request is
                        ' in flight. The early exits below show the button again so the user can
                        ' retry.
                        btnSumbitTip.Visible = False
                        Timer1.Enabled = False
                        ' Path, IP and port are set before the running check, because that check
                        ' uses them.
                        With PCGift
                            .Path = My.Settings.pccharge_path
                            .IPAddress = My.Settings.pccharge_ip
                            .Port = My.Settings.pccharge_port

                            '**** Check that PCCharge is running
                            If .PccSysExists() Then
                                ' The method stops here, before any transaction record is inserted
                                ' or any request is sent.
                                MessageBox.Show("PCCharge not running", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                btnSumbitTip.Visible = True
                                Exit Sub
                            End If

                            ' The decrypted card number must pass the object's length check. If it
                            ' fails, the form is cleared and no request is made.
                            If Not .ValidCardLength(strCardnum) Then
                                Clear()
                                MessageBox.Show("Invalid Card")
                                btnSumbitTip.Visible = True
                                Exit Sub
                            End If

                            .Action = "25"
                            .User = My.Settings.pccharge_user
                            .Processor = My.Settings.valutec_proc
                            .MerchantNumber = My.Settings.valutec_mid
                            ' The industry code depends on the processor code. For any other
                            ' processor value, Industry is left as it was.
                            If My.Settings.valutec_proc = "VTEC" Then
                                .Industry = 2
                            ElseIf My.Settings.valutec_proc = "VLNK" Then
                                .Industry = 1
                            End If
                            .Manual = 0
                            .Track = TrackData
                            ' The amount is rounded to currency precision in the same way as the
                            ' stored tip.
                            .Amount = CDec(Format(CDec(txtTipAmount.Text), "c"))
                            .Card = strCardnum
                            .PrintReceipts = "0"
                            .XMLtran = True

                            'insert a record to track this transaction
                            Dim strTime As String = Format(Now, "yyyyMMddHHmmss")
                            ' The attempt is recorded before Send, so a row exists even if the
                            ' request fails.
                            SQL = "INSERT INTO orders_credit_response (date, amount, terminal) VALUES ('" & strTime & "'," & CDec(Format(CDec(txtTipAmount.Text), "c")) & ",'" & My.Settings.terminal & "')"
                            Query.NonQuery(SQL)

                            .Send()
                            ' Both "CAPTURED" and "APPROVED" count as success.
                            Select Case Trim(CStr(.GetResult))
                                Case "CAPTURED", "APPROVED"
                                    Dim userID As Integer
                                    Dim strInvoiceOne As String
                                    Dim feeGroup As Integer
                                    Dim orderIDTips As Integer

                                    SQL = "SELECT invoice_id, user_id, fee_group, order_id FROM orders_credit WHERE trans_id = '" & transID & "'"
                                    userID = Query.SelectInteger(SQL, 1)
                                    ' The invoice is read as an integer and kept as a string for
                                    ' the quoted till query.
                                    strInvoiceOne = Query.SelectInteger(SQL, 0)
                                    feeGroup = Query.SelectInteger(SQL, 2)
                                    orderIDTips = Query.SelectInteger(SQL, 3)

                                    SQL = "SELECT null FROM orders_pending WHERE id = " & orderIDTips & " AND status NOT IN ('C', 'X', 'F') AND method = 'V'"
                                    If Query.NumRows(SQL) = 0 Or Query.GetSetting("driver_banks", "settings_pos", False, "") <> "Y" Then
                                        SQL = "UPDATE orders SET tips = (tips + " & txtTipAmount.Text & ") WHERE invoice_id = " & Query.SelectInteger(SQL, 0)

                                        Dim intTillID As Integer
                                        SQL = "SELECT till_id FROM tills_register_trans WHERE invoice_id = '" & strInvoiceOne & "'"
                                        intTillID = Query.SelectInteger(SQL, 0)
                                        If intTillID <> 0 Then
                                            SQL = "SELECT status FROM tills_register WHERE till_id = " & intTillID
                                            If Query.SelectString(SQL, 0) = "L" Then
                                                intTillID = 0
                                            End If
                                        End If

                                        ' The same till rules apply as on the credit path: a
                                        ' found, unlocked till plus always_till, or a per-user
                                        ' till when group_till is "N".
                                        If intTillID <> 0 And (My.Settings.always_till = True Or (Query.GetSetting("group_till", "settings_pos", False, "") = "N" And Till.GetTillUser(userID, My.Settings.terminal) <> 0)) Then
                                            'add to this till
                                            SQL = "SELECT tip_added, tip, user_id FROM orders_credit WHERE trans_id = '" & transID & "'"
                                            If Query.SelectString(SQL, 0) = "Y" Then
                                                ' On this gift-card path the amount, or the
                                                ' difference from the earlier tip, goes in the
                                                ' seventh argument.
                                                Till.AddTipsTill(intTillID, Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, 0, 0, CDbl(txtTipAmount.Text) - Query.SelectDecimal(SQL, 1), False, feeGroup)
                                            Else
                                                Till.AddTipsTill(intTillID, Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, 0, 0, CDec(txtTipAmount.Text), False, feeGroup)
                                            End If
                                        Else
                                            SQL = "SELECT tip_added, tip, user_id FROM orders_credit WHERE trans_id = '" & transID & "'"
                                            If Query.SelectString(SQL, 0) = "Y" Then
                                                Till.AddTipsUntilled(Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, 0, 0, CDbl(txtTipAmount.Text) - Query.SelectDecimal(SQL, 1), 0, False, feeGroup)
                                            Else
                                                Till.AddTipsUntilled(Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, 0, 0, CDec(txtTipAmount.Text), 0, False, feeGroup)
                                            End If
                                        End If
                                    End If

                                    ' The tip is stored rounded to currency precision, and the row
                                    ' is marked tipped.
                                    SQL = "UPDATE orders_credit SET tip_added = 'Y', tip = '" & CDec(Format(CDec(txtTipAmount.Text), "c")) & "' WHERE trans_id = '" & transID & "'"
                                    Query.NonQuery(SQL)

                                    Dim frmD As New frmDialog("The tip has been added to the transaction.")
                                    Try
                                        frmD.ShowDialog()
                                    Finally
                                        frmD.Dispose()
                                    End Try

                                    ' This success path prints no tip slip, unlike the other
                                    ' success paths.
                                    txtTipAmount.Text = ""
                                    pnlTipAmount.Visible = False
                                    transID = 0
                                    btnAddTip.Visible = False
                                    Call PopulateUntipped()
                                ' The named failure statuses and any unrecognised result produce
                                ' the same message, with the error code and description.
                                Case "NOT CAPTURED", "NOT APPROVED", "CANCELED", "Error"
                                    Dim frmD2 As New frmDialog(.GetResult & " - Tip NOT Added." + vbCrLf + "Error Code: " & .GetErrorCode & vbCrLf & .GetErrorDesc)
                                    Try
                                        frmD2.ShowDialog()
                                    Finally
                                        frmD2.Dispose()
                                    End Try
                                Case Else
                                    Dim frmD2 As New frmDialog(.GetResult & " - Tip NOT Added." + vbCrLf + "Error Code: " & .GetErrorCode & vbCrLf & .GetErrorDesc)
                                    Try
                                        frmD2.ShowDialog()
                                    Finally
                                        frmD2.Dispose()
                                    End Try
                            End Select

                            ' These clean-up calls run after every result from Send, but not after
                            ' the early exits above.
                            .DeleteUserFiles()
                            .Clear()
                        End With
                    Else        'end giftcard
                        ' The button is hidden and Timer1 is stopped before the offline check, for
                        ' both the offline path and the gratuity-command path.
                        btnSumbitTip.Visible = False
                        Timer1.Enabled = False
                        SQL = "SELECT offline FROM orders_credit WHERE trans_id = " & transID
                        ' For offline transactions the processor is not contacted. The tip is
                        ' posted to the till or untilled pool and marked locally.
                        If Query.SelectString(SQL, 0) = "Y" Then
                            Dim userID As Integer
                            Dim strInvoiceOne As String
                            Dim feeGroup As Integer
                            Dim orderIDTips As Integer

                            SQL = "SELECT invoice_id, user_id, fee_group, order_id FROM orders_credit WHERE trans_id = '" & transID & "'"
                            userID = Query.SelectInteger(SQL, 1)
                            strInvoiceOne = Query.SelectInteger(SQL, 0)
                            feeGroup = Query.SelectInteger(SQL, 2)
                            orderIDTips = Query.SelectInteger(SQL, 3)

                            'see if tip should be added to a till
                            SQL = "SELECT null FROM orders_pending WHERE id = " & orderIDTips & " AND status NOT IN ('C', 'X', 'F') AND method = 'V'"
                            If Query.NumRows(SQL) = 0 Or Query.GetSetting("driver_banks", "settings_pos", False, "") <> "Y" Then
                                Dim intTillID As Integer
                                SQL = "SELECT till_id FROM tills_register_trans WHERE invoice_id = '" & strInvoiceOne & "'"
                                intTillID = Query.SelectInteger(SQL, 0)
                                If intTillID <> 0 Then
                                    SQL = "SELECT status FROM tills_register WHERE till_id = " & intTillID
                                    If Query.SelectString(SQL, 0) = "L" Then
                                        intTillID = 0
                                    End If
                                End If

                                If intTillID <> 0 And (My.Settings.always_till = True Or (Query.GetSetting("group_till", "settings_pos", False, "") = "N" And Till.GetTillUser(userID, My.Settings.terminal) <> 0)) Then
                                    SQL = "SELECT tip_added, tip, user_id FROM orders_credit WHERE trans_id = '" & transID & "'"
                                    ' If a tip was already recorded, only the difference is
                                    ' posted, the same as on the other credit paths.
                                    If Query.SelectString(SQL, 0) = "Y" Then
                                        Till.AddTipsTill(intTillID, Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, CDbl(txtTipAmount.Text) - Query.SelectDecimal(SQL, 1), 0, 0, False, feeGroup)
                                    Else
                                        Till.AddTipsTill(intTillID, Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, CDec(txtTipAmount.Text), 0, 0, False, feeGroup)
                                    End If
                                Else
                                    SQL = "SELECT tip_added, tip, user_id FROM orders_credit WHERE trans_id = '" & transID & "'"
                                    If Query.SelectString(SQL, 0) = "Y" Then
                                        Till.AddTipsUntilled(Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, CDbl(txtTipAmount.Text) - Query.SelectDecimal(SQL, 1), 0, 0, 0, False, feeGroup)
                                    Else
                                        Till.AddTipsUntilled(Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, CDec(txtTipAmount.Text), 0, 0, 0, False, feeGroup)
                                    End If
                                End If
                            End If

                            SQL = "UPDATE orders_credit SET tip_added = 'Y', tip = '" & CDec(Format(CDec(txtTipAmount.Text), "c")) & "' WHERE trans_id = '" & transID & "'"
                            Query.NonQuery(SQL)

                            Query.NonQuery(SQL)

                            Dim frmD As New frmDialog("The tip has been added to the transaction.")
                            Try
                                frmD.ShowDialog()
                            Finally
                                frmD.Dispose()
                            End Try

                            ' On the offline path the slip also prints only when tip_receipt is
                            ' "Y".
                            If Query.GetSetting("tip_receipt", "settings_pos", False, "") = "Y" Then
                                Print(My.Settings.station_printer, CreateTipSlip(transID, CDec(txtTipAmount.Text)), My.Settings.terminal, "", "N", 0)
                            End If

                            txtTipAmount.Text = ""

                            pnlTipAmount.Visible = False
                            transID = 0
                            btnAddTip.Visible = False
                            Call PopulateUntipped()
                        Else 'end valutec
                            ' This is the non-gift, online case. The gratuity is attached to the
                            ' original sale through the processor object.
                            With PCCharge
                                .Path = My.Settings.pccharge_path
                                .IPAddress = My.Settings.pccharge_ip
                                .Port = My.Settings.pccharge_port

                                'check that PCCharge is running
                                If .PccSysExists() Then
                                    ' The method exits before any command is sent. The button is
                                    ' shown again for a retry.
                                    MessageBox.Show("PCCharge not running", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    btnSumbitTip.Visible = True
                                    Exit Sub
                                End If

                                .User = My.Settings.pccharge_user
                                .Command = "13"

                                ' Timeout and multi values come straight from My.Settings.
                                .TimeOut = My.Settings.pccharge_timeout
                                .Multi = My.Settings.pccharge_multi

                                .PrintReceipts = "0"
                                ' The stored transaction id identifies the original sale the
                                ' gratuity is added to.
                                .TroutD = transID
                                ' The gratuity is rounded to currency precision, the same as the
                                ' stored tip.
                                .GratuityAmount = CDec(Format(CDec(txtTipAmount.Text), "c"))

                                .XMLtran = True
                                .Send()
                                ' Only the trimmed result "GRATUITY ADDED" counts as success.
                                Select Case Trim(.GetResult)
                                    Case "GRATUITY ADDED"
                                        Dim userID As Integer
                                        Dim strInvoiceOne As String
                                        Dim feeGroup As Integer
                                        Dim orderIDTips As Integer

                                        SQL = "SELECT invoice_id, user_id, fee_group, order_id FROM orders_credit WHERE trans_id = '" & transID & "'"
                                        userID = Query.SelectInteger(SQL, 1)
                                        strInvoiceOne = Query.SelectInteger(SQL, 0)
                                        feeGroup = Query.SelectInteger(SQL, 2)
                                        orderIDTips = Query.SelectInteger(SQL, 3)

                                        'see if tip should be added to a till
                                        SQL = "SELECT null FROM orders_pending WHERE id = " & orderIDTips & " AND status NOT IN ('C', 'X', 'F') AND method = 'V'"
                                        If Query.NumRows(SQL) = 0 Or Query.GetSetting("driver_banks", "settings_pos", False, "") <> "Y" Then
                                            Dim intTillID As Integer
                                            SQL = "SELECT till_id FROM tills_register_trans WHERE invoice_id = '" & strInvoiceOne & "'"
                                            intTillID = Query.SelectInteger(SQL, 0)
                                            If intTillID <> 0 Then
                                                SQL = "SELECT status FROM tills_register WHERE till_id = " & intTillID
                                                If Query.SelectString(SQL, 0) = "L" Then
                                                    intTillID = 0
                                                End If
                                            End If

                                            ' The same till selection rules apply as on the other
                                            ' credit paths.
                                            If intTillID <> 0 And (My.Settings.always_till = True Or (Query.GetSetting("group_till", "settings_pos", False, "") = "N" And Till.GetTillUser(userID, My.Settings.terminal) <> 0)) Then
                                                SQL = "SELECT tip_added, tip, user_id FROM orders_credit WHERE trans_id = '" & transID & "'"
                                                If Query.SelectString(SQL, 0) = "Y" Then
                                                    Till.AddTipsTill(intTillID, Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, CDbl(txtTipAmount.Text) - Query.SelectDecimal(SQL, 1), 0, 0, False, feeGroup)
                                                Else
                                                    Till.AddTipsTill(intTillID, Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, CDec(txtTipAmount.Text), 0, 0, False, feeGroup)
                                                End If
                                            Else
                                                SQL = "SELECT tip_added, tip, user_id FROM orders_credit WHERE trans_id = '" & transID & "'"
                                                If Query.SelectString(SQL, 0) = "Y" Then
                                                    Till.AddTipsUntilled(Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, CDbl(txtTipAmount.Text) - Query.SelectDecimal(SQL, 1), 0, 0, 0, False, feeGroup)
                                                Else
                                                    Till.AddTipsUntilled(Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, CDec(txtTipAmount.Text), 0, 0, 0, False, feeGroup)
                                                End If
                                            End If
                                        End If

                                        SQL = "UPDATE orders_credit SET tip_added = 'Y', tip = '" & CDec(Format(CDec(txtTipAmount.Text), "c")) & "' WHERE trans_id = '" & transID & "'"
                                        Query.NonQuery(SQL)
                                        Query.NonQuery(SQL)

                                        Dim frmD As New frmDialog("The tip has been added to the transaction.")
                                        Try
                                            frmD.ShowDialog()
                                        Finally
                                            frmD.Dispose()
                                        End Try

                                        If Query.GetSetting("tip_receipt", "settings_pos", False, "") = "Y" Then
                                            Print(My.Settings.station_printer, CreateTipSlip(transID, CDec(txtTipAmount.Text)), My.Settings.terminal, "", "N", 0)
                                        End If

                                        txtTipAmount.Text = ""

                                        pnlTipAmount.Visible = False
                                        transID = 0
                                        btnAddTip.Visible = False
                                        Call PopulateUntipped()
                                    Case "SALE NOT FOUND", "ERROR"
                                        ' "SALE NOT FOUND", "ERROR" and any other result all show
                                        ' the result text with the error code and description. No
                                        ' rows are changed.
                                        Dim frmD2 As New frmDialog(PCCharge.GetResult + " - Tip NOT Added." + vbCrLf + "Error Code: " & PCCharge.GetErrorCode & vbCrLf & PCCharge.GetErrorDesc)
                                        Try
                                            frmD2.ShowDialog()
                                        Finally
                                            frmD2.Dispose()
                                        End Try
                                    Case Else
                                        Dim frmD2 As New frmDialog(PCCharge.GetResult + " - Tip NOT Added." + vbCrLf + "Error Code: " & PCCharge.GetErrorCode & vbCrLf & PCCharge.GetErrorDesc)
                                        Try
                                            frmD2.ShowDialog()
                                        Finally
                                            frmD2.Dispose()
                                        End Try
                                End Select
                                ' Clean-up runs after every result from Send, successful or not.
                                .DeleteUserFiles()
                                .Clear()
                            End With
                        End If


                    End If  'end check for card type
                End If

                ' The untipped grid is reloaded after every credit path, whatever the outcome.
                Call PopulateUntipped()
            ElseIf dgvUntipped.SelectedRows(0).Cells(5).Value = "G" Then
                ' For gift cards, the percentage check uses the amount in giftcards_trans.
                SQL = "SELECT amount FROM giftcards_trans WHERE trans_id = " & transID
                ' The threshold is the same tip_percentage_over setting used for credit. A 3.00
                ' tip on a 20.00 gift sale is 15 percent.
                If ((CDbl(txtTipAmount.Text) / Convert.ToDouble(Query.SelectDecimal(SQL, 0))) * 100) > Query.GetSettingNum("tip_percentage_over", "settings_pos") Then
                    Dim frmP As New frmPassword("Enter tip of " & txtTipAmount.Text & "?", 0, "main", "all_tips", True, "")
                    frmP.formLogin = formLogin
                    frmP.formMain = Me
                    Try
                        If frmP.ShowDialog <> Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        End If
                    Finally
                        frmP.Dispose()
                    End Try
                End If

                SQL = "SELECT giftcard_id FROM giftcards_trans WHERE trans_id = " & transID
                ' The card is found through the transaction so that its current balance can be
                ' checked.
                Dim intGiftcardID As Integer = Query.SelectInteger(SQL, 0)

                'check for sufficient balance
                SQL = "SELECT balance FROM giftcards WHERE giftcard_id = " & intGiftcardID
                ' The balance must cover the whole tip. A balance of 10.00 allows a 10.00 tip, and
                ' 9.99 does not.
                If Query.SelectDecimal(SQL, 0) >= CDbl(txtTipAmount.Text) Then

                    btnSumbitTip.Visible = False
                    Dim intEmployeeID As Integer
                    SQL = "SELECT employee_id FROM giftcards_trans WHERE trans_id = '" & transID & "'"
                    ' The employee recorded on the gift transaction receives the tip and decides
                    ' the per-user till lookup.
                    intEmployeeID = Query.SelectInteger(SQL, 0)
                    SQL = "SELECT invoice_id FROM orders LEFT JOIN orders_gc_trans ON orders_gc_trans.order_id = orders.order_id AND orders_gc_trans.ticket = orders.ticket WHERE orders_gc_trans.trans_id = " & transID
                    ' The invoice is found through orders_gc_trans on both order_id and ticket,
                    ' then kept as a string for the quoted till query.
                    Dim strInvoiceOne As String = Query.SelectInteger(SQL, 0)

                    Dim intTillID As Integer
                    SQL = "SELECT till_id FROM tills_register_trans WHERE invoice_id = '" & strInvoiceOne & "'"
                    intTillID = Query.SelectInteger(SQL, 0)
                    If intTillID <> 0 Then
                        SQL = "SELECT status FROM tills_register WHERE till_id = " & intTillID
                        If Query.SelectString(SQL, 0) = "L" Then
                            intTillID = 0
                        End If
                    End If

                    ' The till rules match the credit paths, but use the gift transaction's
                    ' employee.
                    If intTillID <> 0 And (My.Settings.always_till = True Or (Query.GetSetting("group_till", "settings_pos", False, "") = "N" And Till.GetTillUser(intEmployeeID, My.Settings.terminal) <> 0)) Then
                        SQL = "SELECT tip_added, tip, employee_id FROM giftcards_trans WHERE trans_id = '" & transID & "'"
                        ' If a tip was already recorded, only the difference is posted, and the
                        ' amount goes in the seventh argument.
                        If Query.SelectString(SQL, 0) = "Y" Then
                            Till.AddTipsTill(intTillID, Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, 0, 0, CDbl(txtTipAmount.Text) - Query.SelectDecimal(SQL, 1), False, feeGroup)
                        Else
                            Till.AddTipsTill(intTillID, Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, 0, 0, CDec(txtTipAmount.Text), False, feeGroup)
                        End If
                    Else
                        SQL = "SELECT tip_added, tip, employee_id FROM giftcards_trans WHERE trans_id = '" & transID & "'"
                        If Query.SelectString(SQL, 0) = "Y" Then
                            Till.AddTipsUntilled(Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, 0, 0, CDbl(txtTipAmount.Text) - Query.SelectDecimal(SQL, 1), 0, False, feeGroup)
                        Else
                            Till.AddTipsUntilled(Query.SelectInteger(SQL, 2), My.Settings.terminal, 0, 0, 0, CDec(txtTipAmount.Text), 0, False, feeGroup)
                        End If
                    End If

                    ' The tip is stored rounded to currency precision on the gift transaction, and
                    ' the row is marked tipped.
                    SQL = "UPDATE giftcards_trans SET tip_added = 'Y', tip = '" & CDec(Format(CDec(txtTipAmount.Text), "c")) & "' WHERE trans_id = '" & transID & "'"
                    Query.NonQuery(SQL)


                    Dim intGiftTransID As Integer
                    ' The tip is taken from the card as a negative gift-card entry. The id of the
                    ' new transaction is kept so it can be tagged.
                    intGiftTransID = Cart.GiftcardAdd(intGiftcardID, -CDbl(txtTipAmount.Text), userID, managerID, 0)
                    ' The new card transaction is marked type "T" so it is recorded as a tip
                    ' rather than an ordinary card use.
                    SQL = "UPDATE giftcards_trans SET type = 'T' WHERE trans_id = " & intGiftTransID
                    Query.NonQuery(SQL)

                    Dim frmD As New frmDialog("The tip has been added to the transaction.")
                    Try
                        frmD.ShowDialog()
                    Finally
                        frmD.Dispose()
                    End Try

                Else
                    ' SQL still holds the balance query at this point, so the message shows the
                    ' card's current balance.
                    Dim frmD2 As New frmDialog("Insuffienct Balance- Tip NOT Added." + vbCrLf + "Balance: " & Query.SelectDecimal(SQL, 0))
                    Try
                        frmD2.ShowDialog()
                    Finally
                        frmD2.Dispose()
                    End Try
                End If
                ' The gift grid is reloaded whether the tip was added or refused for lack of
                ' balance.
                PopulateUntippedGift()
            End If      'end check giftcard

            ' Both branches end here with the panel closed and transID cleared, even after a
            ' declined or failed tip.
            txtTipAmount.Text = ""

            pnlTipAmount.Visible = False
            transID = 0

            btnAddTip.Visible = False
        End If      'end check for amount

        ' The box is cleared on every path that reaches the end, including when it started out
        ' empty.
        txtTipAmount.Text = ""


    End Sub

End Class
