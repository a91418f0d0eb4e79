''' <summary>
''' Answers questions about employees against a database through one Query object built from the
''' connection string: privilege checks, whether a clock-in is allowed, and which job someone is
''' clocked in as. Each method writes a SQL statement into the shared mSQL field and reads columns
''' by index with SelectString or SelectInteger, often running the same statement again for each
''' column it reads. CanClockIn may also insert a tardy row and send a notification through a
''' Notifications object. ClockedInAs gets the current timestamp from Time.
''' </summary>
Public Class User
    Private mQuery As Query
    Private mSQL As String
    Private mConnString As String

    Public Sub New(myConnString As String)
        mConnString = myConnString
        mQuery = New Query(mConnString)
    End Sub
    ''' <summary>
    ''' Brackets the name and doubles any closing bracket, so "a]b" becomes "[a]]b]" and Nothing
    ''' becomes "[]".
    ''' </summary>
    Private Shared Function QuoteColumnName(ByVal name As String) As String
        If name Is Nothing Then name = ""
        Return "[" & name.Replace("]", "]]") & "]"
    End Function
    ''' <summary>
    ''' The privilege value "Y" grants directly, and "J" defers to the job table for the employee's
    ''' current or default job.
    ''' </summary>
    Public Function HasPrivaledge(ByVal privaledge As String, ByVal userID As Integer) As Boolean
        ' Check to see if employee is active, if not return false
        mSQL = "SELECT active FROM employees WHERE employee_id = '" & userID & "'"
        ' Only an exact "N" blocks here; any other result continues to the privilege check.
        If mQuery.SelectString(mSQL, 0) = "N" Then
            Return False
        End If

        ' Check to see if employee has the privaledge
        mSQL = "SELECT " & QuoteColumnName(privaledge) & " FROM employees_privaledges WHERE employee_id = '" & userID & "'"

        ' The same statement is run again when its result is compared with "J".
        If mQuery.SelectString(mSQL, 0) = "Y" Then
            Return True
        ElseIf mQuery.SelectString(mSQL, 0) = "J" Then
            Dim jobid As Integer
            ' The job comes from the newest clock-in row ("I") for the employee.
            mSQL = "SELECT TOP 1 job FROM employees_clock WHERE employee_id = '" & userID & "' AND type = 'I' ORDER BY timestamp DESC"
            jobid = mQuery.SelectInteger(mSQL, 0)
            ' A job of 0 falls back to the employee's default job assignment.
            If jobid = 0 Then
                mSQL = "SELECT job_id FROM employees_employee2job WHERE employee_id = '" & userID & "' AND ""default"" = 'Y'"
                jobid = mQuery.SelectInteger(mSQL, 0)
            End If

            mSQL = "SELECT " & QuoteColumnName(privaledge) & " FROM employees_jobs_privaledges WHERE job_id = '" & jobid & "'"
            If mQuery.SelectString(mSQL, 0) = "Y" Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns an empty string when clock-in is allowed, otherwise a message giving the reason.
    ''' </summary>
    Public Function CanClockIn(ByVal userID As Integer) As String
        ' Check to see if employee is active, if not return false
        mSQL = "SELECT active FROM employees WHERE employee_id = '" & userID & "'"
        If mQuery.SelectString(mSQL, 0) = "N" Then
            Return "Not an active employee."
        End If

        Dim intDayOfWeek As Integer
        Dim strScheduleStartHour As String
        Dim strScheduleStartMin As String
        Dim strClockinTime As String
        Dim lngTimeDiff As Integer

        ' Get the current day of the week
        Select Case Now.DayOfWeek
            ' Monday is 1 and Sunday is 7, matching day_of_week in the schedule data.
            Case DayOfWeek.Monday
                intDayOfWeek = 1
            Case DayOfWeek.Tuesday
                intDayOfWeek = 2
            Case DayOfWeek.Wednesday
                intDayOfWeek = 3
            Case DayOfWeek.Thursday
                intDayOfWeek = 4
            Case DayOfWeek.Friday
                intDayOfWeek = 5
            Case DayOfWeek.Saturday
                intDayOfWeek = 6
            Case DayOfWeek.Sunday
                intDayOfWeek = 7
        End Select

        ' Get current schedule id from start_date with current week
        Dim strCurDate As String = Format(Now.AddDays(0 - (intDayOfWeek - 1)), "yyyyMMdd")
        ' strCurDate is the Monday of the current week; on a Wednesday intDayOfWeek is 3, so two
        ' days are subtracted.
        mSQL = "SELECT schedule_id FROM employees_schedules WHERE start_date = '" & strCurDate & "' AND status = 'A'"
        If mQuery.SelectInteger(mSQL, 0) = 0 Then
            Return "No schedule was found."
        End If

        ' Get todays schedule start hour and minute
        ' First in todays schedule
        mSQL = "SELECT TOP 1 job_id, REPLICATE('0', 2 - DATALENGTH(start_hour)) + start_hour, REPLICATE('0', 2 - DATALENGTH(start_min)) + start_min FROM employees_schedules_data WHERE employee_id = '" & userID & "' AND schedule_id = '" & mQuery.SelectInteger(mSQL, 0) & "' AND day_of_week = '" & intDayOfWeek & "' ORDER BY start_hour, start_min"
        ' The statement above took its schedule_id by re-running the schedule lookup while mSQL
        ' still held it, and pads hour and minute to two digits, so "5" becomes "05"; a job_id of
        ' 0 means no shift today.
        If mQuery.SelectInteger(mSQL, 0) = 0 Then
            Return "You are not on the schedule today."
        End If
        strScheduleStartHour = mQuery.SelectString(mSQL, 1)
        strScheduleStartMin = mQuery.SelectString(mSQL, 2)


        ' find out if they are tardy
        strClockinTime = Format(Now, "HHmm")
        ' Minutes before the scheduled start: a 09:00 start with an 08:45 clock-in gives 540 - 525
        ' = 15, while 09:10 gives -10, meaning late.
        lngTimeDiff = (CInt(strScheduleStartHour) * 60 + CInt(strScheduleStartMin)) - (CInt(Left(strClockinTime, 2)) * 60 + CInt(Right(strClockinTime, 2)))

        ' Find out if they are just too early
        mSQL = "SELECT early_limit FROM employees_schedule_settings"
        ' Being more minutes early than early_limit rejects the clock-in.
        If lngTimeDiff > mQuery.SelectInteger(mSQL, 0) Then
            Return "Too Early."
        End If

        ' If tardy
        mSQL = "SELECT tardy_limit, tardy_notify FROM employees_schedule_settings"
        ' A tardy row is written only when tardy_notify is "Y" and lateness exceeds tardy_limit;
        ' tardy_mins stores the lateness as a positive number.
        If mQuery.SelectString(mSQL, 1) = "Y" Then
            If lngTimeDiff < -mQuery.SelectInteger(mSQL, 0) Then
                Dim strDate As String
                strDate = Format(Now, "yyyyMMddHHmmss")
                mSQL = "INSERT INTO employees_tardy (employee_id, date, tardy_mins) VALUES ('" & userID & "','" & strDate & "','" & -lngTimeDiff & "')"
                mQuery.NonQuery(mSQL)
            End If
        End If

        ' Check to see if we need to notify admin/managers
        mSQL = "SELECT tardy_limit FROM employees_schedule_settings"
        Dim mNotification As Notifications
        ' The notification does not depend on tardy_notify: with a tardy_limit of 5, a difference
        ' of -10 passes -10 < -5 and sends 10 minutes.
        If lngTimeDiff < -mQuery.SelectInteger(mSQL, 0) Then
            mNotification = New Notifications(mConnString)
            mNotification.SendNotification("clockin_tardy", 0, userID, -lngTimeDiff, 0)
        End If

        ' An empty string signals that clock-in is allowed.
        Return ""
    End Function
    ''' <summary>
    ''' True only when the newest clock row strictly before timestamp is a clock-in for job_id.
    ''' </summary>
    Public Function ClockInAsJob(ByVal employee_id As Integer, ByVal timestamp As Integer, ByVal job_id As Integer) As Boolean
        mSQL = "SELECT TOP 1 type, job FROM employees_clock WHERE employee_id = " & employee_id & " AND timestamp < " & timestamp & " ORDER BY timestamp DESC"
        If mQuery.SelectString(mSQL, 0) = "I" Then
            If mQuery.SelectInteger(mSQL, 1) = job_id Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    Public Function ClockedInAs(ByVal employee_id As Integer) As Integer
        Dim mTimeStamp As New Time
        mSQL = "SELECT TOP 1 type, job FROM employees_clock WHERE employee_id = " & employee_id & " AND timestamp < " & mTimeStamp.returnTimeStamp(Now) & " ORDER BY timestamp DESC"
        If mQuery.SelectString(mSQL, 0) = "I" Then
            Return mQuery.SelectInteger(mSQL, 1)
        End If
        ' Nothing in an Integer function returns 0, so 0 means not clocked in.
        Return Nothing
    End Function
End Class
