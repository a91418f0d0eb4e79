' Runs the point-of-sale end-of-day close once, when the form's timer first fires. It clears the
' per-day lookup and sequence tables. It closes each open till and each open server bank, builds
' their summaries and prints them. It then records an end_of_day row, builds and prints the
' enabled reports, and writes the day's expected and actual deposit totals into tills_deposits.
' Finally it marks the day's open rows as closed. The helper objects and the SQL, connection,
' command and reader fields are shared scratch state that each step overwrites in turn.
Imports System.Data.SqlClient
Public Class frmEndofDay

    ''' <summary>
    ''' Every helper object gets its connection string from returnConnStr. Query runs the SQL text
    ''' built in EndOfDay, and Order, Printers and Till build, print and close the reports and
    ''' tills.
    ''' </summary>
    Dim Query As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    ''' <summary>
    ''' Stored in the end_of_day row and passed to the sales and hourly report builders.
    ''' </summary>
    Dim managerID As Integer
    Dim Order As New MELRATRA.Orders(MELRATRA.Security.returnConnStr(""))
    ''' <summary>
    ''' Reused scratch text: each step overwrites it before running, so no earlier value is ever
    ''' read again.
    ''' </summary>
    Dim SQL As String
    Dim Printers As New MELRATRA.Printer(MELRATRA.Security.returnConnStr(""))
    ''' <summary>
    ''' Each reader loop replaces this with a new connection before opening it, so the instance
    ''' created here is not the one used.
    ''' </summary>
    Dim myConn As New SqlConnection(MELRATRA.Security.returnConnStr(""))
    Dim myCommand As SqlCommand
    Dim myReader As SqlDataReader
    Dim Till As New MELRATRA.Tills(MELRATRA.Security.returnConnStr(""))
    Dim chars As Integer = 42
    ''' <summary>
    ''' Must be assigned before EndOfDay runs, because each till and server iteration writes
    ''' formMain.feeGroup and then reads it back.
    ''' </summary>
    Public formMain As frmMain

    ''' <summary>
    ''' Applies the login form's background and theme and keeps the manager id. No closing work
    ''' starts here; EndOfDay runs from the Timer1 tick.
    ''' </summary>
    Public Sub New(ByVal manID As Integer)

        ' This call is required by the designer.
        InitializeComponent()
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        managerID = manID
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Report variables start as Nothing, and only those whose setting is "Y" get text. If a
    ''' fee-group prompt is declined, the method returns early with DialogResult Cancel. By then the
    ''' per-day tables are already cleared and the earlier tills are closed.
    ''' </summary>
    Private Sub EndOfDay()
        Dim SalesReport As String
        Dim EmpCompReport As String
        Dim ManCompReport As String
        Dim CouponReport As String
        Dim PreReport As String
        Dim ManRemovalReport As String
        Dim EmpRemovalReport As String
        Dim HourlySalesReport As String
        Dim CatReport As String
        Dim CompReport As String
        Dim AccountReport As String
        Dim LaborReport As String
        Dim FeeReport As String
        Dim PayOutReport As String
        Dim TillReport As String
        Dim ServReport As String
        Dim UniqueID As Integer

        ' These deletes run first, before any till is closed, so they still happen if the method
        ' later returns early or a loop fails.
        SQL = "DELETE FROM printer_receipts"
        Query.NonQuery(SQL)
        SQL = "DELETE FROM orders_numbers"
        Query.NonQuery(SQL)
        SQL = "DELETE FROM orders_lookup"
        Query.NonQuery(SQL)
        SQL = "DELETE FROM notifications"
        Query.NonQuery(SQL)
        ' Unlike DELETE, TRUNCATE TABLE also restarts any identity seed on the table.
        SQL = "TRUNCATE TABLE orders_kitchen_id"
        Query.NonQuery(SQL)
        SQL = "TRUNCATE TABLE orders_kitchen_sequence"
        Query.NonQuery(SQL)
        ' Resets the quick report counter for the new day.
        SQL = "UPDATE settings_pos SET quick_report_times = 0"
        Query.NonQuery(SQL)
        SQL = "SELECT MAX(unique_id) FROM orders_unique"
        ' SelectInteger runs the MAX query held in SQL while the DELETE text is being built, so
        ' only the highest row survives. With unique_id values 5, 6 and 9, this becomes DELETE ...
        ' WHERE unique_id < 9 and leaves row 9.
        SQL = "DELETE FROM orders_unique WHERE unique_id < " & Query.SelectInteger(SQL, 0)
        Query.NonQuery(SQL)
        SQL = "SELECT MAX(order_id) FROM orders_id"
        ' Same two-step pattern: keeps only the highest order_id.
        SQL = "DELETE FROM orders_id WHERE order_id < " & Query.SelectInteger(SQL, 0)
        Query.NonQuery(SQL)
        SQL = "SELECT MAX(invoice_id) FROM orders_invoice"
        ' Same two-step pattern: keeps only the highest invoice_id.
        SQL = "DELETE FROM orders_invoice WHERE invoice_id < " & Query.SelectInteger(SQL, 0)
        Query.NonQuery(SQL)

        'Sets Printer Cutters
        Dim esc As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        ' Character 27 is ESC. It is later prefixed to "|fP" to form the cut command sent after
        ' the reports.
        esc.Value = ChrW(27)

        ' SafeStart and SafeEnd, and the deposit figures below, are filled only in the deposit
        ' section near the end.
        Dim SafeStart As Decimal
        Dim SafeEnd As Decimal
        Dim CashDeposit As Decimal
        Dim CreditDeposit As Decimal
        Dim ChequeDeposit As Decimal
        Dim GiftcardDeposit As Decimal

        'Close Tills
        'Server connection
        SQL = "SELECT till_id, terminal, employee_id, register_id FROM tills_register WHERE status = 'O'"
        Try
            ' Reader columns: 0 till_id, 1 terminal, 2 employee_id, 3 register_id.
            myConn = New SqlConnection(MELRATRA.Security.returnConnStr(""))
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            While myReader.Read()

                'Fee Report 
                If Query.GetSetting("fee_group", "settings_pos", False, "") = "Y" Then
                    ' With fee_group "Y", a prompt titled with the terminal opens for each open
                    ' till. formMain is handed to the dialog, and formMain.feeGroup is then read
                    ' for that till's report.
                    Using frmFeeGroup As New frmFeeGroup("Register Terminal " + myReader.GetString(1))
                        frmFeeGroup.formMain = formMain
                        ' Any result other than OK aborts the whole close. The reader and
                        ' connection are released, the form returns Cancel, and every later step
                        ' is skipped. Tills closed in earlier iterations stay closed.
                        If frmFeeGroup.ShowDialog <> Windows.Forms.DialogResult.OK Then
                            myReader.Close()
                            myCommand.Dispose()
                            myConn.Close()
                            myConn.Dispose()
                            Me.DialogResult = Windows.Forms.DialogResult.Cancel
                            Me.Close()
                            Return
                        End If
                    End Using
                ElseIf Query.GetSetting("fee_group", "settings_pos", False, "") = "D" Then
                    ' "D" uses the configured default fee group for every till without prompting.
                    formMain.feeGroup = Query.GetSettingNum("fee_group_default", "settings_pos")
                Else
                    ' Any other setting value clears the fee group before the report is built.
                    formMain.feeGroup = Nothing
                End If

                Dim current As String
                ' The close stamp is yyyyMMddHHmmss text, so 14:05:09 ends in "140509".
                current = Format(Now(), "yyyyMMddHHmmss")
                ' The register row is marked closed by till_id first, and then Till.CloseTill runs
                ' for the same id.
                SQL = "UPDATE tills_register SET status = 'C', close_date = '" + current & "' WHERE till_id = '" & myReader.GetValue(0) & "'"
                Query.NonQuery(SQL)
                Till.CloseTill(myReader.GetValue(0))

                ' The arguments are not in column order: terminal, register_id, employee_id, the
                ' width value, till_id, then the fee group. TillReport starts as Nothing, which VB
                ' string concatenation treats as empty text.
                TillReport &= Till.CloseTillReport(myReader.GetValue(1), myReader.GetValue(3), myReader.GetValue(2), chars, myReader.GetValue(0), formMain.feeGroup)

            End While
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()
        Catch ex As Exception
            ' After the error message, the method continues with the remaining steps, using
            ' whatever summaries were built before the failure.
            myConn.Dispose()
            Using frmDialog As New frmDialog("Error: " & ex.Message)
                frmDialog.ShowDialog()
            End Using
        End Try

        'Prints Till Summary Report
        If Query.GetSetting("print_close_till", "settings_pos", False, "") = "Y" Then
            ' The till summaries print only when print_close_till is "Y"; they are built either
            ' way.
            Printers.Print(My.Settings.station_printer, TillReport, My.Settings.terminal, "", "N", 0)
        End If

        'Print's Server's Report
        ServReport = ""

        ' GROUP BY yields one row per employee, even when that employee has several open bank
        ' rows.
        SQL = "SELECT employee_id FROM tills_employees WHERE status = 'O' GROUP BY employee_id"

        Try
            myConn = New SqlConnection(MELRATRA.Security.returnConnStr(""))
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            While myReader.Read()

                'Fee Report 
                If Query.GetSetting("fee_group", "settings_pos", False, "") = "Y" Then
                    ' The server's display name is decrypted in SQL from fname and lname. It is
                    ' used only as the prompt title.
                    SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & myReader.GetValue(0)
                    Using frmFeeGroup As New frmFeeGroup("Server: " + Query.SelectString(SQL, 0))
                        frmFeeGroup.formMain = formMain
                        ' A declined prompt aborts exactly as in the till loop. Tills are already
                        ' closed at this point, and no end_of_day row exists yet.
                        If frmFeeGroup.ShowDialog <> Windows.Forms.DialogResult.OK Then
                            myReader.Close()
                            myCommand.Dispose()
                            myConn.Close()
                            myConn.Dispose()
                            Me.DialogResult = Windows.Forms.DialogResult.Cancel
                            Me.Close()
                            Return
                        End If
                    End Using
                ElseIf Query.GetSetting("fee_group", "settings_pos", False, "") = "D" Then
                    formMain.feeGroup = Query.GetSettingNum("fee_group_default", "settings_pos")
                Else
                    formMain.feeGroup = Nothing
                End If

                ' Appends this server's report to ServReport using the fee group just chosen.
                ServReport &= Order.CreateServerReport(myReader.GetValue(0), formMain.feeGroup)

            End While
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()
        Catch ex As Exception
            myConn.Dispose()
            Using frmDialog As New frmDialog("Error: " & ex.Message)
                frmDialog.ShowDialog()
            End Using
        End Try
        ' Both settings must be "Y". VB's And is not short-circuiting, so both GetSetting calls
        ' always run.
        If Query.GetSetting("print_server_close", "settings_pos", False, "") = "Y" And Query.GetSetting("print_banks_eod", "settings_pos", False, "") = "Y" Then
            Printers.Print(My.Settings.station_printer, ServReport, My.Settings.terminal, "", "N", 0)
        End If

        'create an end of day record number
        SQL = "INSERT INTO end_of_day (manager_id, date) VALUES ('" & managerID & "','" & Format(Now(), "yyyyMMddHHmmss") & "')"
        ' The close is stamped in the same yyyyMMddHHmmss layout as the till close dates.
        Query.NonQuery(SQL)
        SQL = "SELECT MAX(id) FROM end_of_day"
        ' The highest id is taken as this run's record. That holds only if no other end_of_day
        ' insert lands between the two statements.
        UniqueID = Query.SelectInteger(SQL, 0)


        'Create reports
        If Query.GetSetting("eod_print", "settings_pos", False, "") = "Y" Then
            ' UniqueID ties the report to this close. Each report that needs it gets its own
            ' hourlyDataCalculator built from the same id.
            SalesReport = Order.CreateEndOfDayReport(managerID, My.Settings.dot_matix, New hourlyDataCalculator(MELRATRA.Security.returnConnStr(""), UniqueID))
        End If

        If Query.GetSetting("eod_hourly", "settings_pos", False, "") = "Y" Then
            ' The hourly, coupon, comp detail, account, fee and labor builders take no end_of_day
            ' id.
            HourlySalesReport = Order.CreateEndOfDayReportHourly(managerID)
        End If

        If Query.GetSetting("eod_comp_mgr", "settings_pos", False, "") = "Y" Then
            ManCompReport = Order.CreateManagerCompReport(New hourlyDataCalculator(MELRATRA.Security.returnConnStr(""), UniqueID))
        End If

        If Query.GetSetting("eod_comp_emp", "settings_pos", False, "") = "Y" Then
            EmpCompReport = Order.CreateEmployeeCompReport(New hourlyDataCalculator(MELRATRA.Security.returnConnStr(""), UniqueID))
        End If

        If Query.GetSetting("eod_coup", "settings_pos", False, "") = "Y" Then
            CouponReport = Order.CreateCoupReport
        End If

        If Query.GetSetting("eod_pre", "settings_pos", False, "") = "Y" Then
            PreReport = Order.CreateEmpPreRemovalReport(New hourlyDataCalculator(MELRATRA.Security.returnConnStr(""), UniqueID))
        End If

        If Query.GetSetting("eod_remove_mgr", "settings_pos", False, "") = "Y" Then
            ManRemovalReport = Order.CreateManagerRemovalReport(New hourlyDataCalculator(MELRATRA.Security.returnConnStr(""), UniqueID))
        End If

        If Query.GetSetting("eod_remove_emp", "settings_pos", False, "") = "Y" Then
            EmpRemovalReport = Order.CreateEmpRemovalReport(New hourlyDataCalculator(MELRATRA.Security.returnConnStr(""), UniqueID))
        End If

        If Query.GetSetting("eod_cat", "settings_pos", False, "") = "Y" Then
            CatReport = Order.CreateCategoryReport(New hourlyDataCalculator(MELRATRA.Security.returnConnStr(""), UniqueID))
        End If

        If Query.GetSetting("eod_comp", "settings_pos", False, "") = "Y" Then
            CompReport = Order.CreateCompDetail
        End If

        If Query.GetSetting("eod_account", "settings_pos", False, "") = "Y" Then
            AccountReport = Order.CreateAccountDetail
        End If

        If Query.GetSetting("eod_fee", "settings_pos", False, "") = "Y" Then
            FeeReport = Order.CreateFeeGroupReport
        End If

        If Query.GetSetting("eod_labor", "settings_pos", False, "") = "Y" Then
            LaborReport = Order.CreateJobCategoryReport
        End If

        If Query.GetSetting("eod_pay_outs", "settings_pos", False, "") = "Y" Then
            PayOutReport = Order.CreatePayOutReport
        End If

        'Prints reports
        Dim bolPrintEOD As Boolean = True

        ' When the prompt is enabled, any answer other than Yes skips all printing, including the
        ' cut command. The reports have still been built, and every later step still runs.
        If (Query.GetSetting("endofday_print_prompt", "settings_pos", False, "") = "Y") Then
            Using frm As New frmConfirm("Print End of Day?", False, "", "")
                If frm.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                    bolPrintEOD = False
                End If
            End Using
        End If

        If bolPrintEOD Then
            ' Reports print in this fixed order to the station printer, followed by the cut
            ' command.
            Printers.Print(My.Settings.station_printer, SalesReport, My.Settings.terminal, "", "N", 0)
            Printers.Print(My.Settings.station_printer, HourlySalesReport, My.Settings.terminal, "", "N", 0)
            Printers.Print(My.Settings.station_printer, ManCompReport, My.Settings.terminal, "", "N", 0)
            Printers.Print(My.Settings.station_printer, EmpCompReport, My.Settings.terminal, "", "N", 0)
            Printers.Print(My.Settings.station_printer, PreReport, My.Settings.terminal, "", "N", 0)
            Printers.Print(My.Settings.station_printer, ManRemovalReport, My.Settings.terminal, "", "N", 0)
            Printers.Print(My.Settings.station_printer, EmpRemovalReport, My.Settings.terminal, "", "N", 0)
            Printers.Print(My.Settings.station_printer, CouponReport, My.Settings.terminal, "", "N", 0)
            Printers.Print(My.Settings.station_printer, CatReport, My.Settings.terminal, "", "N", 0)
            Printers.Print(My.Settings.station_printer, LaborReport, My.Settings.terminal, "", "N", 0)
            Printers.Print(My.Settings.station_printer, FeeReport, My.Settings.terminal, "", "N", 0)
            Printers.Print(My.Settings.station_printer, AccountReport, My.Settings.terminal, "", "N", 0)
            Printers.Print(My.Settings.station_printer, CompReport, My.Settings.terminal, "", "N", 0)
            Printers.Print(My.Settings.station_printer, PayOutReport, My.Settings.terminal, "", "N", 0)

            'Cut
            Printers.Print(My.Settings.station_printer, esc.Value & "|fP", My.Settings.terminal, "", "N", 0)
        End If

        'Deposit Stuff
        If Query.GetSetting("deposit_auto_log", "settings_pos", False, "") = "Y" Then
            ' deposit_auto_log "Y" records the expected totals as the actual amounts too. The
            ' other branch takes actual amounts from the open deposit row.
            Dim bln As Integer
            Dim checkdate As String
            ' Picks the business date by comparing HHmmss text with report_time as strings, which
            ' matches time order only when both are six digits. With report_time "040000", a close
            ' at 02:30 ("023000") is dated the previous day, and a close at 23:10 ("231000") is
            ' dated today.
            If Format(Now(), "HHmmss") > Query.GetSetting("report_time", "settings_pos", False, "") Then
                checkdate = Format(Now(), "yyyyMMdd")
            Else
                checkdate = Format(Now().AddDays(-1), "yyyyMMdd")
            End If
            Dim CashTotal As Decimal
            Dim CreditTotal As Decimal
            Dim ChequeTotal As Decimal
            Dim GiftCardTotal As Decimal
            ' Cash is taken net of card, cheque and gift card tips, while the other tenders
            ' include their tips. The open rows of tills_register_trans and tills_employees are
            ' summed together, so these reads must run before those tables are closed below.
            SQL = "SELECT SUM(cash_paid - credit_tips - check_tips - giftcard_tips), SUM(credit_paid + credit_tips), SUM(check_paid + check_tips), SUM(giftcard_paid + giftcard_tips) FROM tills_register_trans WHERE eod_status = 'O'"
            CashTotal = Query.SelectDecimal(SQL, 0)
            CreditTotal = Query.SelectDecimal(SQL, 1)
            ChequeTotal = Query.SelectDecimal(SQL, 2)
            GiftCardTotal = Query.SelectDecimal(SQL, 3)
            SQL = "SELECT SUM(cash_paid - credit_tips - check_tips - giftcard_tips), SUM(credit_paid + credit_tips), SUM(check_paid + check_tips), SUM(giftcard_paid + giftcard_tips) FROM tills_employees WHERE eod_status = 'O'"
            CashTotal += Query.SelectDecimal(SQL, 0)
            CreditTotal += Query.SelectDecimal(SQL, 1)
            ChequeTotal += Query.SelectDecimal(SQL, 2)
            GiftCardTotal += Query.SelectDecimal(SQL, 3)
            ' The newest tills_deposits row decides between insert, overwrite and gap filling.
            SQL = "SELECT TOP 1 date, safe_start, safe_end FROM tills_deposits ORDER BY date DESC "
            'create new entry if no safe data
            If Query.NumRows(SQL) = 0 Then
                ' First row ever: expected and actual columns both get the computed totals.
                SQL = "INSERT INTO tills_deposits (date, exp_cash, exp_credit, exp_check, exp_giftcard, act_cash, act_credit, act_check, act_giftcard) VALUES ('" & checkdate & "'," & CStr(CashTotal) & "," & CStr(CreditTotal) & "," & CStr(ChequeTotal) & "," & CStr(GiftCardTotal) & "," & CStr(CashTotal) & "," & CStr(CreditTotal) & "," & CStr(ChequeTotal) & "," & CStr(GiftCardTotal) & ")"
                Query.NumRows(SQL)
            Else
                Dim recdate As String
                Dim OriginalDate As Date

                'do we overwrite today
                SafeStart = Query.SelectDecimal(SQL, 1)
                ' The latest row's safe values are carried into any filler days inserted below.
                SafeEnd = Query.SelectDecimal(SQL, 2)
                recdate = Query.SelectString(SQL, 0)
                ' The stored date is yyyyMMdd text, parsed in that exact layout, so the result does
                ' not depend on the machine's regional settings. recdate must hold at least eight characters.
                OriginalDate = Date.ParseExact(recdate.Substring(0, 8), "yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture)
                ' When the newest row already has the business date, that row's totals are
                ' overwritten instead of adding a new one.
                If checkdate = Format(OriginalDate, "yyyyMMdd") Then
                    SQL = "UPDATE tills_deposits SET ori_cash = " & CStr(CashTotal) & ", exp_cash = " & CStr(CashTotal) & ", exp_credit = " & CStr(CreditTotal) & ", exp_check = " & CStr(ChequeTotal) & ", exp_giftcard = " & CStr(GiftCardTotal) & ", act_cash = " & CStr(CashTotal) & ", act_credit = " & CStr(CreditTotal) & ", act_check = " & CStr(ChequeTotal) & ", act_giftcard = " & CStr(GiftCardTotal) & " WHERE date = " & checkdate
                    Query.NumRows(SQL)
                Else
                    'how many days back till last Entry
                    bln = 0
                    ' Counts forward from the newest row's date to checkdate. With the newest row
                    ' three days earlier, i=1 and i=2 miss, i=3 matches and i ends at 4, so the
                    ' For inserts three rows, the last dated checkdate. If checkdate is not after
                    ' the newest date, i stays 1 and no row is inserted.
                    Dim i As Integer = 1
                    While Not bln = 1 AndAlso Format(OriginalDate.AddDays(i), "yyyyMMdd") <= checkdate
                        If checkdate = Format(OriginalDate.AddDays(i), "yyyyMMdd") Then
                            bln = 1
                        End If
                        i += 1
                    End While

                    ' Each skipped day, and checkdate itself, gets a row holding only the
                    ' carried-forward safe values. The UPDATE that follows fills checkdate's
                    ' totals.
                    For i2 As Integer = 1 To i - 1
                        SQL = "INSERT INTO tills_deposits (date, safe_start, safe_end) VALUES ('" & Format(OriginalDate.AddDays(i2), "yyyyMMdd") & "'," & CStr(SafeStart) & "," & CStr(SafeEnd) & ")"
                        Query.NonQuery(SQL)
                    Next
                    ' ori_cash keeps the computed cash total alongside the expected and actual
                    ' values.
                    SQL = "UPDATE tills_deposits SET ori_cash = " & CStr(CashTotal) & ", exp_cash = " & CStr(CashTotal) & ", exp_credit = " & CStr(CreditTotal) & ", exp_check = " & CStr(ChequeTotal) & ", exp_giftcard = " & CStr(GiftCardTotal) & ", act_cash = " & CStr(CashTotal) & ", act_credit = " & CStr(CreditTotal) & ", act_check = " & CStr(ChequeTotal) & ", act_giftcard = " & CStr(GiftCardTotal) & " WHERE date = " & checkdate
                    Query.NumRows(SQL)
                End If
            End If
        Else
            ' Same date choice and tender totals as the auto-log branch. Here the safe values and
            ' the actual amounts come from the open deposit row.
            Dim bln As Integer
            Dim checkdate As String
            If Format(Now(), "HHmmss") > Query.GetSetting("report_time", "settings_pos", False, "") Then
                checkdate = Format(Now(), "yyyyMMdd")
            Else
                checkdate = Format(Now().AddDays(-1), "yyyyMMdd")
            End If
            Dim CashTotal As Decimal
            Dim CreditTotal As Decimal
            Dim ChequeTotal As Decimal
            Dim GiftCardTotal As Decimal
            SQL = "SELECT SUM(cash_paid - credit_tips - check_tips - giftcard_tips), SUM(credit_paid + credit_tips), SUM(check_paid + check_tips), SUM(giftcard_paid + giftcard_tips) FROM tills_register_trans WHERE eod_status = 'O'"
            CashTotal = Query.SelectDecimal(SQL, 0)
            CreditTotal = Query.SelectDecimal(SQL, 1)
            ChequeTotal = Query.SelectDecimal(SQL, 2)
            GiftCardTotal = Query.SelectDecimal(SQL, 3)
            SQL = "SELECT SUM(cash_paid - credit_tips - check_tips - giftcard_tips), SUM(credit_paid + credit_tips), SUM(check_paid + check_tips), SUM(giftcard_paid + giftcard_tips) FROM tills_employees WHERE eod_status = 'O'"
            CashTotal += Query.SelectDecimal(SQL, 0)
            CreditTotal += Query.SelectDecimal(SQL, 1)
            ChequeTotal += Query.SelectDecimal(SQL, 2)
            GiftCardTotal += Query.SelectDecimal(SQL, 3)
            ' The safe and deposit figures come from the open deposit row, not from the newest
            ' tills_deposits row.
            SQL = "SELECT safe_start, safe_end, deposit, credit_deposit, check_deposit, giftcard_deposit FROM deposit WHERE eod_status = 'O'"
            SafeStart = Query.SelectDecimal(SQL, 0)
            SafeEnd = Query.SelectDecimal(SQL, 1)
            CashDeposit = Query.SelectDecimal(SQL, 2)
            CreditDeposit = Query.SelectDecimal(SQL, 3)
            ChequeDeposit = Query.SelectDecimal(SQL, 4)
            GiftCardDeposit = Query.SelectDecimal(SQL, 5)
            SQL = "SELECT TOP 1 date, safe_start, safe_end FROM tills_deposits ORDER BY date DESC "
            'create new entry if no safe data
            If Query.NumRows(SQL) = 0 Then
                ' Actual columns take the counted deposits rather than the expected totals.
                SQL = "INSERT INTO tills_deposits (date, exp_cash, exp_credit, exp_check, exp_giftcard, act_cash, act_credit, act_check, act_giftcard) VALUES ('" & checkdate & "'," & CStr(CashTotal) & "," & CStr(CreditTotal) & "," & CStr(ChequeTotal) & "," & CStr(GiftCardTotal) & "," & CStr(CashDeposit) & "," & CStr(CreditDeposit) & "," & CStr(ChequeDeposit) & "," & CStr(GiftCardDeposit) & ")"
                Query.NumRows(SQL)
            Else
                Dim recdate As String
                Dim OriginalDate As Date

                'do we overwrite today
                recdate = Query.SelectString(SQL, 0)
                OriginalDate = Date.ParseExact(recdate.Substring(0, 8), "yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture)
                ' Overwrites the newest row when it already holds the business date, using counted
                ' deposits as the actual values.
                If checkdate = Format(OriginalDate, "yyyyMMdd") Then
                    SQL = "UPDATE tills_deposits SET ori_cash = " & CStr(CashTotal) & ", exp_cash = " & CStr(CashTotal) & ", exp_credit = " & CStr(CreditTotal) & ", exp_check = " & CStr(ChequeTotal) & ", exp_giftcard = " & CStr(GiftCardTotal) & ", act_cash = " & CStr(CashDeposit) & ", act_credit = " & CStr(CreditDeposit) & ", act_check = " & CStr(ChequeDeposit) & ", act_giftcard = " & CStr(GiftCardDeposit) & " WHERE date = " & checkdate
                    Query.NumRows(SQL)
                Else
                    'how many days back till last Entry
                    bln = 0
                    Dim i As Integer = 1
                    ' Same day-counting loop as the auto-log branch; the filler rows get the
                    ' deposit row's safe values.
                    While Not bln = 1 AndAlso Format(OriginalDate.AddDays(i), "yyyyMMdd") <= checkdate
                        If checkdate = Format(OriginalDate.AddDays(i), "yyyyMMdd") Then
                            bln = 1
                        End If
                        i += 1
                    End While

                    For i2 As Integer = 1 To i - 1
                        SQL = "INSERT INTO tills_deposits (date, safe_start, safe_end) VALUES ('" & Format(OriginalDate.AddDays(i2), "yyyyMMdd") & "'," & CStr(SafeStart) & "," & CStr(SafeEnd) & ")"
                        Query.NonQuery(SQL)
                    Next
                    ' Fills checkdate's row after any filler rows have been inserted.
                    SQL = "UPDATE tills_deposits SET ori_cash = " & CStr(CashTotal) & ", exp_cash = " & CStr(CashTotal) & ", exp_credit = " & CStr(CreditTotal) & ", exp_check = " & CStr(ChequeTotal) & ", exp_giftcard = " & CStr(GiftCardTotal) & ", act_cash = " & CStr(CashDeposit) & ", act_credit = " & CStr(CreditDeposit) & ", act_check = " & CStr(ChequeDeposit) & ", act_giftcard = " & CStr(GiftCardDeposit) & " WHERE date = " & checkdate
                    Query.NumRows(SQL)
                End If
            End If
        End If

        'Closing Pending Orders
        SQL = "UPDATE pending_order SET eod_status = 'C' WHERE eod_status = 'O'"
        ' The closing updates run only after the reports and deposit totals have read the open
        ' rows.
        Query.NonQuery(SQL)

        'process gift card transactions
        SQL = "UPDATE giftcards_trans SET batched = 'Y' WHERE batched = 'N'"
        ' Marks every unbatched gift card transaction as batched.
        Query.NonQuery(SQL)

        'Close out orders
        SQL = "UPDATE orders SET eod_status = 'C' WHERE eod_status = 'O'"
        ' Orders, refunds, comps, removals and lookups move from open to closed.
        Query.NonQuery(SQL)
        SQL = "UPDATE refunds SET eod_status = 'C' WHERE eod_status = 'O'"
        Query.NonQuery(SQL)
        SQL = "UPDATE orders_comps SET eod_status = 'C' WHERE eod_status = 'O'"
        Query.NonQuery(SQL)
        SQL = "UPDATE orders_removals SET eod_status = 'C' WHERE eod_status = 'O'"
        Query.NonQuery(SQL)
        SQL = "UPDATE orders_lookup SET eod_status = 'C' WHERE eod_status = 'O'"
        Query.NonQuery(SQL)

        'Close out counts
        SQL = "UPDATE tills_employees SET eod_status = 'C' WHERE eod_status = 'O'"
        ' Closing tills_employees and tills_register_trans removes these rows from the next day's
        ' deposit sums.
        Query.NonQuery(SQL)
        SQL = "UPDATE tills_register_trans SET eod_status = 'C' WHERE eod_status = 'O'"
        Query.NonQuery(SQL)
        SQL = "UPDATE orders_coupons SET eod_status = 'C' WHERE eod_status = 'O'"
        Query.NonQuery(SQL)
        SQL = "UPDATE employees_clock SET eod_status = 'C' WHERE eod_status = 'O'"
        Query.NonQuery(SQL)
        SQL = "UPDATE sales_items SET eod_status = 'C' WHERE eod_status = 'O'"
        Query.NonQuery(SQL)
        SQL = "UPDATE fee_groups_data SET eod_status = 'C' WHERE eod_status = 'O'"
        Query.NonQuery(SQL)
        SQL = "UPDATE accounts_order2account SET eod_status = 'C' WHERE eod_status = 'O'"
        Query.NonQuery(SQL)
        SQL = "UPDATE accounts_payments SET eod_status = 'C' WHERE eod_status = 'O'"
        Query.NonQuery(SQL)

        'Close out notifications
        SQL = "UPDATE notifications SET status = 'C'"
        ' Unlike the updates above, this one has no WHERE clause, so every notification row is set
        ' to 'C'.
        Query.NonQuery(SQL)

        ' OK tells the caller that the close completed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled before EndOfDay so its modal dialogs, which run a message loop,
        ' cannot let another tick start a second close.
        Timer1.Enabled = False
        EndOfDay()
    End Sub
End Class
