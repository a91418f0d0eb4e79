' Clocks employees in and out at a terminal. The employee is found either by a typed password or
' by a fingerprint sample matched against stored templates. Both paths end in RunClockUser, which
' sets clockUserID and calls ClockUser, and a busy flag blocks a second punch while one is
' running. ClockUser reads the employee's latest punch, runs the checks for the direction the
' constructor fixed, inserts an employees_clock row, may print a slip, and closes the form. While
' loaded, the form receives the capturer's events, and each close path hands them back to
' formLogin, so formLogin must be assigned before the form loads.
Imports System.Data
Imports System.Data.SqlClient

Public Class frmClock
    Implements DPFP.Capture.EventHandler

    Public newJob As Integer
    ''' <summary>
    ''' Field initializers run in declaration order, so this connection string is set before
    ''' Printers and Query below are built with it. The raw SqlConnections in this class use it too.
    ''' </summary>
    Dim myConnString = MELRATRA.Security.returnConnStr("")
    Dim Printers As New MELRATRA.Printer(myConnString)
    Public formLogin As frmLogin
    ''' <summary>
    ''' The user logged in at the terminal. When this same employee clocks out, ClockUser ends with
    ''' DialogResult No.
    ''' </summary>
    Dim mainUserID As Integer
    ''' <summary>
    ''' Shared query text. Every method assigns it before use, and the catch blocks log it with the
    ''' exception.
    ''' </summary>
    Dim SQL As String
    Dim Query As New MELRATRA.Query(myConnString)
    ''' <summary>
    ''' Read by ClockUser right after frmClock_Job, which gets this form as formClock, returns OK.
    ''' It becomes the punch's job.
    ''' </summary>
    Public newJobID As Integer
    ''' <summary>
    ''' The direction asked for: True to clock in, False to clock out. ClockUser refuses the punch
    ''' when the latest stored punch type contradicts it.
    ''' </summary>
    Dim mClockIn As Boolean = True
    ''' <summary>
    ''' returnTimeStamp(Now()) gives the integer stamp stored in employees_clock.timestamp and
    ''' compared against in ClockUser and CreateSlipOut.
    ''' </summary>
    Dim Time As New MELRATRA.Time

    ''' <summary>
    ''' Number pad handlers: buttons 1 to 9 and 11 append their digit to txtInput, and Button10
    ''' clears it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text &= "1"
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text &= "2"
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text &= "3"
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text &= "4"
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text &= "5"
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text &= "6"
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text &= "7"
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text &= "8"
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text &= "9"
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text = ""
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text &= "0"
    End Sub
    ''' <summary>
    ''' The employee being punched. It is held in a field, not passed as a parameter, because
    ''' ClockUser may re-enter itself through a parameterless MethodInvoker.
    ''' </summary>
    Dim clockUserID As Integer
    Private clockBusy As Boolean

    ''' <summary>
    ''' All punches come through here, from both password buttons and, via Invoke, from
    ''' ProcessFinger, so the call runs on the UI thread. A call that arrives while a punch is in
    ''' progress is dropped, not queued. This can happen when a modal dialog inside ClockUser pumps
    ''' messages and a fingerprint match arrives. Finally clears the flag even if ClockUser throws.
    ''' </summary>
    Private Sub RunClockUser(ByVal employeeID As Integer)
        If clockBusy Then
            Return
        End If
        clockBusy = True
        Try
            clockUserID = employeeID
            ClockUser()
        Finally
            clockBusy = False
        End Try
    End Sub


    ''' <summary>
    ''' Applies the login form's background and theme to this form's controls, then stores the
    ''' terminal user and the requested direction.
    ''' </summary>
    Public Sub New(ByVal userID As Integer, ByVal clockIn As Boolean)
        InitializeComponent()
        My.Forms.frmLogin.setFormBackground(Me, True)
        My.Forms.frmLogin.applyTheme(Me.Controls)
        mainUserID = userID
        If clockIn = True Then
            mClockIn = True
        Else
            mClockIn = False

        End If
    End Sub

    ''' <summary>
    ''' Follows one decision path for clockUserID. Any refusal shows a dialog and either returns
    ''' with the form still open or closes it. A completed punch always inserts one employees_clock
    ''' row and then closes the form.
    ''' </summary>
    Private Sub ClockUser()
        ' A call from another thread re-enters on the UI thread through Invoke. The Return stops
        ' the rest from running a second time on the calling thread.
        If InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf ClockUser))
            Return
        End If

        Dim employee As String
        Dim msg As frmDialog
        Dim status As String
        Dim payrate As Decimal
        Dim reason As String

        Dim today As String = Format(System.DateTime.Now, "yyyyMMdd")

        Dim jobID As Integer = 0

        Dim dayVar As Integer
        Dim startDate As String
        Dim clockIn As String
        Dim clockInstring As String


        payrate = 0
        ' Builds the display name by decrypting fname and lname and joining them with a space. It
        ' is used on the slip and in the final dialog.
        SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = '" & clockUserID & "'"
        employee = Query.SelectString(SQL, 0)

        ' The type of the employee's most recent punch. Only "I" counts as clocked in. Any other
        ' value, including none when the employee has never punched, takes the clock-in branch.
        SQL = "SELECT TOP 1 type FROM employees_clock WHERE employee_id = '" & clockUserID & "' ORDER BY timestamp DESC "
        status = Query.SelectString(SQL, 0)

        If status <> "I" Then
            'Clock in
            If mClockIn = False Then
                Dim msg2 As New frmDialog("You are not clocked in.")
                Try
                    msg2.ShowDialog()
                Finally
                    msg2.Dispose()
                End Try
                formLogin.Capturer.EventHandler = formLogin
                Me.Close()
                Return
            End If

            Dim User As New MELRATRA.User(myConnString)

            ' With scheduling on, the job comes from this week's active schedule instead of being
            ' picked by the user.
            If Query.GetSetting("schedule", "settings_pos", False, "") = "Y" Then

                Dim thisManagerID As Integer
                ' CanClockIn returns a refusal message, and an empty string means allowed. A
                ' refusal returns here and leaves the form open for another try.
                reason = User.CanClockIn(clockUserID)

                Dim notShown As Boolean = False


                If reason <> "" Then

                    Dim msg9 As New frmDialog(reason)
                    Try
                        msg9.ShowDialog()
                    Finally
                        msg9.Dispose()
                    End Try
                    Return
                End If

                If notShown = False Then
                    ' Maps the day to Monday=1 through Sunday=7, because .NET numbers Sunday as 0.
                    Select Case Date.Now.DayOfWeek
                        Case DayOfWeek.Monday : dayVar = 1
                        Case DayOfWeek.Tuesday : dayVar = 2
                        Case DayOfWeek.Wednesday : dayVar = 3
                        Case DayOfWeek.Thursday : dayVar = 4
                        Case DayOfWeek.Friday : dayVar = 5
                        Case DayOfWeek.Saturday : dayVar = 6
                        Case DayOfWeek.Sunday : dayVar = 7
                    End Select
                    ' Steps back to this week's Monday. For example, on a Wednesday dayVar is 3,
                    ' so AddDays(-2) gives Monday's date in yyyyMMdd form, which is matched
                    ' against employees_schedules.start_date.
                    startDate = Format(DateTime.Now.AddDays(-(dayVar - 1)), "yyyyMMdd")

                    SQL = "SELECT schedule_id FROM employees_schedules WHERE start_date = '" & startDate & "' AND status = 'A'"
                    ' The schedule_id lookup from the line above runs inline through
                    ' SelectInteger, and its result is embedded in this query for the employee's
                    ' job on that day.
                    SQL = "SELECT job_id FROM employees_schedules_data WHERE employee_id = '" & clockUserID & "' AND schedule_id = '" & Query.SelectInteger(SQL, 0) & "' AND day_of_week = '" & dayVar & "'"
                    jobID = Query.SelectInteger(SQL, 0)
                    ' The pay rate comes from the employee's rate for that job in
                    ' employees_employee2job.
                    SQL = "SELECT payrate FROM employees_employee2job WHERE employee_id = '" & clockUserID & "' AND job_id = '" & jobID & "'"

                    payrate = Query.SelectDecimal(SQL, 0)
                End If

            Else
                ' Without scheduling, the employee must have at least one job code. The user then
                ' picks one in frmClock_Job, and cancelling that dialog returns without a punch.
                SQL = "SELECT COUNT(*) FROM employees_employee2job WHERE employee_id = '" & clockUserID & "'"
                If Query.SelectInteger(SQL, 0) = 0 Then
                    Dim msg9 As New frmDialog("User does not have any job codes assigned and can not clock in.")
                    Try
                        msg9.ShowDialog()
                    Finally
                        msg9.Dispose()
                    End Try

                    Return
                End If
                Dim newjob As New frmClock_Job(clockUserID, False)
                newjob.formClock = Me
                newjob.formLogin = formLogin
                Try
                    If newjob.ShowDialog() <> Windows.Forms.DialogResult.OK Then


                        Return
                    End If
                Finally
                    newjob.Dispose()
                End Try
                jobID = newJobID

                SQL = "SELECT payrate FROM employees_employee2job WHERE employee_id = '" & clockUserID & "' AND job_id = '" & jobID & "'"

                payrate = Query.SelectDecimal(SQL, 0)


            End If

            reason = User.CanClockIn(clockUserID)

            clockIn = "I"
            clockInstring = "In"
            ' A section picker appears only when both this job's choose_section and the
            ' assign_sections setting are "Y".
            SQL = "SELECT choose_section FROM employees_jobs WHERE job_id = " & jobID
            If Query.SelectString(SQL, 0) = "Y" And Query.GetSetting("assign_sections", "settings_pos", False, "") = "Y" Then
                'Assign sections
                Dim section As New frmSectionSelect(clockUserID, False)

                Try
                    section.ShowDialog()
                Finally
                    section.Dispose()
                End Try

            End If

            ' An optional message, read from the clock_msg setting, is shown on every clock-in
            ' when it is not empty.
            If Query.GetSetting("clock_msg", "settings_pos", False, "") <> "" Then
                Dim msg3 As New frmDialog(Query.GetSetting("clock_msg", "settings_pos", False, ""))
                Try
                    msg3.ShowDialog()
                Finally
                    msg3.Dispose()
                End Try

            End If


        Else
            'Clock out
            If mClockIn = True Then
                ' Asked to clock in while already clocked in: the form shows a message and closes,
                ' as in the opposite case above.
                Dim msg2 As New frmDialog("You are already clocked in.")
                Try
                    msg2.ShowDialog()
                Finally
                    msg2.Dispose()
                End Try

                formLogin.Capturer.EventHandler = formLogin
                Me.Close()
                Return
            End If

            clockIn = "O"
            clockInstring = "Out"

            'Make sure user has closed all tables
            SQL = "SELECT server_check FROM settings_pos"
            ' When server_check is "Y", any tables_users row for this employee blocks clock-out,
            ' and the form stays open.
            If Query.SelectString(SQL, 0) = "Y" Then
                SQL = "SELECT null FROM tables_users WHERE user_id = '" & clockUserID & "'"
                If Query.NumRows(SQL) > 0 Then
                    Dim msg2 As New frmDialog("You can not clock out with open tables.")
                    Try
                        msg2.ShowDialog()
                    Finally
                        msg2.Dispose()
                    End Try

                    Return
                End If
            End If

            'Make sure user has closed all bank accounts
            SQL = "SELECT clock_bank_check FROM settings_pos"
            ' When clock_bank_check is "Y", an open (status 'O') till assignment blocks clock-out
            ' in the same way.
            If Query.SelectString(SQL, 0) = "Y" Then
                SQL = "SELECT null FROM tills_employees WHERE status = 'O' AND employee_id  = '" & clockUserID & "'"

                If Query.NumRows(SQL) > 0 Then
                    Dim msg2 As New frmDialog("You can not clock out with an open bank.")
                    Try
                        msg2.ShowDialog()
                    Finally
                        msg2.Dispose()
                    End Try
                    Return
                End If
            End If

            SQL = "SELECT claim_tips FROM settings_pos"
            ' When claim_tips is "Y", a modal tip summary appears before the punch is written.
            If Query.SelectString(SQL, 0) = "Y" Then

                'Show tips collected and balance due
                Dim tips As New frmTipTotal(clockUserID, myConnString)

                Try
                    tips.ShowDialog()


                Finally
                    tips.Dispose()
                End Try

            End If
            'Release any assigned sections
            SQL = "UPDATE tables_assign_sections SET employee_id = 0 WHERE employee_id = " & clockUserID
            ' Sections are released before the out-punch is inserted, so they are freed even if a
            ' later step fails.
            Query.NonQuery(SQL)

        End If

        If clockIn = "I" Then
            ' Rechecks after the dialogs above, which may have stayed open a long time. If the
            ' latest earlier punch is now "I", the form closes without writing a second in-punch.
            SQL = "SELECT TOP 1 type FROM employees_clock WHERE employee_id = " & clockUserID & " AND timestamp < " & Time.returnTimeStamp(Now()) & " ORDER BY timestamp DESC"

            If Query.SelectString(SQL, 0) = "I" Then
                formLogin.Capturer.EventHandler = formLogin
                Me.Close()
                Return
            End If
        End If

        ' On clock-out, jobID and payrate keep their initial 0, so the out row stores job 0 and
        ' rate 0. The server's CURRENT_TIMESTAMP fills datetime_punch next to the client-side
        ' stamp.
        SQL = "INSERT INTO employees_clock (employee_id, timestamp, type,job,payrate, terminal, datetime_punch) VALUES('" & clockUserID & "'," & Time.returnTimeStamp(Now()) & ",'" & clockIn & "','" & jobID & "','" & payrate & "','" & My.Settings.terminal & "', CURRENT_TIMESTAMP)"
        Query.NonQuery(SQL)

        If clockIn = "I" Then
            'Send notice if needed
            Dim Notify As New MELRATRA.Notifications(MELRATRA.Security.returnConnStr(""))

            Notify.SendNotification("clockin_always", 0, clockUserID, 0, 0)

        Else
            'Clocking out, delete pending overtime warnings
            SQL = "DELETE FROM employees_overtime WHERE employee_id = " & clockUserID

            Query.NonQuery(SQL)

        End If


        ' Slip printing depends on the clock_print setting. Only clock-out with
        ' clock_slip_detailed set to "Y" gets the detailed slip. Clock-in always gets the short
        ' one.
        If Query.GetSetting("clock_print", "settings_pos", False, "") = "Y" Then
            Dim PrintSLip As String
            If clockIn = "I" Then
                PrintSLip = CreateSlip(employee, clockInstring, jobID)
            ElseIf Query.GetSetting("clock_slip_detailed", "settings_pos", False, "") = "Y" Then
                PrintSLip = CreateSlipOut(employee, clockInstring, jobID, clockUserID)
            Else
                PrintSLip = CreateSlip(employee, clockInstring, jobID)
            End If

            Printers.Print(My.Settings.station_printer, PrintSLip, My.Settings.terminal, "", "N", 0)
        End If

        ' Shown modeless, so it stays up after this form closes below.
        msg = New frmDialog("Name: " & employee & vbCrLf & "Clocked " & clockInstring & vbCrLf & "Time: " & Date.Now)
        msg.Show()

        ' A DialogResult of No on close signals that the terminal's own user has clocked out, as
        ' opposed to any other employee.
        If clockIn = "O" And clockUserID = mainUserID Then
            'Logout of terminal as well

            Me.DialogResult = Windows.Forms.DialogResult.No
        End If


        formLogin.Capturer.EventHandler = formLogin
        Me.Close()


    End Sub

    ''' <summary>
    ''' Returns the active employee whose decrypted password equals the input, or 0 when there is no
    ''' match, a NULL result or an exception (which is logged). If two active employees share a
    ''' password, only one id comes back, and no ORDER BY decides which.
    ''' </summary>
    Private Function SelectEmployeeByPassword(ByVal password As String) As Integer
        Dim connection As SqlConnection = Nothing
        Dim command As SqlCommand
        Dim result As Object

        SQL = "SELECT TOP 1 employee_id FROM employees_passwords WHERE CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',password)) = @password AND employee_id IN (SELECT employee_id FROM employees WHERE active = 'Y')"
        Try
            connection = New SqlConnection(myConnString)
            connection.Open()
            command = New SqlCommand(SQL, connection)
            ' Size -1 sends the parameter as varchar(max), matching the CONVERT in the query.
            command.Parameters.Add("@password", SqlDbType.VarChar, -1).Value = password
            result = command.ExecuteScalar()
            command.Dispose()
            If result Is Nothing OrElse IsDBNull(result) Then
                Return 0
            End If
            Return CInt(result)
        Catch ex As Exception
            AppEventLog(ex, SQL)
            Return 0
        Finally
            If connection IsNot Nothing Then
                connection.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Handles both btnSubmit and btnAccept. It looks up the typed password, asks for the override
    ''' approval if configured, then punches.
    ''' </summary>
    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click, btnAccept.Click
        Dim Query As New MELRATRA.Query(myConnString)
        Dim employeeID As Integer
        If txtInput.Text = "" Then
            Dim msg As New frmDialog("You must enter a password!")
            msg.Show()
            Return
        End If


        employeeID = SelectEmployeeByPassword(txtInput.Text)


        If employeeID = 0 Then
            Dim msg As New frmDialog("You have entered an invalid password.  Please try again.")
            msg.Show()
            Return
        End If

        ' With clock_card_override set to "Y", a punch without a fingerprint needs frmPassword to
        ' return OK. Any other result exits without punching.
        If Query.GetSetting("clock_card_override", "settings_pos", False, "") = "Y" Then
            Dim mgrPassword As New frmPassword("Clock In/Out without Finger Print?", 0, "Clock", "clock", True, "")
            mgrPassword.formLogin = formLogin
            mgrPassword.formClock = Me
            Try
                If mgrPassword.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            Finally
                mgrPassword.Dispose()
            End Try


        End If

        RunClockUser(employeeID)

    End Sub

    ''' <summary>
    ''' Takes over the capturer's events from formLogin while this form is open. FormClosing hands
    ''' them back.
    ''' </summary>
    Private Sub frmClock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtInput.Focus()
        formLogin.Capturer.EventHandler = Me
    End Sub


    ''' <summary>
    ''' Builds a printer markup string in which each line starts with an ESC character and a control
    ''' code. The result goes to Printers.Print. The job title line is added only when scheduling is
    ''' on.
    ''' </summary>
    Private Function CreateSlip(ByVal name As String, ByVal status As String, ByVal jobID As Integer)
        ' A one-character fixed-length string holding character 27. Its Value prefixes every
        ' control code.
        Dim ESC As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        ESC.Value = Chr(27)
        Dim Query As New MELRATRA.Query(myConnString)

        Dim Print As String
        Dim selectJob As String

        Print = ESC.Value & "|cA" & ESC.Value & "|bCTime Clock" & vbNewLine & vbNewLine
        Print &= ESC.Value & "|NName: " & name & vbNewLine
        Print &= ESC.Value & "|NClocked: " & status & vbNewLine

        If Query.GetSetting("schedule", "settings_pos", False, "") = "Y" Then
            'Print job instead of manager name
            selectJob = "SELECT job_title FROM employees_jobs WHERE job_id = '" & jobID & "'"

            Print &= ESC.Value & "|NJob: " & Query.SelectString(selectJob, 0) & vbNewLine
        End If

        Print &= ESC.Value & "|NTime: " & Date.Now & vbNewLine

        Print &= ESC.Value & "|fP"

        Return Print
    End Function
    ''' <summary>
    ''' Starts like CreateSlip, then adds open-order sales, unbatched approved credit tips and their
    ''' ratio. It then lists each in/out pair since clockStamp with hours worked, followed by a
    ''' signature line.
    ''' </summary>
    Private Function CreateSlipOut(ByVal name As String, ByVal status As String, ByVal jobID As Integer, ByVal employeeID As Integer)

        Dim ESC As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        ESC.Value = Chr(27)
        Dim query As New MELRATRA.Query(myConnString)

        Dim print As String = ESC.Value & "|cA" & ESC.Value & "|bCTime Clock" & vbNewLine & vbNewLine


        Dim clockStamp As Integer

        Dim selectJob As String

        print &= ESC.Value & "|NName: " & name & vbNewLine
        print &= ESC.Value & "|NClocked: " & status & vbNewLine

        If query.GetSetting("schedule", "settings_pos", False, "") = "Y" Then
            'Print job instead of manager name
            selectJob = "SELECT job_title FROM employees_jobs WHERE job_id = '" & jobID & "'"

            print &= ESC.Value & "|NJob: " & query.SelectString(selectJob, 0) & vbNewLine
        End If

        print &= ESC.Value & "|NTime: " & Date.Now & vbNewLine & vbNewLine
        Dim sales, tips, tipPercent As Decimal
        ' Sums closed orders not yet ended of day (eod_status 'O') for this employee, leaving out
        ' method 'P'.
        Dim selectSales = "SELECT SUM(grand_total) FROM orders WHERE eod_status = 'O' AND status = 'C' AND method != 'P' AND employee_id = " & employeeID
        sales = query.SelectDecimal(selectSales, 0)

        selectSales = "SELECT SUM(tip) FROM orders_credit WHERE approved = 'A' AND user_id = " & employeeID & " AND batched = 'N'"

        tips = query.SelectDecimal(selectSales, 0)

        ' The zero check avoids dividing by no sales. For example, 200 in sales with 30 in tips
        ' gives 0.15, which P1 prints as 15.0%.
        If sales <> 0 Then
            tipPercent = tips / sales
        Else
            tipPercent = 0
        End If

        print &= MakePrintString(42, "Sales:", sales.ToString("c")) & vbNewLine
        print &= MakePrintString(42, "Credit Tips:", tips.ToString("c")) & vbNewLine
        print &= MakePrintString(42, "Tip Percentage:", tipPercent.ToString("P1")) & vbNewLine & vbNewLine

        ' The server echoes the current stamp back, and 604800 is subtracted to get the lower
        ' bound for the punches listed below.
        selectSales = "SELECT " & Time.returnTimeStamp(Now()) & ""
        clockStamp = query.SelectInteger(selectSales, 0) - 604800

        ' Lists in-punches after that bound, oldest first. Each one is paired with its out-punch
        ' inside the loop.
        selectSales = "SELECT timestamp FROM employees_clock WHERE type = 'I' AND timestamp > '" & clockStamp & "' AND employee_id = " & employeeID & " ORDER BY timestamp"

        Dim reader As SqlDataReader

        Dim command As SqlCommand

        Dim datetimeIn As Date
        Dim tmpHours As Integer
        Dim tmpMinutes As Integer
        Dim dstAdj As Integer

        Dim timeWorked As Double

        Dim dateTime1970 As Date
        Dim utcTime As Date

        Dim dstStart As Date

        Dim connection As SqlConnection

        Try
            connection = New SqlConnection(myConnString)
            connection.Open()
            command = New SqlCommand(selectSales, connection)
            reader = command.ExecuteReader()
            While reader.Read()
                dateTime1970 = New Date(1970, 1, 1, 0, 0, 0)
                ' Converts the epoch to local time and then adds the stored seconds, which gives
                ' the punch as a local time.
                utcTime = dateTime1970.ToLocalTime()
                datetimeIn = utcTime.AddSeconds(reader.GetValue(0))
                tmpHours = TimeZone.CurrentTimeZone.GetUtcOffset(Now()).Hours
                dstAdj = 0
                If tmpHours = -6 Then
                    dstAdj = -3600
                End If

                ' The matching out-punch is the first "O" after this in-punch. It runs on a second
                ' connection through query while the reader is still open.
                selectSales = "SELECT TOP 1 timestamp FROM employees_clock WHERE timestamp > " & reader.GetValue(0) & " AND type = 'O' AND employee_id = " & employeeID & " ORDER BY timestamp"
                dstStart = utcTime.AddSeconds(query.SelectInteger(selectSales, 0))

                ' Both times move one hour when daylight saving is in effect now, judged by the
                ' current moment and not by the punch date.
                If TimeZoneInfo.Local.IsDaylightSavingTime(Now()) Then
                    dstStart = dstStart.AddHours(1)
                    datetimeIn = datetimeIn.AddHours(1)
                End If

                ' Only the Hours and Minutes parts of the TimeSpan are used, so whole days drop
                ' out. For example, 8h45m gives 8 + 45/60 = 8.75.
                tmpHours = dstStart.Subtract(datetimeIn).Hours
                tmpMinutes = dstStart.Subtract(datetimeIn).Minutes

                timeWorked = tmpHours + (tmpMinutes / 60)
                ' Each row shows the weekday and the in and out times on the left and the hours on
                ' the right. Formatting the hours as currency and parsing them back rounds them to
                ' two decimals.
                print &= MakePrintString(42, datetimeIn.DayOfWeek.ToString() & "  " & Format(datetimeIn, "HH:mm") & "-" & Format(dstStart, "HH:mm"), CDec(Format(timeWorked, "c"))) & vbNewLine
            End While

            reader.Close()
            command.Dispose()
            connection.Close()
            connection.Dispose()
        Catch ex As Exception
            ' After a failure, the rows gathered so far stay in the slip, and the signature line
            ' is still appended.
            AppEventLog(ex, selectSales)
            connection.Dispose()
        End Try

        print &= "Signature: _____________________________" & ESC.Value & "|fP"
        Return print
    End Function

    ''' <summary>
    ''' Pads between the label and the value up to the receipt_chars setting. For example, with 42,
    ''' "Sales:" (6) and "$120.00" (7) get 29 spaces between them. When the two together are longer
    ''' than the width, they are joined with no space.
    ''' </summary>
    Public Function MakePrintString(ByRef lRecLineChars As Integer, ByRef sBuf As String, ByRef sPrice As String)
        If Query.GetSettingNum("receipt_chars", "settings_pos") < Len(sBuf) + Len(sPrice) Then
            Return sBuf & sPrice
        Else
            Return sBuf & Space(Query.GetSettingNum("receipt_chars", "settings_pos") - (Len(sBuf) + Len(sPrice))) & sPrice
        End If
    End Function


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If txtInput.Focused = False Then
            txtInput.Focus()
        End If


    End Sub

    Private Sub tmrCard_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If txtPassword.Focused = False Then
            txtPassword.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Appends whatever text the clicked button shows.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text &= CType(sender, Button).Text
    End Sub

    Private Sub Button10_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text = ""
    End Sub

    ''' <summary>
    ''' Cancels: hands fingerprint events back to formLogin and closes.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        formLogin.Capturer.EventHandler = formLogin
        Me.Close()
    End Sub

    ''' <summary>
    ''' Wired to bntSubmit, not Button15. It runs the same password flow as btnSubmit_Click but
    ''' reads txtPassword.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntSubmit.Click
        Dim Query As New MELRATRA.Query(myConnString)
        Dim employeeID As Integer
        If txtPassword.Text = "" Then
            Dim msg As New frmDialog("You must enter a password!")
            msg.Show()
            Return
        End If


        employeeID = SelectEmployeeByPassword(txtPassword.Text)


        If employeeID = 0 Then
            Dim msg As New frmDialog("You have entered an invalid password.  Please try again.")
            msg.Show()
            Return
        End If

        If Query.GetSetting("clock_card_override", "settings_pos", False, "") = "Y" Then
            Dim mgrPassword As New frmPassword("Clock In/Out without Finger Print?", 0, "Clock", "clock", True, "")
            mgrPassword.formLogin = formLogin
            mgrPassword.formClock = Me
            Try
                If mgrPassword.ShowDialog() <> Windows.Forms.DialogResult.OK Then

                    Exit Sub
                End If
            Finally
                mgrPassword.Dispose()
            End Try


        End If

        RunClockUser(employeeID)
    End Sub

    ''' <summary>
    ''' Carries the sample from OnComplete to ProcessFinger, which runs as a parameterless thread
    ''' start.
    ''' </summary>
    Private fingerSample As DPFP.Sample

    ''' <summary>
    ''' Matching runs on a new STA thread instead of inside the capture callback. ProcessFinger
    ''' returns to the UI thread only for the punch itself.
    ''' </summary>
    Public Sub OnComplete(ByVal Capture As Object, ByVal ReaderSerialNumber As String, ByVal Sample As DPFP.Sample) Implements DPFP.Capture.EventHandler.OnComplete
        fingerSample = Sample
        Dim thread As New Threading.Thread(AddressOf ProcessFinger)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()

    End Sub

    ''' <summary>
    ''' The remaining capture events are required by the interface and do nothing here.
    ''' </summary>
    Public Sub OnFingerGone(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnFingerGone

    End Sub

    Public Sub OnFingerTouch(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnFingerTouch


    End Sub

    Public Sub OnReaderConnect(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnReaderConnect

    End Sub

    Public Sub OnReaderDisconnect(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnReaderDisconnect

    End Sub

    Public Sub OnSampleQuality(ByVal Capture As Object, ByVal ReaderSerialNumber As String, ByVal CaptureFeedback As DPFP.Capture.CaptureFeedback) Implements DPFP.Capture.EventHandler.OnSampleQuality

    End Sub
    ''' <summary>
    ''' Extracts features for verification, and does nothing when sample quality is not Good. It
    ''' loads every active employee's template and checks each one with formLogin.Verificator. The
    ''' first match wins.
    ''' </summary>
    Protected Overridable Sub ProcessFinger()
        Dim connection As SqlConnection
        Dim command As SqlCommand
        Dim reader As SqlDataReader
        Dim binary As Byte()
        Dim sampleTemplate As DPFP.Template

        Dim features As DPFP.FeatureSet = ExtractFeatures(fingerSample, DPFP.Processing.DataPurpose.Verification)
        If Not features Is Nothing Then
            SQL = "SELECT template, employee_id FROM employees_finger WHERE employee_id IN (SELECT employee_id FROM employees WHERE active = 'Y')"
            Try
                connection = New SqlConnection(myConnString)
                connection.Open()
                command = New SqlCommand(SQL, connection)
                reader = command.ExecuteReader()
                While reader.Read()
                    binary = reader.GetValue(0)
                    sampleTemplate = New DPFP.Template
                    sampleTemplate.DeSerialize(binary)
                    Dim result As New DPFP.Verification.Verification.Result()
                    formLogin.Verificator.Verify(features, sampleTemplate, result)
                    If result.Verified Then
                        ' Invoke blocks this worker until RunClockUser finishes on the UI thread.
                        ' Exit Sub still runs Finally, which disposes the connection.
                        Me.Invoke(New Action(Of Integer)(AddressOf RunClockUser), CInt(reader.GetValue(1)))
                        Exit Sub
                    End If
                End While
                reader.Close()
                command.Dispose()
                connection.Close()


            Catch ex As Exception
                AppEventLog(ex, SQL)

            Finally
                connection.Dispose()
            End Try
        End If


    End Sub
    ''' <summary>
    ''' Returns the feature set only when extraction reports Good feedback. Otherwise it returns
    ''' Nothing, which ProcessFinger treats as no attempt.
    ''' </summary>
    Protected Function ExtractFeatures(ByVal Sample As DPFP.Sample, ByVal Purpose As DPFP.Processing.DataPurpose) As DPFP.FeatureSet
        Dim Extractor As DPFP.Processing.FeatureExtraction = New DPFP.Processing.FeatureExtraction()
        Dim feedback As DPFP.Capture.CaptureFeedback = DPFP.Capture.CaptureFeedback.None
        Dim features As DPFP.FeatureSet = New DPFP.FeatureSet()
        Extractor.CreateFeatureSet(Sample, Purpose, feedback, features)
        If feedback = DPFP.Capture.CaptureFeedback.Good Then
            Return features
        Else
            Return Nothing
        End If
    End Function

    Private Sub frmClock_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Covers closes that don't pass through an explicit handoff, such as closing the window
        ' directly.
        formLogin.Capturer.EventHandler = formLogin
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        formLogin.Capturer.EventHandler = formLogin
        Me.Close()
    End Sub

    ''' <summary>
    ''' Pulls focus back to txtInput whenever it is lost, so the number pad and keyboard input
    ''' always land there.
    ''' </summary>
    Private Sub tmrFocus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFocus.Tick
        If txtInput.Focused = False Then
            txtInput.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Handles the ten digit buttons. It appends the button text and refocuses txtInput.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click, Button22.Click, Button21.Click, Button20.Click, Button19.Click, Button18.Click, Button17.Click, Button16.Click, Button15.Click, Button24.Click
        txtInput.Text &= CType(sender, Button).Text
        txtInput.Focus()
    End Sub

    Private Sub btnNumPadClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNumPadClear.Click
        txtInput.Text = ""
    End Sub

    ''' <summary>
    ''' On empty text, Substring(0, -1) throws, and the empty Catch turns backspace into a no-op.
    ''' </summary>
    Private Sub btnBackspace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackspace.Click
        Try
            txtInput.Text = txtInput.Text.Substring(0, txtInput.TextLength - 1)

        Catch

        End Try
    End Sub

End Class
