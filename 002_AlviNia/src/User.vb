' Answers three employee questions against the MySQL employee tables through a shared Query
' helper: whether a privilege is granted, whether clocking in now is allowed, and whether the
' latest punch before a time is an in-punch for a given job. Each method builds its SQL into the
' mSQL field and hands it to mQuery. mQuery's SelectString and SelectInteger calls take a column
' index, so a query runs again for each column read. CanClockIn also writes tardy rows and
' notifications before it returns.
Option Explicit On
Imports MySql.Data
Imports MySql.Data.MySqlClient

Public Class User

    ''' <summary>
    ''' Created once in the constructor from the connection string and reused by every method.
    ''' </summary>
    Private mQuery As Query
    ''' <summary>
    ''' Holds the statement most recently built; methods overwrite it step by step, so a later read
    ''' of mSQL sees whichever query was assigned last.
    ''' </summary>
    Private mSQL As String
    Private mConnString As String

    Public Sub New(ByVal myConnString As String)
        mConnString = myConnString
        mQuery = New Query(mConnString)
    End Sub

#Region "Privaledges"
    ''' <summary>
    ''' The privilege column on the employee row decides the result: Y grants, J defers to the job
    ''' the employee is working, and anything else denies. An employee whose active value is N is
    ''' denied before either lookup.
    ''' </summary>
    Public Function HasPrivaledge(ByVal privaledge As String, ByVal userID As Integer) As Boolean
        '-- Check that the employee is ACTIVE
        mSQL = "SELECT active FROM employees WHERE employee_id = '" & userID & "'"
        If mQuery.SelectString(mSQL, 0) = "N" Then
            Return False
        End If
        ' Doubling backticks keeps the privilege name inside the quoted column identifier used by
        ' both privilege queries.
        Dim safePrivaledge As String = Replace(privaledge, "`", "``")
        '-- First see if this employee is a super-user
        mSQL = "SELECT `" & safePrivaledge & "` FROM employees_privaledges WHERE employee_id = '" & userID & "'"
        If mQuery.SelectString(mSQL, 0) = "Y" Then
            Return True
        ElseIf mQuery.SelectString(mSQL, 0) = "J" Then
            '-- Check to see if they are clocked in
            mSQL = "SELECT job FROM employees_clock WHERE employee_id = '" & userID & "' AND type = 'I' ORDER BY timestamp DESC LIMIT 1"
            ' Only the newest in-punch row counts; a result of 0 triggers the fallback to the
            ' default job.
            Dim jobID As Integer = mQuery.SelectInteger(mSQL, 0)
            If jobID = 0 Then
                '-- Not clocked in, grab their default job
                mSQL = "SELECT job_id FROM employees_employee2job WHERE employee_id = '" & userID & "' AND `default` = 'Y'"
                jobID = mQuery.SelectInteger(mSQL, 0)
            End If
            '-- Finally check to see if their ACTIVE JOB has privaledges
            mSQL = "SELECT `" & safePrivaledge & "` FROM employees_jobs_privaledges WHERE job_id = '" & jobID & "'"
            If mQuery.SelectString(mSQL, 0) = "Y" Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
#End Region

