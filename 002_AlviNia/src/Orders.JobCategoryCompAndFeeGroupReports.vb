' Builds four text reports for a receipt printer from the MySQL database: labor by job category,
' comps by manager, fee group totals and comps by employee. All four start a string with
' ESC-prefixed control sequences, a title and the current time, and add a training banner when the
' connection string names the training database. They then read rows through the shared mConn,
' mCommand and mReader fields, issue follow-up queries through mQuery, and pad lines to
' My.Settings.register_chars with MakePrintString. MySQL errors are logged through
' ErrorLog.AppEventLog, and the text built so far is still returned.
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class Orders

    ''' <summary>
    ''' Has no declared return type but returns the report String; it also writes one
    ''' end_of_day_labor row per category as a side effect.
    ''' </summary>
    Public Function CreateJobCategoryReport()
        ' esc holds the single escape character (Chr(27)) that prefixes every printer control
        ' sequence in these reports.
        Dim esc As New VB6.FixedLengthString(1)
        esc.Value = Chr(27)
        '// START PRINTER REPORT
        Dim str As String = esc.Value & "|cA" & esc.Value & "|3C" & "Job Category Labor Report" & vbCrLf & Format(Now, "g") & vbCrLf & vbCrLf

        ' A connection string containing "melratra_trainer" marks the training database, and a
        ' banner is added to the printout.
        If InStr(mConnString, "melratra_trainer") Then str &= vbCrLf & esc.Value & "|cA" & "*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N"

        ' The newest end_of_day id does two jobs: its gross sales are the base for the labor
        ' percentage, and it is the eod_id stamped on every saved labor row.
        mSQL = "SELECT MAX(id) FROM end_of_day"
        Dim last_eod As Integer = mQuery.SelectInteger(mSQL, 0)

        mSQL = "SELECT sales_gross FROM end_of_day WHERE id = '" & last_eod & "'"
        Dim gross As Decimal = mQuery.SelectDecimal(mSQL, 0)

        '// LOOP THROUGH EMPLOYEES JOBS CATEGORY
        mSQL = "SELECT cat_id, cat_name FROM employees_jobs_category"
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            While mReader.Read()
                Dim total_labor As Decimal = 0
                Dim percentage As Decimal = 0
                Dim total_hours As Decimal = 0
                Dim cat_name As String = mReader.GetString(1)
                ' Clock-ins are filtered by the category's job ids through a subquery, with the
                ' category passed as the @job_cat parameter.
                Dim clock_sql As String = "SELECT timestamp, employee_id, payrate FROM employees_clock WHERE eod_status = 'O' AND job IN (SELECT job_id FROM employees_jobs WHERE job_cat = @job_cat) AND type = 'I'"
                ' A second connection is needed because mReader is still open on mConn, and
                ' Connector/NET allows only one open reader per connection.
                Dim conn2 As New MySqlConnection(mConnString)
                Try
                    Dim reader2 As MySqlDataReader
                    Dim command2 As MySqlCommand
                    conn2.Open()
                    command2 = New MySqlCommand(clock_sql, conn2)
                    command2.Parameters.AddWithValue("@job_cat", mReader.GetValue(0))
                    reader2 = command2.ExecuteReader
                    While reader2.Read()
                        ' Timestamps are Unix seconds, which is why they can be compared with
                        ' UNIX_TIMESTAMP() below.
                        Dim clockin As Integer = reader2.GetValue(0)
                        Dim employee_payrate As Decimal = reader2.GetDecimal(2)
                        '// GET CLOCK OUT
                        mSQL = "SELECT timestamp FROM employees_clock WHERE employee_id = '" & reader2.GetValue(1) & "' AND timestamp > '" & clockin & "' AND type = 'O' ORDER BY timestamp ASC LIMIT 1"

                        ' The row count decides whether a later clock-out exists; the same mSQL is
                        ' then run again to read its timestamp.
                        Dim cnt As Decimal = mQuery.NumRows(mSQL)
                        Dim clockout As Integer
                        ' When an employee has not clocked out yet, the current server time is
                        ' used, so an open shift counts up to now.
                        If cnt = 0 Then
                            mSQL = "SELECT UNIX_TIMESTAMP()"
                            clockout = mQuery.SelectInteger(mSQL, 0)
                        Else
                            clockout = mQuery.SelectInteger(mSQL, 0)
                        End If

                        Dim elapsed_time As Integer = clockout - clockin

                        ' The division is floating-point, not integer. For example, 27000 seconds
                        ' / 60 / 60 = 7.5 hours, and at a payrate of 12 that adds 90 to
                        ' total_labor.
                        Dim hours As Decimal = elapsed_time / 60 / 60

                        total_hours += hours
                        total_labor += (hours * employee_payrate)
                    End While
                    reader2.Close()
                    command2.Dispose()
                    conn2.Close()
                    conn2.Dispose()
                Catch ex As Exception
                    '// LOG ERROR HERE
                    ErrorLog.AppEventLog(ex, clock_sql)

                    '// CLOSE CONNECTION
                    conn2.Dispose()
                    ' A failure for one category skips its printed lines and its end_of_day_labor
                    ' insert, and moves on to the next category.
                    Continue While
                End Try
                ' A zero gross would divide by zero, so it gives 0%. Otherwise, labor of 90
                ' against gross of 1500 prints 6.
                If gross > 0 Then
                    percentage = (total_labor / gross) * 100
                Else
                    percentage = 0
                End If
                '// PRINT LABOR LINE
                str &= esc.Value & "|N" & MakePrintString(My.Settings.register_chars, cat_name & " Hours:", CDec(Format(total_hours, "c"))) & vbCrLf & esc.Value & "|N" & MakePrintString(My.Settings.register_chars, cat_name & " Labor:", Format(total_labor, "c")) & vbCrLf & esc.Value & "|N" & MakePrintString(My.Settings.register_chars, cat_name & " Percentage:", CDec(Format(percentage, "c"))) & vbCrLf & vbCrLf

                '// SAVE LABOR RECORD
                mSQL = "INSERT INTO end_of_day_labor (eod_id, cat_id, labor, hours) VALUES ('" & last_eod & "','" & mReader.GetValue(0) & "','" & total_labor & "','" & total_hours & "')"
                ' The insert runs every time the report is created, so producing the report twice
                ' for the same end_of_day id writes the category rows twice.
                mQuery.NonQuery(mSQL)
            End While
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch myerror As MySqlException
            '// CLOSE CONNECTION
            mConn.Dispose()

            ' Only MySqlException is caught here; any other exception leaves the function without
            ' returning the report.
            ErrorLog.AppEventLog(myerror, "")
        End Try
        '// END PRINTER REPORT
        str &= vbCrLf & vbCrLf & vbCrLf

        Return str
    End Function

    Public Function CreateManagerCompReport()
        Dim esc As New VB6.FixedLengthString(1)
        esc.Value = Chr(27)
        '// START PRINTER REPORT
        Dim str As String = esc.Value & "|cA" & esc.Value & "|3C" & "Manager Comp Report" & vbCrLf & Format(Now, "g") & vbCrLf & vbCrLf
        If InStr(mConnString, "melratra_trainer") Then str &= vbCrLf & esc.Value & "|cA" & "*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N"

        '// PRINT HEADER
        str &= esc.Value & "|N" & esc.Value & "|bC" & esc.Value & "|uC" & MakePrintString(My.Settings.register_chars, "Manager (#)", "Amount") & vbCrLf
        ' total starts at 0 and grows only from the rows that are printed.
        Dim total As Decimal
        ' Each result row holds one manager's comp sum, manager_id and number of comps, taken only
        ' from rows whose eod_status is 'O'.
        mSQL = "SELECT SUM(comp) AS comp, manager_id, COUNT(*) AS number FROM orders_comps WHERE eod_status = 'O' GROUP BY manager_id"
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            While mReader.Read()
                ' Rows with a zero sum or with a manager_id that is not positive are neither
                ' printed nor added to the total.
                If mReader.GetDecimal(0) <> 0 And mReader.GetValue(1) > 0 Then
                    ' The first and last names are decrypted inside the query with the key from
                    ' My.Settings.aesKey and joined with a space.
                    mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ', AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM employees WHERE employee_id = '" & mReader.GetValue(1) & "'"
                    ' The comp count is appended in parentheses, for example "First Last(3)".
                    Dim empName As String = mQuery.SelectString(mSQL, 0) & "(" & mReader.GetValue(2) & ")"

                    str &= esc.Value & "|N" & MakePrintString(My.Settings.register_chars, empName, Format(mReader.GetDecimal(0), "c")) & vbCrLf

                    total += mReader.GetDecimal(0)
                End If
            End While
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch myerror As MySqlException
            '// CLOSE CONNECTION
            mConn.Dispose()

            ErrorLog.AppEventLog(myerror, "")
        End Try
        '// PRINT TOTAL LINE
        str &= vbCrLf & esc.Value & "|N" & esc.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Total", Format(total, "c")) & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & esc.Value & "|N"
        '// END PRINTER REPORT
        Return str
    End Function

    Public Function CreateFeeGroupReport()
        Dim esc As New VB6.FixedLengthString(1)
        esc.Value = Chr(27)

        '// START PRINTER REPORT
        Dim str As String = esc.Value & "|cA" & esc.Value & "|3C" & "Fee Group Report" & vbCrLf & Format(Now, "g") & vbCrLf & vbCrLf
        If InStr(mConnString, "melratra_trainer") Then str &= vbCrLf & esc.Value & "|cA" & "*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N"

        '// PRINT HEADER
        str &= esc.Value & "|N" & esc.Value & "|bC" & esc.Value & "|uC" & MakePrintString(My.Settings.register_chars, "Group", "Amount") & vbCrLf

        ' Sorting by cat_name prints the groups alphabetically.
        mSQL = "SELECT cat_id, cat_name FROM fee_groups_cats ORDER BY cat_name"
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            While mReader.Read()
                ' Each category gets its own SUM over rows whose eod_status is 'O', so every
                ' category is printed, even one with no matching rows.
                mSQL = "SELECT SUM(total) FROM fee_groups_data WHERE cat_id = " & mReader.GetValue(0) & " AND eod_status = 'O'"
                str &= esc.Value & "|N" & MakePrintString(My.Settings.register_chars, mReader.GetString(1), Format(mQuery.SelectDecimal(mSQL, 0), "c")) & vbCrLf
            End While
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch myerror As MySqlException
            '// CLOSE CONNECTION
            mConn.Dispose()

            ErrorLog.AppEventLog(myerror, "")
        End Try

        ' The trailing blank lines feed paper past the last line, and the final sequence returns
        ' the printer to normal style.
        str &= vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & esc.Value & "|N"
        '// END PRINTER REPORT
        Return str
    End Function

    Public Function CreateEmployeeCompReport()
        Dim esc As New VB6.FixedLengthString(1)
        esc.Value = Chr(27)

        '// START PRINTER REPORT
        Dim str As String = esc.Value & "|cA" & esc.Value & "|3C" & "Employee Comp Report" & vbCrLf & Format(Now, "g") & vbCrLf & vbCrLf
        '// PRINT HEADER
        str &= esc.Value & "|N" & esc.Value & "|bC" & esc.Value & "|uC" & MakePrintString(My.Settings.register_chars, "Employee (#)", "Amount") & vbCrLf

        ' The training banner is placed after the column header here, unlike in the other three
        ' reports.
        If InStr(mConnString, "melratra_trainer") Then str &= vbCrLf & esc.Value & "|cA" & "*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N"

        Dim total As Decimal
        ' Same query shape as the manager report, but grouped by employee_id, so each row is one
        ' employee's comps.
        mSQL = "SELECT SUM(comp) AS comp, employee_id, COUNT(*) AS number FROM orders_comps WHERE eod_status = 'O' GROUP BY employee_id"
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            While mReader.Read()
                If mReader.GetDecimal(0) <> 0 And mReader.GetValue(1) > 0 Then
                    mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ', AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM employees WHERE employee_id = '" & mReader.GetValue(1) & "'"
                    Dim empName As String = mQuery.SelectString(mSQL, 0) & "(" & mReader.GetValue(2) & ")"

                    str &= esc.Value & "|N" & MakePrintString(My.Settings.register_chars, empName, Format(mReader.GetDecimal(0), "c")) & vbCrLf

                    total += mReader.GetDecimal(0)
                End If
            End While
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch myerror As MySqlException
            '// CLOSE CONNECTION
            mConn.Dispose()

            ErrorLog.AppEventLog(myerror, "")
        End Try
        '// PRINT TOTAL LINE
        str &= vbCrLf & esc.Value & "|N" & esc.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Total", Format(total, "c")) & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & esc.Value & "|N"
        '// END PRINTER REPORT
        Return str
    End Function
End Class
