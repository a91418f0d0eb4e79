' Builds four printer reports as single strings: coupon discounts per employee, post-send item
' removals per manager and per employee, and pre-send item removals per employee. Each function
' follows the same path. It writes a title with the current date and time, an optional training
' banner and a column header. It then runs one grouped query, does a second name lookup through
' mQuery.SelectString for each row, and closes with a total. The functions share the class fields
' mConn, mCommand, mReader and mSQL, so overlapping calls on one Orders instance would overwrite
' each other's connection and reader. With Option Strict Off, the functions return Object and the
' reader values are compared late-bound.
Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class Orders
    ''' <summary>
    ''' Returns the coupon report text. A database error does not throw; it yields a partial report
    ''' marked incomplete, which still ends with the total of the rows read before the failure.
    ''' </summary>
    Function CreateCoupReport()
        Dim sFull As String
        Dim sRetryFull As String
        Dim sRightString As String
        Dim n As Decimal
        ' Holds the single ESC character, Chr(27), that starts every formatting code in the report
        ' text.
        Dim ESC As New VB6.FixedLengthString(1)
        ESC.Value = Chr(27)
        ' Format(Now, "g") puts the current culture's general short date and time under the title.
        sFull = ESC.Value & "|cA" & ESC.Value & "|3CCoupon/Discount Report" & vbNewLine & Format(Now, "g") & vbNewLine & vbNewLine
        sRightString = ESC.Value & "|N" & ESC.Value & "|bC" & ESC.Value & "|uC"
        ' Every header, detail and total line goes through MakePrintString with
        ' My.Settings.register_chars as its first argument, so all lines are shaped by the same
        ' setting.
        sFull = sFull & sRightString & MakePrintString(My.Settings.register_chars, "Employee (#)", "Amount") & vbNewLine

        ' mConnString must be set before any report is built, because the training banner depends
        ' only on whether it contains "melratra_trainer". Here the banner follows the column header,
        ' while the other reports print it before the header.
        If (InStr(mConnString, "melratra_trainer") <> 0) Then
            sFull = sFull & vbNewLine & ESC.Value & "|cA" & "*** TRAINING MODE ***" & vbNewLine & vbNewLine & ESC.Value & "|N"
        End If
        'Discount
        mSQL = "SELECT SUM(discount) AS discount, employee_id, COUNT(*) AS number FROM orders WHERE status = 'C' AND eod_status = 'O' AND discount > 0 GROUP BY employee_id"
        ' Only MySqlException is caught, so any other exception leaves the function.
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            While mReader.Read
                ' Groups whose sum is not positive, or whose employee_id is 0, are skipped: they
                ' neither print nor add to the total. Both tests are evaluated because And does
                ' not short-circuit.
                If mReader.GetDecimal(0) > 0 And mReader.GetValue(1) > 0 Then
                    ' mSQL is reused for the name lookup while the outer reader is still open. The
                    ' outer query has already been executed, so overwriting the text does not
                    ' affect the rows still to be read.
                    mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ', AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM employees WHERE employee_id = '" & mReader.GetValue(1) & "'"
                    ' For a group with sum 12.50, employee 7 and count 3, the left text is the
                    ' decrypted first and last name followed by "(3)" with no space. The right
                    ' text is 12.50 formatted as currency for the current culture.
                    sRetryFull = mQuery.SelectString(mSQL, 0) & "(" & mReader.GetValue(2) & ")"
                    sFull = sFull & ESC.Value & "|N" & MakePrintString(My.Settings.register_chars, sRetryFull, Format(mReader.GetDecimal(0), "c")) & vbNewLine
                    ' n holds the running total and starts at 0, so a report with no qualifying
                    ' rows prints a total of zero.
                    n = n + mReader.GetDecimal(0)
                End If
            End While
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch myerror As MySqlException
            ' Reached if Open, ExecuteReader or a read fails. The connection is disposed here
            ' because the Close and Dispose calls above were skipped.
            mConn.Dispose()
            ErrorLog.AppEventLog(myerror, "")
            ' The error banner is appended after whatever detail lines were already built, and the
            ' total below still prints the partial sum.
            sFull = sFull & vbNewLine & ESC.Value & "|N" & ESC.Value & "|bC" & "*** INCOMPLETE - DATABASE ERROR ***" & vbNewLine
        End Try
        ' Five line breaks follow the total, and the text ends with the same ESC code that opens
        ' each detail line.
        sFull = sFull & vbNewLine & ESC.Value & "|N" & ESC.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Total", Format(n, "c") _
            ) & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & ESC.Value & "|N"
        Return sFull
    End Function
    ''' <summary>
    ''' Uses the same layout as the coupon report, but its rows come from orders_removals with
    ''' printed = 'Y', grouped by manager_id.
    ''' </summary>
    Function CreateManagerRemovalReport()
        Dim sFull As String
        Dim sRetryFull As String
        Dim sRightString As String
        Dim n As Decimal
        Dim ESC As New VB6.FixedLengthString(1)
        ESC.Value = Chr(27)
        sFull = ESC.Value & "|cA" & ESC.Value & "|3CManager Post Send Item Removal Report" & vbNewLine & Format(Now, "g") & vbNewLine & vbNewLine

        If (InStr(mConnString, "melratra_trainer") <> 0) Then
            sFull = sFull & vbNewLine & ESC.Value & "|cA" & "*** TRAINING MODE ***" & vbNewLine & vbNewLine & ESC.Value & "|N"
        End If

        sRightString = ESC.Value & "|N" & ESC.Value & "|bC" & ESC.Value & "|uC"
        sFull = sFull & sRightString & MakePrintString(My.Settings.register_chars, "Manager (#)", "Amount") & vbNewLine
        ' SUM(price) totals the removed items' prices per manager, and COUNT(*) gives the "(#)"
        ' number shown after the name.
        mSQL = "SELECT SUM(price) AS removals, manager_id, COUNT(*) AS number FROM orders_removals WHERE eod_status = 'O' AND printed = 'Y' GROUP BY manager_id"
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            While mReader.Read
                If mReader.GetDecimal(0) > 0 And mReader.GetValue(1) > 0 Then
                    ' Manager IDs are resolved against employees.employee_id, the same lookup the
                    ' employee reports use.
                    mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ', AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM employees WHERE employee_id = '" & mReader.GetValue(1) & "'"
                    sRetryFull = mQuery.SelectString(mSQL, 0) & "(" & mReader.GetValue(2) & ")"
                    sFull = sFull & ESC.Value & "|N" & MakePrintString(My.Settings.register_chars, sRetryFull, Format(mReader.GetDecimal(0), "c")) & vbNewLine
                    n = n + mReader.GetDecimal(0)
                End If
            End While
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch myerror As MySqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(myerror, "")
            sFull = sFull & vbNewLine & ESC.Value & "|N" & ESC.Value & "|bC" & "*** INCOMPLETE - DATABASE ERROR ***" & vbNewLine
        End Try
        sFull = sFull & vbNewLine & ESC.Value & "|N" & ESC.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Total", Format(n, "c") _
            ) & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & ESC.Value & "|N"
        Return sFull
    End Function
    ''' <summary>
    ''' Identical to the manager removal report, except that rows are grouped by employee_id, so
    ''' each employee's post-send removals are summed.
    ''' </summary>
    Function CreateEmpRemovalReport()
        Dim sFull As String
        Dim sRetryFull As String
        Dim sRightString As String
        Dim n As Decimal
        Dim ESC As New VB6.FixedLengthString(1)
        ESC.Value = Chr(27)
        sFull = ESC.Value & "|cA" & ESC.Value & "|3CEmployee Post Send Item Removal Report" & vbNewLine & Format(Now, "g") & vbNewLine & vbNewLine
        If (InStr(mConnString, "melratra_trainer") <> 0) Then
            sFull = sFull & vbNewLine & ESC.Value & "|cA" & "*** TRAINING MODE ***" & vbNewLine & vbNewLine & ESC.Value & "|N"
        End If
        sRightString = ESC.Value & "|N" & ESC.Value & "|bC" & ESC.Value & "|uC"
        sFull = sFull & sRightString & MakePrintString(My.Settings.register_chars, "Employee (#)", "Amount") & vbNewLine
        ' The filter matches the manager report; only the grouping column differs.
        mSQL = "SELECT SUM(price) AS removals, employee_id, COUNT(*) AS number FROM orders_removals WHERE eod_status = 'O' AND printed = 'Y' GROUP BY employee_id"
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            While mReader.Read
                If mReader.GetDecimal(0) > 0 And mReader.GetValue(1) > 0 Then
                    mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ', AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM employees WHERE employee_id = '" & mReader.GetValue(1) & "'"
                    sRetryFull = mQuery.SelectString(mSQL, 0) & "(" & mReader.GetValue(2) & ")"
                    sFull = sFull & ESC.Value & "|N" & MakePrintString(My.Settings.register_chars, sRetryFull, Format(mReader.GetDecimal(0), "c")) & vbNewLine
                    n = n + mReader.GetDecimal(0)
                End If
            End While
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch myerror As MySqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(myerror, "")
            sFull = sFull & vbNewLine & ESC.Value & "|N" & ESC.Value & "|bC" & "*** INCOMPLETE - DATABASE ERROR ***" & vbNewLine
        End Try
        sFull = sFull & vbNewLine & ESC.Value & "|N" & ESC.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Total", Format(n, "c") _
            ) & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & ESC.Value & "|N"
        Return sFull
    End Function

    ''' <summary>
    ''' Same as the employee post-send report, except that it selects removals with printed = 'N'.
    ''' </summary>
    Function CreateEmpPreRemovalReport()
        Dim sFull As String
        Dim sRetryFull As String
        Dim sRightString As String
        Dim n As Decimal
        Dim ESC As New VB6.FixedLengthString(1)
        ESC.Value = Chr(27)
        sFull = ESC.Value & "|cA" & ESC.Value & "|3CEmployee Pre Send Item Removal Report" & vbNewLine & Format(Now, "g") & vbNewLine & vbNewLine
        If (InStr(mConnString, "melratra_trainer") <> 0) Then
            sFull = sFull & vbNewLine & ESC.Value & "|cA" & "*** TRAINING MODE ***" & vbNewLine & vbNewLine & ESC.Value & "|N"
        End If
        sRightString = ESC.Value & "|N" & ESC.Value & "|bC" & ESC.Value & "|uC"
        sFull = sFull & sRightString & MakePrintString(My.Settings.register_chars, "Employee (#)", "Amount") & vbNewLine
        ' The printed flag is the only difference from the query in CreateEmpRemovalReport.
        mSQL = "SELECT SUM(price) AS removals, employee_id, COUNT(*) AS number FROM orders_removals WHERE eod_status = 'O' AND printed = 'N' GROUP BY employee_id"
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            While mReader.Read
                If mReader.GetDecimal(0) > 0 And mReader.GetValue(1) > 0 Then
                    mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ', AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM employees WHERE employee_id = '" & mReader.GetValue(1) & "'"
                    sRetryFull = mQuery.SelectString(mSQL, 0) & "(" & mReader.GetValue(2) & ")"
                    sFull = sFull & ESC.Value & "|N" & MakePrintString(My.Settings.register_chars, sRetryFull, Format(mReader.GetDecimal(0), "c")) & vbNewLine
                    n = n + mReader.GetDecimal(0)
                End If
            End While
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch myerror As MySqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(myerror, "")
            sFull = sFull & vbNewLine & ESC.Value & "|N" & ESC.Value & "|bC" & "*** INCOMPLETE - DATABASE ERROR ***" & vbNewLine
        End Try
        ' As in the other reports, the total covers only groups that passed the positive-sum and
        ' nonzero-id test.
        sFull = sFull & vbNewLine & ESC.Value & "|N" & ESC.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Total", Format(n, "c") _
            ) & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & ESC.Value & "|N"
        Return sFull
    End Function
End Class
