' Runs a credit-card settlement batch when the form's timer first fires, through one of two
' processor integrations chosen by the credit_processor setting, and closes the form with OK on
' success or Cancel otherwise. A successful batch builds a batch report and prints it unless the
' operator declines the prompt. It then runs EnterPaycheckTips and only after that marks the
' unbatched credit and gift-card rows as batched. EnterPaycheckTips reads each unbatched credit
' row with a tip and writes paycheck tip entries, either split across job groups by percentage or
' given whole to the employee who rang the sale.
Imports MELRATRA
Imports System.Data.SqlClient

Public Class frmBatch
    ''' <summary>
    ''' Holds the most recent statement text so the catch blocks can log the statement that was
    ''' running when an exception occurred.
    ''' </summary>
    Dim SQL As String
    Dim Query As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    Dim Printers As New MELRATRA.Printer(MELRATRA.Security.returnConnStr(""))
    Dim Credit As New MELRATRA.Credit(MELRATRA.Security.returnConnStr(""))

    Public Sub New()
        InitializeComponent()
        My.Forms.frmLogin.setFormBackground(Me, True)
        My.Forms.frmLogin.applyTheme(Me.Controls)
    End Sub

    ''' <summary>
    ''' The batch starts from the timer rather than from the constructor, so the form can be shown
    ''' before the dialogs and processor calls run.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first keeps the batch to one tick; a second tick would submit the
        ' settlement again.
        Timer1.Enabled = False
        ' An allow_batch value of "N" stops the batch before any processor is contacted, and the
        ' caller sees Cancel.
        If Query.GetSetting("allow_batch", "settings_pos", False, "") = "N" Then
            Dim Prompt As New frmDialog("The batch can not be performed due to possibility of duplicate transaction(s).  Please contact BelriVik.com.")
            Try
                Prompt.ShowDialog()
            Finally
                Prompt.Dispose()
            End Try

            DialogResult = Windows.Forms.DialogResult.Cancel
            Close()

        ElseIf My.Settings.credit_processor = "OCPayment" Then
            ' Any other credit_processor value matches neither branch, so nothing runs and the
            ' form stays open with its timer off.
            Dim API As New GalleTia.API
            Dim connected As Boolean = False
            ' Servers are tried in terminal order, and the first one whose connection opens is
            ' used for the batch.
            SQL = "SELECT server_path, terminal FROM ocpp_servers ORDER BY terminal"
            Dim conn As SqlConnection = Nothing
            Try
                conn = New SqlConnection(MELRATRA.Security.returnConnStr(""))
                conn.Open()
                Dim cmd As New SqlCommand(SQL, conn)
                Dim querydata As SqlDataReader = cmd.ExecuteReader()
                While querydata.Read()
                    API.SetServer(querydata.GetString(0), querydata.GetString(1))
                    ' SetServer is called again for each row, so on a failed open the next row's
                    ' path and terminal replace the previous ones before the next attempt.
                    If API.OpenConn Then
                        connected = True
                        Exit While
                    End If
                End While
                querydata.Close()
                cmd.Dispose()
                conn.Close()
                conn.Dispose()
            Catch ex As Exception
                ' A database error is logged, and connected stays False unless a server had
                ' already opened, which leads to the cannot-connect message.
                ErrorLog.AppEventLog(ex, SQL)
                conn.Dispose()
            End Try
            If connected Then
                Dim Result As GalleTia.Response = API.BatchTransactions
                API.CloseConn()
                ' The status is trimmed before comparison, and only the exact text "APPROVED"
                ' counts as success; every other status is shown as an error code.
                Select Case Trim(Result._status)
                    Case "APPROVED"
                        Dim proceed As Boolean = True
                        ' The operator is asked only when endofday_print_prompt is "Y"; with any
                        ' other value the report prints without asking.
                        If Query.GetSetting("endofday_print_prompt", "settings_pos", False, "") = "Y" Then
                            Dim Prompt As New frmConfirm("Print Batch Report?", False, "", "")
                            Try
                                If Prompt.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                                    proceed = False
                                End If
                            Finally
                                Prompt.Dispose()
                            End Try
                        End If
                        ' The report is built even when printing is declined, using the
                        ' processor's text response.
                        Dim Me_receipt As String = Credit.CreateBatchReport(Result._textResponse)
                        If proceed Then
                            Printers.Print(My.Settings.station_printer, Me_receipt, My.Settings.terminal, "", "N", 0)
                        End If
                        ' This must run before the UPDATE below, because EnterPaycheckTips selects
                        ' only rows still marked batched = 'N'; if the order were swapped, no tips
                        ' would be found.
                        EnterPaycheckTips()
                        ' Every unbatched credit row is marked, not only the rows that had tips.
                        SQL = "UPDATE orders_credit SET batched = 'Y', applied = 'Y' WHERE batched = 'N'"
                        Query.NonQuery(SQL)
                        SQL = "UPDATE giftcards_trans SET batched = 'Y' WHERE batched = 'N'"
                        Query.NonQuery(SQL)

                        Dim Prompt1 As New frmDialog("Batch was successful! " + vbCrLf + Result._textResponse)
                        Try
                            Prompt1.ShowDialog()
                        Finally
                            Prompt1.Dispose()
                        End Try
                        DialogResult = Windows.Forms.DialogResult.OK
                        Close()
                    ' A non-approved status leaves every row unbatched, so the same transactions
                    ' are picked up by the next batch.
                    Case Else
                        MessageBox.Show("The batch was unsuccessful." + vbCrLf + "Error Code: " + Result._status + vbCrLf + "Error Description: " + Result._textResponse, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DialogResult = Windows.Forms.DialogResult.Cancel
                        Close()
                End Select
            Else
                ' This message is reached both when no server row opened and when the server query
                ' threw an exception.
                MessageBox.Show("Can't connect to the OCPP Server that contains this transaction.")
                DialogResult = Windows.Forms.DialogResult.Cancel
                Close()
            End If
        ElseIf My.Settings.credit_processor = "PCCharge" Then
            ' The connection settings and the settlement action code are set on the batch control
            ' before Send, and the result is read from the same control afterward.
            With PCBatch
                .Path = My.Settings.pccharge_path
                .IPAddress = My.Settings.pccharge_ip
                .Port = My.Settings.pccharge_port
                .User = My.Settings.pccharge_user
                .TimeOut = My.Settings.pccharge_timeout_batch
                .Action = 31
                .Processor = My.Settings.pccharge_proc
                .MerchantNumber = My.Settings.pccharge_merchant
                .XMLtran = True
                .Send()

                ' A non-zero error code ends the batch here, before the result text is checked and
                ' before any rows are marked.
                If .GetErrorCode() <> 0 Then 'if error occured print negative response
                    MessageBox.Show("The batch was unsuccessful." + vbCrLf + "Error Code: " & .GetErrorCode() & vbCrLf + "Error Description: " + .GetErrorDesc(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DialogResult = Windows.Forms.DialogResult.Cancel
                    Close()
                    Exit Sub
                End If

                Dim Result As String = Trim(.GetResult())
                Select Case Result
                    ' An empty trimmed result is treated as success along with the listed
                    ' acceptance texts.
                    Case "Accepted", "Captured", "Approved", "Processed", "Settlement Accepted", "OK", ""
                        Dim proceed As Boolean = True
                        If Query.GetSetting("endofday_print_prompt", "settings_pos", False, "") = "Y" Then
                            Dim Prompt As New frmConfirm("Print Batch Report?", False, "", "")
                            Try
                                If Prompt.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                                    proceed = False
                                End If
                            Finally
                                Prompt.Dispose()
                            End Try
                        End If
                        ' This branch has no processor text to pass, so the report is built from
                        ' an empty response.
                        Dim Me_receipt As String = Credit.CreateBatchReport("")
                        If proceed Then
                            Printers.Print(My.Settings.station_printer, Me_receipt, My.Settings.terminal, "", "N", 0)
                        End If
                        ' Same order as the other branch: tips are written before the batched
                        ' flags change.
                        EnterPaycheckTips()
                        SQL = "UPDATE orders_credit SET batched = 'Y', applied = 'Y' WHERE batched = 'N'"
                        Query.NonQuery(SQL)
                        SQL = "UPDATE giftcards_trans SET batched = 'Y' WHERE batched = 'N'"
                        Query.NonQuery(SQL)

                        Dim Prompt1 As New frmDialog("Batch was successful! " + .GetResult())
                        Try
                            Prompt1.ShowDialog()
                        Finally
                            Prompt1.Dispose()
                        End Try
                        DialogResult = Windows.Forms.DialogResult.OK
                        Close()
                    ' The untrimmed result text is shown as the error code alongside the control's
                    ' error description.
                    Case Else
                        MessageBox.Show("The batch was unsuccessful." + vbCrLf + "Error Code: " + .GetResult() + vbCrLf + "Error Description: " + .GetErrorDesc(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DialogResult = Windows.Forms.DialogResult.Cancel
                        Close()
                End Select
            End With
        End If
    End Sub

    ''' <summary>
    ''' Shared so it can run without a form instance; it opens its own Query and User objects with
    ''' the same connection string.
    ''' </summary>
    Public Shared Sub EnterPaycheckTips()
        Dim User As New MELRATRA.User(MELRATRA.Security.returnConnStr(""))
        Dim Query As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
        Dim SQL As String
        Dim conn3 As SqlConnection = Nothing

        ' With fee_group set to "D", every unbatched row is stamped with the default group before
        ' the tip rows are read, so all of them split by that group.
        If Query.GetSetting("fee_group", "settings_pos", False, "") = "D" Then
            Dim group As Integer = Query.GetSettingNum("fee_group_default", "settings_pos")
            SQL = "UPDATE orders_credit SET fee_group = '" & group & "' WHERE batched = 'N'"
            Query.NonQuery(SQL)
        End If

        'TIPS
        Dim timestamp As String = Format(Now, "yyyyMMddHHmmss")
        'This 'SQL' shows tips on transactions that have not yet been batched
        SQL = "SELECT tip, fee_group, user_id, date, trans_id FROM orders_credit WHERE tip > 0 AND batched = 'N'"
        ' The timestamp above is computed once, so every tip entry written in one run shares the
        ' same date value.
        Dim conn As New SqlConnection(MELRATRA.Security.returnConnStr(""))
        Try
            conn.Open()
            Dim cmd As New SqlCommand(SQL, conn)
            Dim querydata As SqlDataReader = cmd.ExecuteReader()

            While querydata.Read()
                Dim tip_amount As Decimal = querydata.GetDecimal(0)
                ' The fee group, user, and transaction id go through GetValue with implicit
                ' Integer conversion, so a null in any of them throws and ends the loop through
                ' the outer catch.
                Dim fee_group As Integer = querydata.GetValue(1)
                Dim user_id As Integer = querydata.GetValue(2)
                Dim date_txt As String = querydata.GetString(3)
                Dim int_tempdate As Double
                Dim tempdate As DateTime
                Dim trans_id As Integer = querydata.GetValue(4)
                Dim tip_amount_paid As Decimal
                tip_amount_paid = 0

                ' The date column is expected to start with yyyyMMddHHmm. These nine pieces
                ' rebuild it as "MM/dd/yyyy HH:mm", dropping any seconds. A string shorter than 12
                ' characters throws here and stops processing of all remaining rows.
                Dim AllDatesArray As String() = New String(8) {}
                AllDatesArray(0) = date_txt.ToString.Substring(4, 2)
                AllDatesArray(1) = "/"
                AllDatesArray(2) = date_txt.ToString.Substring(6, 2)
                AllDatesArray(3) = "/"
                AllDatesArray(4) = date_txt.ToString.Substring(0, 4)
                AllDatesArray(5) = " "
                AllDatesArray(6) = date_txt.ToString.Substring(8, 2)
                AllDatesArray(7) = ":"
                AllDatesArray(8) = date_txt.ToString.Substring(10, 2)

                Dim finaldate As String = AllDatesArray(0) & AllDatesArray(1) & AllDatesArray(2) & AllDatesArray(3) & AllDatesArray(4) & AllDatesArray(5) & AllDatesArray(6) & AllDatesArray(7) & AllDatesArray(8)
                'now convert it to int for a better query
                tempdate = DateTime.Parse(finaldate, System.Globalization.CultureInfo.InvariantCulture)
                ' New DateTime has Unspecified kind, which ToLocalTime treats as UTC, so the epoch
                ' is shifted to local time before the subtraction. The result is seconds since
                ' that local-time epoch, and it is passed to ClockInAsJob.
                int_tempdate = (tempdate - New DateTime(1970, 1, 1, 0, 0, 0, 0).ToLocalTime).TotalSeconds

                ' With tips_paycheck not "Y", the row is read but no paycheck entry is written.
                If Query.GetSetting("tips_paycheck", "settings_pos", False, "") = "Y" Then
                    ' Split rows with group_job 0 are excluded, and NumRows decides between
                    ' splitting and paying the whole tip to the user who rang it.
                    SQL = "SELECT group_job, percentage FROM fee_groups_split WHERE group_job <> 0 AND group_id = " & fee_group

                    If Query.NumRows(SQL) <> 0 Then
                        Dim conn2 As New SqlConnection(MELRATRA.Security.returnConnStr(""))
                        Try
                            conn2.Open()
                            Dim cmd2 As New SqlCommand(SQL, conn2)
                            Dim querydata2 As SqlDataReader = cmd2.ExecuteReader()

                            While querydata2.Read()
                                Dim group_job As Integer = querydata2.GetValue(0)
                                Dim percentage As Integer = querydata2.GetValue(1)
                                ' The percentage is an Integer, but "/" divides as floating point,
                                ' so 30 gives 0.3. A 10.00 tip at 30% yields 3.00 for this job.
                                Dim tip_percentage_amount As Decimal = tip_amount * (percentage / 100)
                                Dim COUNTER As Integer
                                ' COUNTER is reset for each split row, so each job's share is
                                ' divided only among that job's employees.
                                COUNTER = 0
                                SQL = "SELECT employee_id FROM employees WHERE active = 'Y' AND employee_id IN (SELECT employee_id FROM employees_clock WHERE job = " & group_job & ")"
                                Try
                                    conn3 = New SqlConnection(MELRATRA.Security.returnConnStr(""))
                                    conn3.Open()
                                    Dim cmd3 As New SqlCommand(SQL, conn3)
                                    Dim querydata3 As SqlDataReader = cmd3.ExecuteReader()

                                    ' The first pass only counts employees whose ClockInAsJob call
                                    ' succeeds. That count fixes the per-person share before any
                                    ' entries are written.
                                    While querydata3.Read()
                                        Dim clock_success As Boolean = User.ClockInAsJob(querydata3.GetValue(0), int_tempdate, group_job)
                                        If clock_success Then
                                            COUNTER = COUNTER + 1
                                        End If
                                    End While
                                    querydata3.Close()
                                    cmd3.Dispose()
                                    conn3.Close()
                                    conn3.Dispose()
                                Catch ex As Exception
                                    ErrorLog.AppEventLog(ex, SQL)
                                    conn3.Dispose()
                                End Try
                                If COUNTER > 0 Then 'make sure it at least clocked anyone on 
                                    ' The second pass reruns the same employee query and calls
                                    ' ClockInAsJob again, inserting a share for each success. With
                                    ' 3.00 and COUNTER 3, each success gets 1.00.
                                    SQL = "SELECT employee_id FROM employees WHERE active = 'Y' AND employee_id IN (SELECT employee_id FROM employees_clock WHERE job = " & group_job & ")"
                                    Try
                                        conn3 = New SqlConnection(MELRATRA.Security.returnConnStr(""))
                                        conn3.Open()
                                        Dim cmd3 As New SqlCommand(SQL, conn3)
                                        Dim querydata3 As SqlDataReader = cmd3.ExecuteReader()

                                        While querydata3.Read()
                                            Dim clock_success As Boolean = User.ClockInAsJob(querydata3.GetValue(0), int_tempdate, group_job)
                                            If clock_success Then
                                                ' The share is recomputed as tip_percentage_amount /
                                                ' COUNTER for each employee, using the count from
                                                ' the first pass.
                                                SQL = "INSERT INTO employees_tips_paycheck (credit_trans, date, employee_id, tip_amount, fee_group) VALUES ('" & trans_id & "','" & timestamp & "','" & querydata3.GetValue(0) & "','" & (tip_percentage_amount / COUNTER) & "','" & fee_group & "')"

                                                Query.NonQuery(SQL)

                                                ' The total paid so far builds up across all split
                                                ' rows of this tip, and the remainder below is
                                                ' computed from it.
                                                tip_amount_paid = tip_amount_paid + (tip_percentage_amount / COUNTER)
                                            End If
                                        End While
                                        querydata3.Close()
                                        cmd3.Dispose()
                                        conn3.Close()
                                        conn3.Dispose()
                                    Catch ex As Exception
                                        ErrorLog.AppEventLog(ex, SQL)
                                        conn3.Dispose()
                                    End Try
                                End If
                            End While
                            querydata2.Close()
                            cmd2.Dispose()
                            conn2.Close()
                            conn2.Dispose()
                        Catch ex As Exception
                            ' A failure while reading splits stops the remaining splits for this
                            ' tip, but the remainder below still runs with whatever was paid.
                            ErrorLog.AppEventLog(ex, SQL)
                            conn2.Dispose()
                        End Try
                        ' Whatever the splits did not pay goes to the employee who rang the sale.
                        ' Example: a 10.00 tip with 30% paid out leaves 7.00. Decimal division can
                        ' leave a tiny positive amount: 10/3 paid three times sums to
                        ' 9.9999999999999999999999999999, so the remainder is rounded to the
                        ' scale of the tip before it is compared.
                        If Math.Round(tip_amount - tip_amount_paid, (Decimal.GetBits(tip_amount)(3) >> 16) And &HFF) > 0 Then
                            ' The scale is read from bits 16 to 23 of the fourth GetBits element;
                            ' for 10.00 it is 2. A job whose COUNTER stayed 0 paid nothing, so its
                            ' percentage ends up in this remainder.
                            SQL = "INSERT INTO employees_tips_paycheck (credit_trans, date, employee_id, tip_amount, fee_group) VALUES ('" & trans_id & "','" & timestamp & "','" & user_id & "','" & (tip_amount - tip_amount_paid) & "','" & fee_group & "')"

                            Query.NonQuery(SQL)
                        End If
                    Else 'split to person who rang it or group id equals zero in db (aka fee_group = 0)
                        ' The whole tip goes to user_id as one entry.
                        SQL = "INSERT INTO employees_tips_paycheck (credit_trans, date, employee_id, tip_amount, fee_group) VALUES ('" & trans_id & "','" & timestamp & "','" & user_id & "','" & tip_amount & "','" & fee_group & "')"

                        Query.NonQuery(SQL)
                    End If

                End If

            End While
            querydata.Close()
            cmd.Dispose()
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
            ' An exception from any row ends the run for all remaining rows, and the failing
            ' statement is logged.
            ErrorLog.AppEventLog(ex, SQL)
            conn.Dispose()
        End Try

    End Sub
End Class
