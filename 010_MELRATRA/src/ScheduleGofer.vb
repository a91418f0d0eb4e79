Imports System.Web.Script.Serialization

Public Class ScheduleGofer
    ''' <summary>
    ''' Builds and sends the schedulegofer.php requests. A result of "ERROR" marks a failed call,
    ''' and any other text is handed to ParseResult.
    ''' </summary>
    Dim uAPI As uAPI
    Dim qry As Query
    ''' <summary>
    ''' Shared by every method. ErrorLog receives whatever statement was last assigned here, so the
    ''' logged text can belong to an earlier step.
    ''' </summary>
    Dim sql As String
    ''' <summary>
    ''' Kept for the methods that open their own SqlConnection, which they need for parameters and
    ''' transactions that qry does not expose here.
    ''' </summary>
    Dim mConnStr As String
    Sub New(ByVal connStr As String, ByVal terminal As String)
        uAPI = New uAPI(connStr, terminal)
        qry = New Query(connStr)
        mConnStr = connStr
    End Sub
    ''' <summary>
    ''' Pulls every approved schedule from the remote API. For each one whose local copy is missing
    ''' or has a different approval stamp, it replaces the local rows in one transaction and then
    ''' imports that schedule's shifts.
    ''' </summary>
    Sub SyncSchedule()
        Dim result As String

        result = uAPI.SendRequest("schedulegofer.php", "schedule", "approved", Nothing, "Grabbing all approved schedules", "POST", False)

        ' On "ERROR" the method returns quietly. Only a reply with success false raises an
        ' exception.
        If result <> "ERROR" Then
            Dim json As Object = uAPI.ParseResult(result)

            If json("success") Then
                For Each schedule As Object In json("data")
                    ' Dashes are removed, so a "YYYY-MM-DD" value becomes "YYYYMMDD", the form
                    ' used in the [start_date] lookups below.
                    Dim startDate As String = schedule("start_date").ToString().Replace("-", "")
                    ' Dashes, colons and spaces are removed, so "YYYY-MM-DD hh:mm:ss" becomes
                    ' "YYYYMMDDhhmmss". It is then compared as text with the stored
                    ' [date_approved].
                    Dim dateApproved As String = schedule("date_approved").ToString().Replace("-", "").Replace(":", "").Replace(" ", "")
                    Dim dateCreated As String = schedule("date_created")
                    Dim managerApproved As Integer = schedule("manager_approved")
                    Dim status As String = schedule("status")
                    Dim sgScheduleId As Integer = schedule("schedID")
                    Dim ocScheduleId As Integer

                    Dim update As Boolean = False

                    sql = "SELECT [date_approved] FROM [employees_schedules] WHERE [start_date] = '" & startDate.Replace("'", "''") & "'"

                    ' Or does not short-circuit, so SelectString runs even when NumRows is 0. An
                    ' update happens when no local row exists or when its approval stamp differs.
                    If qry.NumRows(sql) = 0 Or qry.SelectString(sql, 0) <> dateApproved Then
                        update = True
                    End If
                    If update Then
                        ' Shift rows go first, then the schedule rows, and both are selected by
                        ' start date, so every local schedule with that start date is replaced.
                        Dim deleteSql As String = "DELETE FROM [employees_schedules_data] WHERE [schedule_id] IN (SELECT [schedule_id] FROM [employees_schedules] WHERE [start_date] = @start_date); DELETE FROM [employees_schedules] WHERE [start_date] = @start_date"

                        ' SCOPE_IDENTITY returns the identity just inserted on this connection,
                        ' which becomes the local schedule id used for the shifts.
                        sql = "INSERT INTO [employees_schedules] ([start_date], [status], [manager_approved], [date_approved], [manager_created], [date_created]) VALUES (@start_date, @status, @manager_approved, @date_approved, @manager_created, @date_created); SELECT CAST(SCOPE_IDENTITY() AS int)"
                        Dim conn As New SqlClient.SqlConnection(mConnStr)
                        Dim imported As Boolean = False
                        Try
                            conn.Open()
                            Dim tran As SqlClient.SqlTransaction = conn.BeginTransaction()
                            ' One command carries all the parameters and is reused for both
                            ' statements, so the delete and the insert share the same @start_date
                            ' value.
                            Dim cmd As New SqlClient.SqlCommand(sql, conn, tran)

                            cmd.Parameters.AddWithValue("@start_date", startDate)
                            cmd.Parameters.AddWithValue("@status", status)
                            cmd.Parameters.AddWithValue("@manager_approved", managerApproved)
                            cmd.Parameters.AddWithValue("@date_approved", dateApproved)
                            cmd.Parameters.AddWithValue("@manager_created", managerApproved)
                            cmd.Parameters.AddWithValue("@date_created", dateCreated)
                            ' The delete runs before the insert inside the same transaction. If
                            ' either statement throws, Commit is skipped and imported stays False,
                            ' so no shifts are imported for that schedule.
                            cmd.CommandText = deleteSql
                            cmd.ExecuteNonQuery()

                            cmd.CommandText = sql
                            ocScheduleId = cmd.ExecuteScalar()
                            tran.Commit()
                            imported = True

                            cmd.Dispose()
                            conn.Close()

                        Catch ex As Exception
                            ' The failure is logged rather than rethrown, and the loop goes on to
                            ' the next schedule.
                            ErrorLog.AppEventLog(ex, sql)
                        Finally
                            conn.Dispose()
                        End Try

                        If imported Then
                            ' This runs after the transaction has committed and the connection is
                            ' disposed. ImportShifts opens its own connections.
                            ImportShifts(ocScheduleId, sgScheduleId)
                        End If
                    End If


                Next
            Else
                ' A reply with success false throws, so no further schedules in this run are
                ' processed.
                Throw New Exception(json("error")("name") & " - " & json("error")("desc"))
            End If
        End If

    End Sub

    'This sub imports all the shifts for a particular schedule ID
    Sub ImportShifts(ByVal ocSchedID As Integer, ByVal sgSchedID As Integer)
        ' Fetches the shifts for the remote schedule id and rewrites the local shift rows under
        ' the local id. Each shift is inserted on its own connection, with no transaction.
        Dim params As New Dictionary(Of String, String)

        params.Add("schedID", sgSchedID)

        Dim result As String = uAPI.SendRequest("schedulegofer.php", "schedule", "shifts", params, "Grabbing shift data for shift ID: " & sgSchedID, "POST", False)

        If result <> "ERROR" Then
            Dim json As Object = uAPI.ParseResult(result)

            If json("success") Then
                'clear out all shifts for this schedule
                sql = "DELETE FROM [employees_schedules_data] WHERE [schedule_id] = " & ocSchedID
                ' Clearing by id first means importing the same schedule again replaces its shifts
                ' rather than duplicating them. This happens only after a successful reply.
                qry.NonQuery(sql)

                ' A failed insert is logged and skipped, so a schedule can end up with only some
                ' of its shifts.
                For Each shift As Object In json("data")
                    Dim dayOfWeek As String = shift("day_of_week")
                    Dim empID As Integer = shift("empID")
                    Dim jobID As Integer = shift("jobID")
                    Dim startHr As String = shift("start_hour")
                    Dim startMin As String = shift("start_min")
                    Dim endHr As String = shift("end_hour")
                    Dim endMin As String = shift("end_min")
                    Dim status As String = shift("status")
                    Dim workDate As String = shift("work_date")


                    sql = "INSERT INTO [employees_schedules_data] ([schedule_id], [day_of_week], [job_id], [employee_id], [start_hour], [start_min], [end_hour], [end_min], [status], [work_date]) VALUES (@schedule_id, @day_of_week, @job_id, @employee_id, @start_hour, @start_min, @end_hour, @end_min, @status, @work_date)"
                    Dim conn As New SqlClient.SqlConnection(mConnStr)
                    Try
                        conn.Open()
                        Dim cmd As New SqlClient.SqlCommand(sql, conn)

                        cmd.Parameters.AddWithValue("@schedule_id", ocSchedID)
                        cmd.Parameters.AddWithValue("@day_of_week", dayOfWeek)
                        cmd.Parameters.AddWithValue("@job_id", jobID)
                        cmd.Parameters.AddWithValue("@employee_id", empID)
                        cmd.Parameters.AddWithValue("@start_hour", startHr)
                        cmd.Parameters.AddWithValue("@start_min", startMin)
                        cmd.Parameters.AddWithValue("@end_hour", endHr)
                        cmd.Parameters.AddWithValue("@end_min", endMin)
                        cmd.Parameters.AddWithValue("@status", status)
                        cmd.Parameters.AddWithValue("@work_date", workDate)
                        cmd.ExecuteNonQuery()

                        cmd.Dispose()
                        conn.Close()

                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, sql)
                    Finally
                        conn.Dispose()
                    End Try
                Next
            Else
                Throw New Exception(json("error")("name") & " - " & json("error")("desc"))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads one punch from [employees_clock], posts it to the API, and records the outcome in
    ''' [sg_sync]: 'C' on success and 'P' on any failure.
    ''' </summary>
    Sub SendPunch(ByVal clock_id As Integer)
        Dim empID As Integer
        Dim type As String
        Dim jobID As Integer
        Dim punchDate As Date
        Dim found As Boolean = False

        sql = "SELECT [employee_id], [type], [job], [datetime_punch] FROM [employees_clock] WHERE [clock_id] = @clockID"
        Dim conn As New SqlClient.SqlConnection(mConnStr)
        Try
            conn.Open()
            Dim cmd As New SqlClient.SqlCommand(sql, conn)
            cmd.Parameters.AddWithValue("@clockID", clock_id)
            Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader()
            ' If the query returns more than one row, the last one read wins.
            While reader.Read()
                empID = reader.GetValue(0)
                type = reader.GetString(1)
                jobID = reader.GetValue(2)
                punchDate = reader.GetDateTime(3)
                found = True
            End While

            reader.Close()
            cmd.Dispose()
            conn.Close()
        Catch ex As Exception
            ' A read error is logged. found stays False, so the method exits without sending
            ' anything.
            ErrorLog.AppEventLog(ex, sql)
        Finally
            conn.Dispose()
        End Try

        If Not found Then
            Exit Sub
        End If

        Dim params As New Dictionary(Of String, String)

        params.Add("empID", empID)
        params.Add("jobID", jobID)
        params.Add("type", type)
        ' The timestamp is sent in 24-hour "yyyy-MM-dd HH:mm:ss" form, so a 3 pm punch carries
        ' hour 15.
        params.Add("datetime_punch", punchDate.ToString("yyyy-MM-dd HH:mm:ss"))

        Dim result As String = uAPI.SendRequest("schedulegofer.php", "clock", "create", params, "Creating punch for Clock ID: " & clock_id, "POST", False)

        If result <> "ERROR" Then
            Dim json As Object = uAPI.ParseResult(result)
            If json("success") Then
                sql = "UPDATE [employees_clock] SET [sg_sync] = 'C' WHERE [clock_id] = " & clock_id
                qry.NonQuery(sql)
            Else
                ' The row is marked 'P' before the throw, so the flag is saved even though the
                ' exception propagates.
                sql = "UPDATE [employees_clock] SET [sg_sync] = 'P' WHERE [clock_id] = " & clock_id
                qry.NonQuery(sql)
                Throw New Exception(json("error")("name") & " - " & json("error")("desc"))
            End If
        Else
            ' A transport failure also marks 'P', but it does not throw.
            sql = "UPDATE [employees_clock] SET [sg_sync] = 'P' WHERE [clock_id] = " & clock_id
            qry.NonQuery(sql)
        End If

    End Sub

    ''' <summary>
    ''' Asks the API to run its sync. The body of a successful reply is not read, and a reply with
    ''' success false throws.
    ''' </summary>
    Sub BGSync()
        Dim result As String = uAPI.SendRequest("schedulegofer.php", "location", "bgSync", Nothing, "Performing a BG Sync", "POST", False)

        If result <> "ERROR" Then
            Dim json As Object = uAPI.ParseResult(result)
            If json("success") Then

            Else
                Throw New Exception(json("error")("name") & " - " & json("error")("desc"))
            End If
        End If
    End Sub
End Class
