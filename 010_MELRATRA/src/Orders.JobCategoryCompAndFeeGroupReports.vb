' Builds three printable report strings for the register: labor by job category, manager comps,
' and fee group totals. Each report starts with an escape-coded title and the current time. It
' adds a training banner when the connection string names the trainer database, then appends rows
' that MakePrintString lays out to the configured register width. The job category and fee group
' reports overwrite the shared mConn, mCommand and mReader fields and run their per-row lookups
' through mQuery. The job category report also writes each category's totals to end_of_day_labor.
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Data.SqlClient

Partial Public Class Orders

#Region "Variables"
#End Region

    ''' <summary>
    ''' For each job category, sums the hours and pay of every open clock-in punch, prints hours,
    ''' labor cost and labor as a percentage of gross sales, and stores the totals.
    ''' </summary>
    Public Function CreateJobCategoryReport()
        Dim ESC As New FixedLengthString(1) : ESC.Value = Chr(27)
        Dim query As String = ""
        Dim eod_id As Integer
        Dim total_sales As Decimal
        Dim report As String = ESC.Value & "|cA" & ESC.Value & "|3CJob Category Labor Report" & vbNewLine & Format(Now, "g") & vbNewLine & vbNewLine
        Dim cat_name As String
        Dim total_labor As Decimal
        Dim total_percent As Decimal
        Dim total_hours As Decimal
        Dim hours As Decimal

        ' Training mode is detected only by "melratra_trainer" appearing in the connection string;
        ' InStr returns 0 when it is absent.
        If InStr(Me.mConnString, "melratra_trainer") Then
            report &= vbNewLine & ESC.Value & "|cA*** TRAINING MODE ***" & vbNewLine & vbNewLine & ESC.Value & "|N"
        End If

        ' The end_of_day row with the highest id is taken as the current day; its gross sales
        ' become the denominator for every category's percentage.
        query = "SELECT MAX(id) FROM end_of_day"
        eod_id = Me.mQuery.SelectInteger(query, 0)

        query = "SELECT sales_gross FROM end_of_day WHERE id = '" & eod_id & "'"
        total_sales = Me.mQuery.SelectDecimal(query, 0)

        query = "SELECT cat_id, cat_name FROM employees_jobs_category"
        Try
            Me.mConn = New SqlConnection(Me.mConnString)
            Me.mConn.Open()
            Me.mCommand = New SqlCommand(query, Me.mConn)
            Me.mReader = Me.mCommand.ExecuteReader

            While Me.mReader.Read
                total_labor = 0
                total_percent = 0
                total_hours = 0

                cat_name = Me.mReader.GetString(1)

                ' Selects open clock-in punches for jobs in this category. It uses a second
                ' connection because the outer reader is still open on mConn.
                Dim query2 As String = "SELECT timestamp, employee_id, payrate FROM employees_clock WHERE eod_status = 'O' AND job IN (SELECT job_id FROM employees_jobs WHERE job_cat = @job_cat) AND type = 'I'"
                Dim mConn2 As New SqlConnection(Me.mConnString)
                Try
                    mConn2.Open()
                    Dim mCommand2 As New SqlCommand(query2, mConn2)
                    mCommand2.Parameters.AddWithValue("@job_cat", Me.mReader.GetValue(0))
                    Dim mReader2 As SqlDataReader = mCommand2.ExecuteReader

                    While mReader2.Read
                        Dim in_time As Integer = mReader2.GetValue(0)
                        Dim out_time As Integer
                        Dim hourly_rate As Decimal = mReader2.GetDecimal(2)

                        ' Pairs the clock-in with the same employee's earliest later clock-out;
                        ' when none exists the employee is still on the clock, so the current
                        ' timestamp stands in and the shift counts up to now.
                        query = "SELECT TOP 1 timestamp FROM employees_clock WHERE employee_id = '" & mReader2.GetValue(1) & "' AND timestamp > '" & in_time & "' AND type = 'O' ORDER BY timestamp"
                        If Me.mQuery.NumRows(query) = 0 Then
                            out_time = Me.Time.returnTimeStamp(Now)
                        Else
                            out_time = Me.mQuery.SelectInteger(query, 0)
                        End If

                        ' Timestamps are in seconds, e.g. in 36000 and out 50400 give 14400
                        ' seconds, 4 hours, and at a 12.50 rate add 50.00 labor.
                        Dim seconds_clocked As Integer = out_time - in_time
                        hours = seconds_clocked / 60 / 60
                        total_hours += hours
                        total_labor += hours * hourly_rate
                    End While

                    mReader2.Close()
                    mCommand2.Dispose()
                    mConn2.Close()
                    mConn2.Dispose()
                Catch ex As Exception
                    ' A failure is logged with the query, and Continue While moves to the next
                    ' category, so this one gets no printed lines and no stored row.
                    ErrorLog.AppEventLog(ex, query2)
                    mConn2.Dispose()
                    Continue While
                End Try

                ' E.g. 50.00 labor against 1000.00 sales gives 5; with no sales the percentage is
                ' 0, which avoids dividing by zero.
                If total_sales > 0 Then
                    total_percent = (total_labor / total_sales) * 100
                Else
                    total_percent = 0
                End If

                ' Hours and percentage are formatted as currency and converted back to Decimal,
                ' which rounds them to the currency's decimal places before printing.
                report = report & ESC.Value & "|N" & MakePrintString(My.Settings.register_chars, cat_name & " Hours:", CDec(Format(total_hours, "c"))) & vbNewLine & ESC.Value & "|N" & MakePrintString(My.Settings.register_chars, cat_name & " Labor:", Format(total_labor, "c")) & vbNewLine & ESC.Value & "|N" & MakePrintString(My.Settings.register_chars, cat_name & " Percentage:", CDec(Format(total_percent, "c"))) & vbNewLine & vbNewLine

                ' Inserts one row per category each time the report runs, keyed to the latest
                ' end-of-day id.
                query = "INSERT INTO end_of_day_labor (eod_id, cat_id, labor, hours) VALUES ('" & eod_id & "','" & Me.mReader.GetValue(0) & "','" & total_labor & "','" & total_hours & "')"
                Me.mQuery.NonQuery(query)
            End While

            Me.mReader.Close()
            Me.mConn.Close()
            Me.mConn.Dispose()
        Catch ex As SqlException
            Me.mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try

        report = report & vbNewLine & vbNewLine & vbNewLine

        Return report

    End Function

    ''' <summary>
    ''' calc is late-bound; compileCompData fills its arrays before they are read. The loop runs
    ''' from 0 to numEmps inclusive, so each array needs numEmps + 1 entries.
    ''' </summary>
    Public Function CreateManagerCompReport(ByVal calc)
        Dim ESC As New FixedLengthString(1) : ESC.Value = Chr(27)
        calc.compileCompData()
        Dim report As String = ESC.Value & "|cA" & ESC.Value & "|3CManager Comp Report" & vbNewLine & Format(Now, "g") & vbNewLine & vbNewLine

        If InStr(Me.mConnString, "melratra_trainer") Then
            report &= vbNewLine & ESC.Value & "|cA*** TRAINING MODE ***" & vbNewLine & vbNewLine & ESC.Value & "|N"
        End If

        report = report & ESC.Value & "|N" & ESC.Value & "|b" & "C" & ESC.Value & "|u" & "C" & MakePrintString(My.Settings.register_chars, "Manager (#)", "Amount") & vbNewLine

        Dim dayTotalCount As Integer = 0
        Dim dayTotalAmount As Double = 0
        Dim i As Integer

        For i = 0 To calc.numEmps
            ' Managers with no name or a zero comp amount are left out. And does not
            ' short-circuit, so the amount is read even when the name is Nothing.
            If Not IsNothing(calc.mgrNameArray(i)) And calc.todayMgrCompArray(i) <> 0 Then
                report = report & ESC.Value & "|N" & MakePrintString(My.Settings.register_chars, calc.mgrNameArray(i) & "(" & CStr(calc.todayMgrCompCount(i)) & ")", Format(calc.todayMgrCompArray(i), "c")) & vbNewLine
                ' E.g. one manager with 3 comps totalling 15.00 and another with 1 comp of 5.00
                ' give a line of Total (4) with 20.00.
                dayTotalCount += calc.todayMgrCompCount(i)
                dayTotalAmount += calc.todayMgrCompArray(i)
            End If
        Next

        report = report & vbNewLine & ESC.Value & "|N" & ESC.Value & "|b" & "C" & MakePrintString(My.Settings.register_chars, "Total (" & CStr(dayTotalCount) & ")", Format(dayTotalAmount, "c")) & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & ESC.Value & "|N"

        Return report
    End Function

    ''' <summary>
    ''' Lists every fee group category alphabetically with the sum of its fee_groups_data totals
    ''' that are still marked open.
    ''' </summary>
    Public Function CreateFeeGroupReport()
        Dim ESC As New FixedLengthString(1) : ESC.Value = Chr(27)
        Dim query As String
        Dim report As String = ESC.Value & "|cA" & ESC.Value & "|3CFee Group Report" & vbNewLine & Format(Now, "g") & vbNewLine & vbNewLine

        If InStr(Me.mConnString, "melratra_trainer") Then
            report &= vbNewLine & ESC.Value & "|cA*** TRAINING MODE ***" & vbNewLine & vbNewLine & ESC.Value & "|N"
        End If

        report = report & ESC.Value & "|N" & ESC.Value & "|b" & "C" & ESC.Value & "|u" & "C" & MakePrintString(My.Settings.register_chars, "Group", "Amount") & vbNewLine

        query = "SELECT cat_id, cat_name FROM fee_groups_cats ORDER BY cat_name"
        Try
            Me.mConn = New SqlConnection(Me.mConnString)
            Me.mConn.Open()
            Me.mCommand = New SqlCommand(query, Me.mConn)
            Me.mReader = Me.mCommand.ExecuteReader
            While Me.mReader.Read
                ' The category id is concatenated without quotes, so it is compared as a number.
                query = "SELECT SUM(total) FROM fee_groups_data WHERE cat_id = " & Me.mReader.GetValue(0) & " AND eod_status = 'O'"
                report = report & ESC.Value & "|N" & MakePrintString(My.Settings.register_chars, Me.mReader.GetString(1), Format(Me.mQuery.SelectDecimal(query, 0), "c")) & vbNewLine
            End While
            Me.mReader.Close()
            Me.mConn.Close()
            Me.mConn.Dispose()
        Catch ex As SqlException
            Me.mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try

        report = report & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & ESC.Value & "|N"
        Return report
    End Function

End Class
