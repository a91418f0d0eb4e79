' Turns the tips on approved, unbatched orders_credit rows into employees_tips_paycheck rows, and
' totals the same open rows by card issuer into receipt text and a batch_report row.
' EnterPaycheckTips first pays each fee group's job splits to staff clocked in at the sale time,
' then gives whatever is left to the row's user. CreateBatchReport builds the report and saves its
' figures. Both methods read only rows with batched = 'N' and neither changes that flag, so each
' call works on the whole open batch again. SQL text is built in the shared mSQL field and run
' through the Query helper or through readers on their own connections, with failures passed to
' AppEventLog.
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.Compatibility.VB6

Public Class Credit
    Private mConnString As String
    ''' <summary>
    ''' Holds the statement most recently built by any method, and the Catch blocks log it. In the
    ''' nested loops it shows the last statement built, which may not be the one that was running.
    ''' </summary>
    Private mSQL As String
    Private mTransID As Integer
    Private mOrder As Orders
    Private mQuery As Query

    ''' <summary>
    ''' Every helper is built from the same connection string, and each reader in this class opens
    ''' its own connection from it.
    ''' </summary>
    Sub New(ByVal myConnString As String)
        mConnString = myConnString
        mOrder = New Orders(mConnString)
        mQuery = New Query(mConnString)
    End Sub

    ''' <summary>
    ''' Returns nothing; its work is the rows it inserts. Rows inserted before an exception stay,
    ''' since no transaction wraps the run. Nothing here marks a credit row as handled, so a second
    ''' run books the same tips again.
    ''' </summary>
    Function EnterPaycheckTips()
        Dim xUser As New User(mConnString)
        Dim default_group_id As Integer
        ' With fee_group set to "D", every unbatched credit row, tipped or not, is moved to the
        ' default group before the read below, so the split lookup uses that group for all of
        ' them.
        If mQuery.GetSetting("fee_group") = "D" Then
            default_group_id = mQuery.GetSettingNum("fee_group_default")
            mSQL = "UPDATE orders_credit" & _
                   " SET fee_group = '" & default_group_id & "'" & _
                   " WHERE batched = 'N'"
            mQuery.NonQuery(mSQL)
        End If
        ' One timestamp for the whole run, so every tip row inserted now carries the same date.
        ' The sale's own time is used only for the clock-in check.
        Dim cur_time As String = Format(Now(), "yyyyMMddHHmmss")

        ' Rows with no tip, and rows whose approved value is anything but 'A' (such as voids and
        ' refunds), are skipped.
        mSQL = "SELECT tip, fee_group, user_id, date, trans_id" & _
               " FROM orders_credit" & _
               " WHERE tip > 0" & _
               " AND batched = 'N'" & _
               " AND approved= 'A'"
        Dim cmd As MySqlCommand
        Dim conn_read As New MySqlConnection(mConnString)
        Dim reader As MySqlDataReader
        Try
            conn_read.Open()
            cmd = New MySqlCommand(mSQL, conn_read)
            reader = cmd.ExecuteReader
            Dim group_id, userid, trans_id As Integer
            Dim date_stdtime As String
            Dim datenet As Date
            Dim clock_stime As Integer
            Dim time_span As TimeSpan
            Dim newStr As String
            Dim tot_seconds As Double
            Dim tip_total, tips_money As Decimal
            Dim cmd_user As MySqlCommand
            Dim conn_user As MySqlConnection
            Dim reader_user As MySqlDataReader
            ' This reader stays open for the whole loop, so each inner query runs on a separate
            ' connection opened for that step.
            While reader.Read
                tip_total = reader.GetDecimal(0)
                group_id = reader.GetValue(1)
                userid = reader.GetValue(2)
                date_stdtime = reader.GetString(3)
                trans_id = reader.GetValue(4)

                ' The date column must hold at least 12 digits as yyyyMMddHHmm, and seconds are
                ' dropped. DateTime.Parse reads the rebuilt MM/dd/yyyy HH:mm text under the
                ' invariant culture, so the register's regional settings do not change it. A shorter value
                ' throws, and the outer Catch ends the whole run.
                newStr = date_stdtime.ToString.Substring(4, 2) & "/" & date_stdtime.ToString.Substring(6, 2) & "/" & date_stdtime.ToString.Substring(0, 4) & " " & date_stdtime.ToString.Substring(8, 2) & ":" & date_stdtime.ToString.Substring(10, 2)
                datenet = DateTime.Parse(newStr, System.Globalization.CultureInfo.InvariantCulture)

                ' ToLocalTime treats the unspecified 1970 value as UTC, so this gives the sale's
                ' Unix time when the sale was stored in local time. For example, in a zone five
                ' hours behind UTC the epoch becomes 1969-12-31 19:00, and a sale at 1970-01-01
                ' 00:00 local gives 18000 seconds.
                time_span = datenet - (New DateTime(1970, 1, 1, 0, 0, 0, 0)).ToLocalTime()
                tot_seconds = time_span.TotalSeconds

                ' Only split rows with a nonzero group_job take part. The percentage is read into
                ' the Integer split, so a fractional value is rounded to a whole number.
                mSQL = "SELECT group_job, percentage" & _
                       " FROM fee_groups_split" & _
                       " WHERE group_job <> 0" & _
                       " AND group_id = " & group_id
                'set tip value with the split percentage
                If mQuery.NumRows(mSQL) <> 0 Then
                    ' tips_money adds up what the job splits actually paid out for this one credit
                    ' row, so it starts again at zero for each row.
                    tips_money = 0
                    Dim cmd_job As MySqlCommand
                    Dim conn_job As New MySqlConnection(mConnString)
                    Dim reader_job As MySqlDataReader
                    Dim job_id, split As Integer
                    Dim tip_split As Decimal
                    Try
                        conn_job.Open()
                        cmd_job = New MySqlCommand(mSQL, conn_job)
                        reader_job = cmd_job.ExecuteReader
                        While reader_job.Read
                            job_id = reader_job.GetValue(0)
                            split = reader_job.GetValue(1)
                            ' Each share is a percentage of the full tip, not of what is left
                            ' after earlier jobs. For example, a 20.00 tip with a split of 15
                            ' gives 3.00.
                            tip_split = (tip_total * (split / 100))
                            'send tip split to people with job_id
                            'there should only be one person who can clock in here
                            Dim user_count As Integer = 0
                            'check if anyone is clocked in as job where job_id was the employees work_job
                            mSQL = "SELECT employee_id FROM employees WHERE active = 'Y' AND employee_id IN (SELECT employee_id FROM employees_employee2job WHERE job_id = " & job_id & ")"
                            ' This first pass only counts the active employees linked to the job
                            ' whom ClockInAsJob reports at the sale time, so the share can be
                            ' divided before any row is written. For example, three linked
                            ' employees with two clocked in gives user_count 2.
                            Try
                                Dim employee_id
                                conn_user = New MySqlConnection(mConnString)
                                conn_user.Open()
                                cmd_user = New MySqlCommand(mSQL, conn_user)
                                reader_user = cmd_user.ExecuteReader
                                While reader_user.Read
                                    employee_id = reader_user.GetValue(0)
                                    If xUser.ClockInAsJob(employee_id, tot_seconds, job_id) = True Then
                                        user_count = user_count + 1
                                    End If
                                End While
                                reader_user.Close()
                                cmd_user.Dispose()
                                conn_user.Close()
                                conn_user.Dispose()
                            Catch ex As Exception
                                ' The failure is logged and passed on, so the job's share does not fall
                                ' to the row's user. The logged mSQL is the last statement built.
                                AppEventLog(ex, mSQL)
                                conn_user.Dispose()
                                Throw
                            End Try
                            ' If nobody is clocked in for the job, its share is not paid here and
                            ' stays in the remainder that goes to the row's user.
                            If user_count > 0 Then
                                ' The same query and clock-in checks run again. Each employee who
                                ' passes gets tip_split / user_count, so a 3.00 share with
                                ' user_count 2 books 1.50 each. tips_money grows only by the
                                ' amounts actually inserted.
                                mSQL = "SELECT employee_id FROM employees WHERE active = 'Y' AND employee_id IN (SELECT employee_id FROM employees_employee2job WHERE job_id = " & job_id & ")"
                                Try
                                    Dim employee_id
                                    conn_user = New MySqlConnection(mConnString)
                                    conn_user.Open()
                                    cmd_user = New MySqlCommand(mSQL, conn_user)
                                    reader_user = cmd_user.ExecuteReader
                                    While reader_user.Read
                                        employee_id = reader_user.GetValue(0)
                                        If xUser.ClockInAsJob(employee_id, tot_seconds, job_id) = True Then
                                            mSQL = "INSERT INTO employees_tips_paycheck (credit_trans, date, employee_id, tip_amount, fee_group)" & _
                                                   " VALUES ('" & trans_id & "','" & _
                                                   cur_time & "','" & _
                                                   reader_user.GetValue(0) & "','" & _
                                                   (tip_split / user_count) & "','" & _
                                                   group_id & "')"
                                            mQuery.NonQuery(mSQL)
                                            tips_money = tips_money + (tip_split / user_count)
                                        End If
                                    End While
                                    reader_user.Close()
                                    cmd_user.Dispose()
                                    conn_user.Close()
                                    conn_user.Dispose()
                                Catch ex As Exception
                                    ' Unlike the first pass, this failure is only logged. The job
                                    ' loop goes on, and whatever was not inserted stays in the
                                    ' remainder booked to the row's user.
                                    AppEventLog(ex, mSQL)
                                    conn_user.Dispose()
                                End Try
                            End If
                        End While
                        reader_job.Close()
                        cmd_job.Dispose()
                        conn_job.Close()
                        conn_job.Dispose()
                    Catch ex As Exception
                        ' A failure here is passed on to the outer Catch, which ends the run, so
                        ' no remainder is booked to the row's user.
                        AppEventLog(ex, mSQL)
                        conn_job.Dispose()
                        Throw
                    End Try

                    'end tip by job splitting, start split by individual

                    mSQL = "INSERT INTO employees_tips_paycheck (credit_trans, date, employee_id, tip_amount, fee_group)" & _
                           " VALUES ('" & trans_id & "','" & _
                           cur_time & "','" & _
                           userid & "','" & _
                           (tip_total - tips_money) & "','" & _
                           group_id & "')"
                    ' The row's user gets the tip minus everything the job splits paid. For
                    ' example, 20.00 with 3.00 and 2.00 paid out leaves 15.00. If no job had
                    ' anyone clocked in, this is the whole tip.
                    mQuery.NonQuery(mSQL)
                Else
                    'set all tip to one waiter
                    mSQL = "INSERT INTO employees_tips_paycheck (credit_trans, date, employee_id, tip_amount, fee_group)" & _
                           " VALUES ('" & trans_id & "','" & _
                           cur_time & "','" & _
                           userid & "','" & _
                           tip_total & "','" & _
                           group_id & "')"
                    ' If the group has no split rows, the row's user gets the whole tip in a
                    ' single insert.
                    mQuery.NonQuery(mSQL)
                End If
            End While
            reader.Close()
            cmd.Dispose()
            conn_read.Close()
            conn_read.Dispose()
        Catch ex As Exception
            ' Any failure ends the loop, so later credit rows get no tip rows in this run, while
            ' rows already inserted remain.
            AppEventLog(ex, mSQL)
            conn_read.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Returns the report text for the caller to print. Each call also inserts another batch_report
    ''' row, because it reads the batched = 'N' rows and changes none of them.
    ''' </summary>
    Function CreateBatchReport()
        'MC
        mSQL = "SELECT SUM(amount) AS total, SUM(tip) AS tip, COUNT(*) AS count" & _
               " FROM orders_credit" & _
               " WHERE approved = 'A'" & _
               " AND batched = 'N'" & _
               " AND UPPER(issuer) = 'MC'"
        ' Each column is read by its own Select call with the same SQL text. Issuer matching
        ' ignores case through UPPER, and each issuer's total is amount plus tips, so 100.00 in
        ' sales and 15.00 in tips gives 115.00.
        Dim mcTrans As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim mcTips As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim mcCount As Integer = mQuery.SelectInteger(mSQL, 2)
        Dim mcTotal As Decimal = mcTrans + mcTips
        'VISA
        mSQL = "SELECT SUM(amount) AS total, SUM(tip) AS tip, COUNT(*) AS count" & _
               " FROM orders_credit" & _
               " WHERE approved = 'A'" & _
               " AND batched = 'N'" & _
               " AND UPPER(issuer) = 'VISA'"
        Dim visaTrans As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim visaTips As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim visaCount As Integer = mQuery.SelectInteger(mSQL, 2)
        Dim visaTotal As Decimal = visaTrans + visaTips
        'DISC
        mSQL = "SELECT SUM(amount) AS total, SUM(tip) AS tip, COUNT(*) AS count" & _
               " FROM orders_credit" & _
               " WHERE approved = 'A'" & _
               " AND batched = 'N'" & _
               " AND UPPER(issuer) = 'DISC'"
        Dim discTrans As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim discTips As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim discCount As Integer = mQuery.SelectInteger(mSQL, 2)
        Dim discTotal As Decimal = discTrans + discTips
        'AMEX
        mSQL = "SELECT SUM(amount) AS total, SUM(tip) AS tip, COUNT(*) AS count" & _
               " FROM orders_credit" & _
               " WHERE approved = 'A'" & _
               " AND batched = 'N'" & _
               " AND UPPER(issuer) = 'AMEX'"
        Dim amexTrans As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim amexTips As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim amexCount As Integer = mQuery.SelectInteger(mSQL, 2)
        Dim amexTotal As Decimal = amexTrans + amexTips
        'OTHER
        mSQL = "SELECT SUM(amount) AS total, SUM(tip) AS tip, COUNT(*) AS count" & _
               " FROM orders_credit" & _
               " WHERE approved = 'A'" & _
               " AND batched = 'N'" & _
               " AND giftcard = 'N'" & _
               " AND (UPPER(issuer) = 'UNKN' OR issuer = '')"
        ' The Other bucket takes only non-giftcard rows whose issuer is 'UNKN' or empty. Gift card
        ' rows, and rows with any issuer text not named here, fall into no issuer bucket.
        Dim otherTrans As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim otherTips As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim otherCount As Integer = mQuery.SelectInteger(mSQL, 2)
        Dim otherTotal As Decimal = otherTrans + otherTips
        'Total
        mSQL = "SELECT SUM(amount + tip) AS total, SUM(amount) AS trans, SUM(tip) AS tip" & _
               " FROM orders_credit" & _
               " WHERE approved = 'A'" & _
               " AND batched = 'N'"
        ' Total applies no issuer or giftcard filter, so it can be more than the sum of the five
        ' issuer totals.
        Dim transTotal As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim tipTotal As Decimal = mQuery.SelectDecimal(mSQL, 2)
        Dim total As Decimal = mQuery.SelectDecimal(mSQL, 0)
        'VOID
        mSQL = "SELECT SUM(amount) AS total" & _
              " FROM orders_credit" & _
              " WHERE approved = 'V'" & _
              " AND batched = 'N'"
        ' Void and refund rows fall outside every query above, since those all require approved =
        ' 'A'. Only amount is summed for them.
        Dim voidTotal As Decimal = mQuery.SelectDecimal(mSQL, 0)
        mSQL = "SELECT COUNT(*) AS count" & _
              " FROM orders_credit" & _
              " WHERE approved = 'V'" & _
              " AND batched = 'N'"
        Dim voidCount As Integer = mQuery.SelectInteger(mSQL, 0)
        'REFUND
        mSQL = "SELECT SUM(amount) AS total" & _
              " FROM orders_credit" & _
              " WHERE approved = 'R'" & _
              " AND batched = 'N'"
        Dim refundTotal As Decimal = mQuery.SelectDecimal(mSQL, 0)
        mSQL = "SELECT COUNT(*) AS count" & _
              " FROM orders_credit" & _
              " WHERE approved = 'R'" & _
              " AND batched = 'N'"
        Dim refundCount As Integer = mQuery.SelectInteger(mSQL, 0)

        Dim esc As FixedLengthString
        ' Holds the single ESC character, Chr(27), that starts each printer control sequence in
        ' the text below.
        esc = New FixedLengthString(1)
        Dim cur_datetime As String
        ' Format "g" gives the current culture's short date and short time.
        cur_datetime = Format(Now(), "g")

        Dim uni As String
        esc.Value = Chr(27)
        uni = esc.Value & "|cA" & esc.Value & "|4CBatch Report" & vbNewLine & vbNewLine & esc.Value & "|N" & cur_datetime & vbNewLine & vbNewLine

        Dim ret As String

        ' Counts are passed into MakePrintString's String parameter, and money is shown with
        ' Format "c", the current culture's currency form.
        Dim mcPrint As String = MakePrintString(My.Settings.register_chars, "MasterCard # Transactions", mcCount) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "MasterCard $ Transactions", Format(mcTrans, "c")) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "MasterCard Tips", Format(mcTips, "c")) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "MasterCard Total", Format(mcTotal, "c")) & vbNewLine

        Dim visaPrint As String = MakePrintString(My.Settings.register_chars, "Visa # Transactions", visaCount) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "Visa $ Transactions", Format(visaTrans, "c")) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "Visa Tips", Format(visaTips, "c")) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "Visa Total", Format(visaTotal, "c")) & vbNewLine

        Dim discPrint As String = MakePrintString(My.Settings.register_chars, "Discover # Transactions", discCount) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "Discover $ Transactions", Format(discTrans, "c")) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "Discover Tips", Format(discTips, "c")) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "Discover Total", Format(discTotal, "c")) & vbNewLine

        Dim amexPrint As String = MakePrintString(My.Settings.register_chars, "American Express # Transactions", amexCount) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "American Express $ Transactions", Format(amexTrans, "c")) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "American Express Tips", Format(amexTips, "c")) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "American Express Total", Format(amexTotal, "c")) & vbNewLine

        Dim otherPrint As String = MakePrintString(My.Settings.register_chars, "Other # Transactions", otherCount) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "Other $ Transactions", Format(otherTrans, "c")) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "Other Tips", Format(otherTips, "c")) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "Other Total", Format(otherTotal, "c")) & vbNewLine

        Dim voidPrint As String = MakePrintString(My.Settings.register_chars, "Void # Transactions", voidCount) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "Void $ Transactions", Format(voidTotal, "c")) & vbNewLine

        Dim refundPrint As String = MakePrintString(My.Settings.register_chars, "Refund # Transactions", refundCount) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "Refunds $ Transactions", Format(refundTotal, "c")) & vbNewLine

        ' Only the dollar line is reduced by voids and refunds. For example, 500.00 approved with
        ' a 20.00 void and a 30.00 refund prints 450.00, while Total Tips and Total keep their
        ' approved-only values. The count adds the void and refund counts to the issuer counts.
        transTotal = transTotal - voidTotal - refundTotal
        Dim count As Integer = mcCount + visaCount + discCount + amexCount + otherCount + voidCount + refundCount

        ret = MakePrintString(My.Settings.register_chars, "Total # Transactions", count) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "Total $ Transactions", Format(transTotal, "c")) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "Total Tips", Format(tipTotal, "c")) & vbNewLine & _
            MakePrintString(My.Settings.register_chars, "Total", Format(total, "c")) & vbNewLine

        ' The sections print in a fixed order with a blank line between each. The totals block
        ' follows its own control sequence, and one more control sequence closes the text.
        Dim returnValue As String = uni & mcPrint & vbNewLine & visaPrint & vbNewLine & discPrint & vbNewLine & _
            amexPrint & vbNewLine & otherPrint & vbNewLine & voidPrint & vbNewLine & refundPrint & vbNewLine & _
            esc.Value & "|bC" & ret & esc.Value & "|fP"
        ' The stored transtotal is the value reduced by voids and refunds, and the void and refund
        ' figures are not stored. Values are joined into the text as strings, so they follow the
        ' current culture's number format.
        mSQL = "INSERT INTO batch_report (mctrans, mctips, mctotal, mccount, visatrans, visatips, visatotal, visacount, disctrans, disctips, disctotal, disccount, amextrans, amextips, amextotal, amexcount, othertrans, othertips, othertotal, othercount, transtotal, tiptotal, total, count)" & _
                " VALUES ('" & mcTrans & "','" & _
                mcTips & "','" & _
                mcTotal & "','" & _
                mcCount & "','" & _
                visaTrans & "','" & _
                visaTips & "','" & _
                visaTotal & "','" & _
                visaCount & "','" & _
                discTrans & "','" & _
                discTips & "','" & _
                discTotal & "','" & _
                discCount & "','" & _
                amexTrans & "','" & _
                amexTips & "','" & _
                amexTotal & "','" & _
                amexCount & "','" & _
                otherTrans & "','" & _
                otherTips & "','" & _
                otherTotal & "','" & _
                otherCount & "','" & _
                transTotal & "','" & _
                tipTotal & "','" & _
                total & "','" & _
                count & "')"
        mQuery.NonQuery(mSQL)

        Return returnValue
    End Function

    ''' <summary>
    ''' Right-justifies sPrice on a line lRecLineChars wide by filling the gap with spaces. For
    ''' example, width 40 with "Visa Tips" (9 characters) and "$12.50" (6) gives 25 spaces and
    ''' exactly 40 characters. When the two parts fill the width exactly, no space separates them,
    ''' and when they are longer the line runs past the width. The result is returned untyped.
    ''' </summary>
    Function MakePrintString(ByRef lRecLineChars As Integer, ByRef sBuf As String, ByRef sPrice As String)
        'Credit Print Function
        'lRecLineChars is the width of the printer (how many characters can be printed across a line

        'sBuf is what is going to be printed on the left of the line (EX. product description)
        'sPrice is what is going to be printed on the right of the line (EX. price)

        If lRecLineChars < Len(sBuf) + Len(sPrice) Then
            'Append sPrice to end of sBuf with no added spaces
            MakePrintString = sBuf & sPrice
        Else
            'Append sPrice to end of sBuf with added spaces to fill line
            MakePrintString = sBuf & Space$(lRecLineChars - (Len(sBuf) + Len(sPrice))) & sPrice
        End If
    End Function
End Class
