' Turns approved, unbatched credit card rows in orders_credit into two outputs. The first output
' is per-employee tip rows in employees_tips_paycheck, split by fee-group job percentages among
' staff who were clocked in at the time of each charge. The second is a printable batch report,
' also saved as one row in batch_report. Both methods select on approved = 'A' and batched = 'N',
' so they see the same rows until something outside this class changes those flags. Settings,
' counts, single values and inserts go through the shared mQuery helper, and row-by-row reads open
' their own SqlConnections. Every method writes its statements into the shared mSQL field.
Imports Microsoft.VisualBasic.Compatibility

Public Class Credit
    Private mConnString As String
    ''' <summary>
    ''' Holds the SQL text most recently assigned by any method. The Catch blocks log whatever it
    ''' holds at that moment, which can be a nested query or an INSERT rather than the statement
    ''' that actually failed.
    ''' </summary>
    Private mSQL As String
    Private mTransID As Integer
    Private mOrder As Orders
    Private mQuery As Query

    ''' <summary>
    ''' Both helpers receive the same connection string, so every query in this class runs against
    ''' one database.
    ''' </summary>
    Sub New(ByVal myConnString As String)
        mConnString = myConnString
        mOrder = New Orders(mConnString)
        mQuery = New Query(mConnString)
    End Sub

    ''' <summary>
    ''' For each approved, unbatched credit row with a tip, shares the tip among clocked-in staff by
    ''' the fee group's job percentages. The card's own user_id gets whatever is left. Nothing here
    ''' marks rows batched, so each call inserts paycheck rows again for the same transactions.
    ''' Returns False when a row or query fails, which leaves the remaining rows without tips.
    ''' </summary>
    Function EnterPaycheckTips()
        ' Used only to ask ClockInAsJob whether an employee was working a given job at a given
        ' moment.
        Dim mUser As New User(mConnString)
        Dim myFeeGroup As Integer
        ' When the fee_group setting is "D", every unbatched row is first rewritten to the default
        ' group, so the fee_group read below is then the same for all rows.
        If mQuery.GetSetting("fee_group", "settings_pos", False, "") = "D" Then
            myFeeGroup = mQuery.GetSettingNum("fee_group_default", "settings_pos")
            mSQL = "UPDATE orders_credit SET fee_group = '" & myFeeGroup & "' WHERE batched = 'N'"
            mQuery.NonQuery(mSQL)
        End If
        ' One timestamp taken before the loop, so all paycheck rows inserted by a single call
        ' share the same date value.
        Dim mDate As String = Format(Now, "yyyyMMddHHmmss")
        mSQL = "SELECT tip, fee_group, user_id, date, trans_id FROM orders_credit WHERE tip > 0 AND batched = 'N' AND approved= 'A'"
        Dim myConnection As New SqlClient.SqlConnection(mConnString)
        Try
            myConnection.Open()
            Dim myCommand As New SqlClient.SqlCommand(mSQL, myConnection)
            Dim myReader As SqlClient.SqlDataReader
            myReader = myCommand.ExecuteReader
            Dim myTipAmount As Decimal
            Dim myFeeID As Integer
            Dim myUserID As Integer
            Dim myDateStr As String
            Dim myDateCredit As DateTime
            Dim myTransID As Integer
            Dim myDateDiff As TimeSpan
            Dim myTotalSeconds As Double
            Dim myTipTotal As Decimal
            While myReader.Read
                myTipAmount = myReader.GetDecimal(0)
                ' GetValue returns Object, and assigning it to an Integer relies on implicit
                ' conversion; a NULL here throws and ends the whole run through the outer Catch.
                myFeeID = myReader.GetValue(1)
                myUserID = myReader.GetValue(2)
                myDateStr = myReader.GetString(3)
                myTransID = myReader.GetValue(4)
                ' Expects the date column as yyyyMMddHHmm... with at least 12 characters and turns
                ' it into "MM/dd/yyyy HH:mm" for DateTime.Parse under the invariant culture. Seconds
                ' are dropped. A shorter string throws here, and the outer Catch then stops every
                ' remaining row and returns False.
                myDateStr = myDateStr.ToString.Substring(4, 2) & "/" & myDateStr.ToString.Substring(6, 2) & "/" & myDateStr.ToString.Substring(0, 4) & " " & _
                    myDateStr.ToString.Substring(8, 2) & ":" & myDateStr.ToString.Substring(10, 2)
                myDateCredit = DateTime.Parse(myDateStr, System.Globalization.CultureInfo.InvariantCulture)
                ' Converting 1970-01-01 with ToLocalTime shifts the epoch by the local UTC offset.
                ' The difference is then the Unix seconds of the charge's wall-clock time; with an
                ' offset of -5 h the epoch becomes 1969-12-31 19:00, and 00:00 local on 1970-01-02
                ' gives 86400 + 18000 = 104400 seconds. That value is the moment ClockInAsJob
                ' tests.
                myDateDiff = myDateCredit - New DateTime(1970, 1, 1, 0, 0, 0, 0).ToLocalTime()
                myTotalSeconds = myDateDiff.TotalSeconds

                ' Split rows with group_job 0 are excluded, so a group whose only rows have job 0
                ' behaves as having no split.
                mSQL = "SELECT group_job, percentage FROM fee_groups_split WHERE group_job <> 0 AND group_id = " & myFeeID
                ' The same query is run once just to count rows. With no split rows, the else
                ' branch gives the whole tip to the card's user_id.
                If mQuery.NumRows(mSQL) <> 0 Then
                    myTipTotal = 0

                    ' A second connection is opened because the outer reader keeps myConnection
                    ' busy until it is closed. Each nested query below opens its own connection
                    ' for the same reason.
                    Dim myConnection3 As New SqlClient.SqlConnection(mConnString)
                    Try
                        myConnection3.Open()
                        Dim myCommand3 As New SqlClient.SqlCommand(mSQL, myConnection3)
                        Dim myReader3 As SqlClient.SqlDataReader
                        myReader3 = myCommand3.ExecuteReader
                        While myReader3.Read
                            Dim myJobID As Integer = myReader3.GetValue(0)
                            Dim myPercentage As Integer = myReader3.GetValue(1)
                            ' Integer division with / yields a Double, so the job's share is tip
                            ' times percentage over 100; a 20.00 tip at 30 percent gives 6.00.
                            Dim myTipSplit As Decimal = myTipAmount * (myPercentage / 100)
                            ' Counts employees in this job who were clocked in at the charge time;
                            ' it becomes the divisor for each person's share.
                            Dim x As Integer = 0
                            mSQL = "SELECT employee_id FROM employees WHERE active = 'Y' AND employee_id IN (SELECT employee_id FROM employees_employee2job WHERE job_id = " & myJobID & ")"
                            Dim myConnection4 As SqlClient.SqlConnection
                            Dim myCommand4 As SqlClient.SqlCommand
                            Dim myReader4 As SqlClient.SqlDataReader
                            Try
                                myConnection4 = New SqlClient.SqlConnection(mConnString)
                                myConnection4.Open()
                                myCommand4 = New SqlClient.SqlCommand(mSQL, myConnection4)
                                myReader4 = myCommand4.ExecuteReader
                                ' This first pass only counts. A failure here is logged and
                                ' rethrown, which ends the run and makes the method return False.
                                While myReader4.Read
                                    If mUser.ClockInAsJob(myReader4.GetValue(0), myTotalSeconds, myJobID) Then
                                        x = x + 1
                                    End If
                                End While
                                myReader4.Close()
                                myCommand4.Dispose()
                                myConnection4.Close()
                                myConnection4.Dispose()
                            Catch ex As Exception
                                ErrorLog.AppEventLog(ex, mSQL)
                                myConnection4.Dispose()
                                Throw
                            End Try
                            ' The second pass re-reads the same employees and repeats the clock-in
                            ' test, inserting myTipSplit / x for each match. With a 6.00 share and
                            ' x = 4, each row gets 1.50. When x is 0 the job's share is not
                            ' inserted and stays in the remainder.
                            If x > 0 Then
                                mSQL = "SELECT employee_id FROM employees WHERE active = 'Y' AND employee_id IN (SELECT employee_id FROM employees_employee2job WHERE job_id = " & myJobID & ")"
                                Try
                                    myConnection4 = New SqlClient.SqlConnection(mConnString)
                                    myConnection4.Open()
                                    myCommand4 = New SqlClient.SqlCommand(mSQL, myConnection4)
                                    myReader4 = myCommand4.ExecuteReader
                                    While myReader4.Read
                                        If mUser.ClockInAsJob(myReader4.GetValue(0), myTotalSeconds, myJobID) Then
                                            ' mSQL is overwritten here while myReader4 is still
                                            ' reading. The reader already holds its command, so
                                            ' the loop continues, but the Catch below logs the
                                            ' INSERT text instead.
                                            mSQL = "INSERT INTO employees_tips_paycheck (credit_trans, date, employee_id, tip_amount, fee_group) " &
                                                   "VALUES ('" & myTransID & "','" & mDate & "','" & myReader4.GetValue(0) & "','" & (myTipSplit / x) & "','" & myFeeID & "')"
                                            mQuery.NonQuery(mSQL)
                                            myTipTotal = myTipTotal + (myTipSplit / x)
                                        End If
                                    End While
                                    myReader4.Close()
                                    myCommand4.Dispose()
                                    myConnection4.Close()
                                    myConnection4.Dispose()
                                Catch ex As Exception
                                    ErrorLog.AppEventLog(ex, mSQL)
                                    myConnection4.Dispose()
                                End Try
                            End If
                        End While
                        myReader3.Close()
                        myCommand3.Dispose()
                        myConnection3.Close()
                        myConnection3.Dispose()
                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, mSQL)
                        myConnection3.Dispose()
                        Throw
                    End Try
                    ' The card's user gets the tip minus everything handed out. With a 20.00 tip,
                    ' jobs at 30 and 20 percent, 4 staff in the first job and none in the second:
                    ' 6.00 goes out as 4 × 1.50, and 14.00 goes to the card's user. Percentages
                    ' summing above 100 make this remainder negative.
                    mSQL = "INSERT INTO employees_tips_paycheck (credit_trans, date, employee_id, tip_amount, fee_group) " &
                           "VALUES ('" & myTransID & "','" & mDate & "','" & myUserID & "','" & (myTipAmount - myTipTotal) & "','" & myFeeID & "')"
                Else
                    mSQL = "INSERT INTO employees_tips_paycheck (credit_trans, date, employee_id, tip_amount, fee_group) " &
                              "VALUES ('" & myTransID & "','" & mDate & "','" & myUserID & "','" & myTipAmount & "','" & myFeeID & "')"
                End If
                ' One row for the card's user is inserted for every transaction, even when the
                ' remainder is 0.
                mQuery.NonQuery(mSQL)
            End While
            myReader.Close()
            myCommand.Dispose()
            myConnection.Close()
            myConnection.Dispose()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, mSQL)
            myConnection.Dispose()
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns the report as a string containing printer escape sequences, after saving its totals
    ''' into batch_report. textMsg only controls whether an extra notice is printed.
    ''' </summary>
    Function CreateBatchReport(ByVal textMsg As String)
        'MasterCard Report
        mSQL = "SELECT SUM(amount) AS total, SUM(tip) AS tip, COUNT(*) AS count FROM orders_credit " & _
               "WHERE approved = 'A' AND batched = 'N' AND (UPPER(issuer) = 'MC' OR UPPER(issuer) = 'M/C')"
        Dim myMCTrans As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim myMCTips As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim myMCCount As Integer = mQuery.SelectInteger(mSQL, 2)
        ' Despite the variable name, this is amount plus tip for the issuer; the same pattern
        ' holds for each issuer below.
        Dim myMCTotalTips As Decimal = myMCTrans + myMCTips

        'Visa Report
        mSQL = "SELECT SUM(amount) AS total, SUM(tip) AS tip, COUNT(*) AS count FROM orders_credit " & _
               "WHERE approved = 'A' AND batched = 'N' AND UPPER(issuer) = 'VISA'"
        Dim myVisaTrans As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim myVisaTips As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim myVisaCount As Integer = mQuery.SelectInteger(mSQL, 2)
        Dim myVisaTotalTips As Decimal = myVisaTrans + myVisaTips

        'Discover Report
        mSQL = "SELECT SUM(amount) AS total, SUM(tip) AS tip, COUNT(*) AS count FROM orders_credit " & _
               "WHERE approved = 'A' AND batched = 'N' AND (UPPER(issuer) = 'DISC' OR UPPER(issuer) = 'DCVR')"
        Dim myDiscTrans As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim myDiscTips As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim myDiscCount As Integer = mQuery.SelectInteger(mSQL, 2)
        Dim myDiscTotalTips As Decimal = myDiscTrans + myDiscTips

        'American Express Report
        mSQL = "SELECT SUM(amount) AS total, SUM(tip) AS tip, COUNT(*) AS count FROM orders_credit " & _
               "WHERE approved = 'A' AND batched = 'N' AND UPPER(issuer) = 'AMEX'"
        Dim myAmexTrans As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim myAmexTips As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim myAmexCount As Integer = mQuery.SelectInteger(mSQL, 2)
        Dim myAmexTotalTips As Decimal = myAmexTrans + myAmexTips

        'Other Report
        mSQL = "SELECT SUM(amount) AS total, SUM(tip) AS tip, COUNT(*) AS count FROM orders_credit " & _
               "WHERE approved = 'A' AND batched = 'N' AND giftcard = 'N' AND (UPPER(issuer) = 'UNKN' OR issuer = '')"
        Dim myOtherTrans As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim myOtherTips As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim myOtherCount As Integer = mQuery.SelectInteger(mSQL, 2)
        Dim myOtherTotalTips As Decimal = myOtherTrans + myOtherTips


        'Total Report
        mSQL = "SELECT SUM(amount + tip) AS total, SUM(amount) AS trans, SUM(tip) AS tip FROM orders_credit WHERE approved = 'A' AND batched = 'N'"
        ' The column order in the query is total, trans, tip, so indexes 1, 2 and 0 map to
        ' transactions, tips and grand total.
        Dim myTransTotal As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim myTipTotal As Decimal = mQuery.SelectDecimal(mSQL, 2)
        Dim myTransTipTotal As Decimal = mQuery.SelectDecimal(mSQL, 0)

        'Void Report
        mSQL = "SELECT SUM(amount) AS total FROM orders_credit WHERE approved = 'V' AND batched = 'N'"
        ' Voids and refunds are matched by the approved code ('V' or 'R') with no issuer filter,
        ' so they fall outside every issuer section above.
        Dim myVoidsTotal As Decimal = mQuery.SelectDecimal(mSQL, 0)
        mSQL = "SELECT COUNT(*) AS count FROM orders_credit WHERE approved = 'V' AND batched = 'N'"
        Dim myVoidCount As Integer = mQuery.SelectInteger(mSQL, 0)

        'Refund Report
        mSQL = "SELECT SUM(amount) AS total FROM orders_credit WHERE approved = 'R' AND batched = 'N'"
        Dim myRefundTotal As Decimal = mQuery.SelectDecimal(mSQL, 0)
        mSQL = "SELECT COUNT(*) AS count FROM orders_credit WHERE approved = 'R' AND batched = 'N'"
        Dim myRefundCount As Integer = mQuery.SelectInteger(mSQL, 0)

        ' A one-character string holding ESC (27), used as the prefix of the printer control
        ' sequences embedded in the message.
        Dim esc As New VB6.FixedLengthString(1)
        Dim myDate As String = Format(Now, "g")
        esc.Value = Chr(27)

        Dim mUsrMsg As String = esc.Value & "|cA" & esc.Value & "|4CBatch Report" & vbCrLf & vbCrLf & esc.Value & "|N" & myDate & vbCrLf & vbCrLf

        ' The notice is added only on an exact match of this text; any other value, including an
        ' empty string, leaves the report without it.
        If textMsg = "TRANSACTIONS ARE READY TO BATCH IN EPAY ADMIN" Then
            mUsrMsg = mUsrMsg & "** TRANSACTIONS ARE READY **" & vbCrLf & "** TO BATCH IN EPAY ADMIN **" & vbCrLf & vbCrLf
        End If

        ' Counts are passed into a String parameter by implicit conversion. The width actually
        ' applied comes from the receipt_chars setting read inside MakePrintString.
        Dim myMCStr As String = MakePrintString(My.Settings.register_chars, "MasterCard # Transactions", myMCCount) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "MasterCard $ Transactions", Format(myMCTrans, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "MasterCard Tips", Format(myMCTips, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "MasterCard Total", Format(myMCTotalTips, "c")) & vbCrLf

        Dim myVisaStr As String = MakePrintString(My.Settings.register_chars, "Visa # Transactions", myVisaCount) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Visa $ Transactions", Format(myVisaTrans, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Visa Tips", Format(myVisaTips, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Visa Total", Format(myVisaTotalTips, "c")) & vbCrLf

        Dim myDiscStr As String = MakePrintString(My.Settings.register_chars, "Discover # Transactions", myDiscCount) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Discover $ Transactions", Format(myDiscTrans, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Discover Tips", Format(myDiscTips, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Discover Total", Format(myDiscTotalTips, "c")) & vbCrLf

        Dim myAmexStr As String = MakePrintString(My.Settings.register_chars, "American Express # Transactions", myAmexCount) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "American Express $ Transactions", Format(myAmexTrans, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "American Express Tips", Format(myAmexTips, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "American Express Total", Format(myAmexTotalTips, "c")) & vbCrLf

        Dim myOtherStr As String = MakePrintString(My.Settings.register_chars, "Other # Transactions", myOtherCount) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Other $ Transactions", Format(myOtherTrans, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Other Tips", Format(myOtherTips, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Other Total", Format(myOtherTotalTips, "c")) & vbCrLf

        Dim myVoidStr As String = MakePrintString(My.Settings.register_chars, "Void # Transactions", myVoidCount) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Void $ Transactions", Format(myVoidsTotal, "c")) & vbCrLf

        Dim myRefundStr As String = MakePrintString(My.Settings.register_chars, "Refund # Transactions", myRefundCount) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Refunds $ Transactions", Format(myRefundTotal, "c")) & vbCrLf

        ' Refunds come off the transaction total and the grand total but not the tip total. With
        ' trans 500, tips 80, total 580 and refunds 30, the report shows 470, 80 and 550.
        myTransTotal = myTransTotal - myRefundTotal
        ' The count adds every section, including voids and refunds. Approved rows outside the
        ' listed issuers are in the dollar totals but not in this count.
        Dim myTotalCount As Integer = (myMCCount + myVisaCount + myDiscCount + myAmexCount + myOtherCount + myVoidCount + myRefundCount)
        myTransTipTotal = myTransTipTotal - myRefundTotal

        Dim myTotalStr As String = MakePrintString(My.Settings.register_chars, "Total # Transactions", myTotalCount) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Total $ Transactions", Format(myTransTotal, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Total Tips", Format(myTipTotal, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Total", Format(myTransTipTotal, "c")) & vbCrLf

        'Message to the user on the screen
        mUsrMsg = mUsrMsg & myMCStr & vbCrLf & myVisaStr & vbCrLf & myDiscStr & vbCrLf & myAmexStr & vbCrLf & _
                  myOtherStr & vbCrLf & myVoidStr & vbCrLf & myRefundStr & vbCrLf & _
                  esc.Value & "|bC" & myTotalStr & esc.Value & "|fP"

        ' Stores the per-issuer figures and the refund-adjusted totals under a yyyyMMddHHmmss
        ' timestamp. Void and refund figures are not stored as separate columns.
        mSQL = "INSERT INTO batch_report " &
                  "(date, mctrans, mctips, mctotal, mccount, " & _
                  "visatrans, visatips, visatotal, visacount, " & _
                  "disctrans, disctips, disctotal, disccount, " & _
                  "amextrans, amextips, amextotal, amexcount, " & _
                  "othertrans, othertips, othertotal, othercount, " & _
                  "transtotal, tiptotal, total, count) " & _
                  "VALUES ('" & Format(Now, "yyyyMMddHHmmss") & "','" & myMCTrans & "','" & _
                  myMCTips & "','" & myMCTotalTips & "','" & myMCCount & "','" & myVisaTrans & "','" & _
                  myVisaTips & "','" & myVisaTotalTips & "','" & myVisaCount & "','" & _
                  myDiscTrans & "','" & myDiscTips & "','" & myDiscTotalTips & "','" & myDiscCount & "','" & _
                  myAmexTrans & "','" & myAmexTips & "','" & myAmexTotalTips & "','" & myAmexCount & "','" & _
                  myOtherTrans & "','" & myOtherTips & "','" & myOtherTotalTips & "','" & myOtherCount & "','" & _
                  myTransTotal & "','" & myTipTotal & "','" & myTransTipTotal & "','" & myTotalCount & "')"
        mQuery.NonQuery(mSQL)
        ' The same string serves as the on-screen message and the printable report.
        Return mUsrMsg

    End Function

    ''' <summary>
    ''' Left-aligns the label and right-aligns the value at the receipt_chars width by inserting
    ''' spaces between them. At width 40, "Visa Tips" (9) and "$12.50" (6) get 25 spaces. If the two
    ''' together are wider than the setting, they are joined with no space, and the line runs past
    ''' the width.
    ''' </summary>
    Function MakePrintString(ByRef lRecLineChars As Integer, ByRef sBuf As String, ByRef sPrice As String)
        Dim myReturn As String
        If (mQuery.GetSettingNum("receipt_chars", "settings_pos") < Len(sBuf) + Len(sPrice)) Then
            myReturn = sBuf & sPrice
        Else
            myReturn = sBuf & Space(mQuery.GetSettingNum("receipt_chars", "settings_pos") - (Len(sBuf) + Len(sPrice))) & sPrice
        End If
        Return myReturn
    End Function


End Class