#Region "Schedules"
    ''' <summary>
    ''' Returns an empty string when clocking in is allowed, otherwise a message for the employee.
    ''' The checks run in order: active status, weekly schedule, today's shift, early limit, then
    ''' tardiness handling.
    ''' </summary>
    Public Function CanClockIn(ByVal userID As Integer) As String
        '-- Check that the employee is ACTIVE
        mSQL = "SELECT active FROM employees WHERE employee_id = '" & userID & "'"
        If mQuery.SelectString(mSQL, 0) = "N" Then
            Return "Not an active employee."
        End If

        ' Maps Monday to 1 through Sunday to 7, matching the day_of_week values in the schedule
        ' data.
        Dim dayInt As Integer
        Select Case Date.Now.DayOfWeek
            Case DayOfWeek.Monday
                dayInt = 1
            Case DayOfWeek.Tuesday
                dayInt = 2
            Case DayOfWeek.Wednesday
                dayInt = 3
            Case DayOfWeek.Thursday
                dayInt = 4
            Case DayOfWeek.Friday
                dayInt = 5
            Case DayOfWeek.Saturday
                dayInt = 6
            Case DayOfWeek.Sunday
                dayInt = 7
        End Select

        '-- Check that a schedule exists
        Dim scheduleDate As String = Format(Date.Now.AddDays(-(dayInt - 1)), "yyyyMMdd")
        ' Schedules are keyed by the Monday of their week. On a Wednesday dayInt is 3, so
        ' AddDays(-2) lands on Monday's date.
        mSQL = "SELECT schedule_id FROM employees_schedules WHERE start_date = '" & scheduleDate & "' AND status = 'A'"
        If mQuery.SelectInteger(mSQL, 0) = 0 Then
            Return "No schedule was found."
        End If

        '-- Check that this employee is on the schedule for today
        mSQL = "SELECT job_id, lpad(start_hour,2,0), lpad(start_min,2,0) FROM employees_schedules_data WHERE employee_id = '" & userID & "' AND schedule_id = '" & mQuery.SelectInteger(mSQL, 0) & "' AND day_of_week = '" & dayInt & "' ORDER BY start_hour, start_min LIMIT 1"
        ' The schedule_id in this statement came from re-running the schedule query that mSQL
        ' still held before the assignment replaced it. A job_id of 0 means there is no shift row
        ' today; the ORDER BY picks the earliest shift.
        If mQuery.SelectInteger(mSQL, 0) = 0 Then
            Return "You are not on the schedule today."
        End If

        '-- Grab the information about the schedule
        Dim shiftHrStr As String = mQuery.SelectString(mSQL, 1)
        Dim shiftMinStr As String = mQuery.SelectString(mSQL, 2)
        Dim currentHrStr As String = Format(Now, "HHmm")

        '-- Calculate mins
        Dim minsLate As Integer = (CInt(shiftHrStr) * 60 + CInt(shiftMinStr)) - (CInt(Left(currentHrStr, 2)) * 60 + CInt(Right(currentHrStr, 2)))
        ' Both times are converted to minutes since midnight before subtracting. For example, 1030
        ' - 0815 gives 135. Positive means early and negative means late.

        '-- Too Early
        mSQL = "SELECT early_limit FROM employees_schedule_settings"
        Dim tooEarlyLimit As Integer = mQuery.SelectInteger(mSQL, 0)
        ' With an early_limit of 30, a shift starting 45 minutes from now gives minsLate 45 and is
        ' refused; 30 or fewer passes.
        If minsLate > tooEarlyLimit Then
            Return "Too Early."
        End If

        Dim txt As String
        Dim timestamp As String
        mSQL = "SELECT tardy_limit, tardy_notify FROM employees_schedule_settings"
        '-- Too Tardy
        If mQuery.SelectString(mSQL, 1) = "Y" Then
            ' Lateness counts when minsLate is below the negated tardy_limit: with a limit of 10,
            ' arriving 15 minutes late gives -15 < -10. This recording branch runs only when
            ' tardy_notify is Y.
            If minsLate < (-mQuery.SelectInteger(mSQL, 0)) Then
                '-- Save tardy to table
                timestamp = Format(Now, "yyyyMMddHHmmss")
                ' tardy_mins is stored as a positive count by negating minsLate.
                mSQL = "INSERT INTO employees_tardy (employee_id, date, tardy_mins) VALUES ('" & userID & "','" & timestamp & "','" & (-minsLate) & "')"
                mQuery.NonQuery(mSQL)
                '-- Write to notifications table as well
                mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'),' ',AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM employees WHERE employee_id = '" & userID & "'"
                ' The name is built by decrypting the first and last name columns with the
                ' configured AES key.
                txt = mQuery.SelectString(mSQL, 0) & " clocked in " & (-minsLate) & " minutes late."
                mSQL = "INSERT INTO notifications (description, type, date, text) VALUES ('Employee Tardy','N','" & timestamp & "','" & MySqlHelper.EscapeString(txt) & "')"
                mQuery.NonQuery(mSQL)
            End If
        End If

        '-- Too Tardy to Clock In
        mSQL = "SELECT tardy_limit FROM employees_schedule_settings"
        ' This repeats the lateness test without the tardy_notify flag. Notifications is called
        ' for any clock-in past the limit, whether or not the rows above were written.
        If minsLate < (-mQuery.SelectInteger(mSQL, 0)) Then
            Dim notifications As New Notifications(mConnString)
            notifications.SendNotification("clockin_tardy", 0D, userID, (-minsLate))
        End If

        Return ""
    End Function
#End Region

#Region "Clocking"
    ''' <summary>
    ''' Looks only at the employee's latest punch strictly before timestamp. The result is True only
    ''' when that punch is an in-punch for job_id. No earlier punch, an out-punch or a different job
    ''' gives False.
    ''' </summary>
    Public Function ClockInAsJob(ByVal employee_id As Integer, ByVal timestamp As Integer, ByVal job_id As Integer) As Boolean
        mSQL = "SELECT type, job FROM employees_clock WHERE employee_id = " & employee_id & " AND timestamp < " & timestamp & " ORDER BY timestamp DESC LIMIT 1"
        If mQuery.SelectString(mSQL, 0) <> "I" Then Return False
        If mQuery.SelectInteger(mSQL, 1) = job_id Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region

End Class
