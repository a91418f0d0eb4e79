' Builds the text of an unofficial bank report for one server from that employee's open (status or
' eod_status 'O') till, order and sales rows, and returns it as a single string for a receipt
' printer. The method first gathers payment totals, tips, transaction counts, the optional
' starting bank, and coupon, comp and removal figures through mQuery. It then derives the expected
' amounts per tender and appends fixed-width lines produced by MakePrintString at 42 columns. The
' mSQL, mConn, mCommand and mReader fields of the partial class are reused throughout, so each
' query overwrites the previous statement text.
Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class Orders

    ''' <summary>
    ''' Has no As clause, so under Option Strict Off it is typed Object, although every path assigns
    ''' a String. The function name doubles as the accumulator for the report text.
    ''' </summary>
    Public Function CreateServerReportUn(ByVal serverID As Integer)

        Dim cashTotal As Decimal
        Dim creditTotal As Decimal
        Dim checkTotal As Decimal
        Dim giftcardTotal As Decimal

        Dim cashTips As Decimal
        Dim creditTips As Decimal
        Dim checkTips As Decimal
        Dim giftcardTips As Decimal

        Dim cashTrans As Integer
        Dim creditTrans As Integer
        Dim checkTrans As Integer
        Dim giftcardTrans As Integer

        Dim avgCheck As Decimal

        Dim totalComps As Decimal
        Dim cntComps As Integer

        Dim totalCoupons As Decimal
        Dim cntCoupons As Integer

        Dim totalPreRemovals As Decimal
        Dim cntPreRemovals As Integer

        Dim totalPostRemovals As Decimal
        Dim cntPostRemovals As Integer

        Dim tipsCreditOut As Decimal

        Dim startingAmount As Decimal

        Dim topString As String

        Dim cashDiff, creditDiff, checkDiff, giftcardDiff As Decimal

        Dim categoryName As String

        Dim employeeName As String

        Dim curDate As String

        Dim esc As FixedLengthString
        ' A one-character buffer holding ESC (Chr 27), which prefixes each printer control code in
        ' the header and footer.
        esc = New FixedLengthString(1)
        esc.Value = Chr(27)

        Dim printString As String

        ' get employee info

        mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ', AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM employees WHERE employee_id = '" & serverID & "'"
        ' First and last name are decrypted inside MySQL with the configured key and joined with a
        ' space, so only column 0 is read.
        employeeName = mQuery.SelectString(mSQL, 0)

        ' get current date/time

        curDate = Format(Now(), "g")

        ' get totals

        mSQL = "SELECT SUM(cash_paid) AS cash_paid, "
        mSQL = mSQL & "SUM(credit_paid) AS credit_paid, "
        mSQL = mSQL & "SUM(check_paid) AS check_paid, SUM(giftcard_paid) AS giftcard_paid, "
        mSQL = mSQL & "SUM(cash_tips) AS cash_tips, "
        mSQL = mSQL & "SUM(credit_tips) AS credit_tips, "
        mSQL = mSQL & "SUM(check_tips) AS check_tips, "
        mSQL = mSQL & "SUM(giftcard_tips) AS giftcard_tips "
        mSQL = mSQL & "FROM tills_employees "
        mSQL = mSQL & "WHERE employee_id = '" & serverID & "' "
        mSQL = mSQL & "AND status = 'O'"

        ' The same statement text is read by column index: 0 for cash, 1 for credit, 2 for check
        ' and 3 for giftcard.
        cashTotal = mQuery.SelectDecimal(mSQL, 0)
        creditTotal = mQuery.SelectDecimal(mSQL, 1)
        checkTotal = mQuery.SelectDecimal(mSQL, 2)
        giftcardTotal = mQuery.SelectDecimal(mSQL, 3)

        ' get tips charged on t/o

        mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), "
        mSQL = mSQL & "SUM(check_tips), SUM(giftcard_tips) "
        mSQL = mSQL & "FROM tills_employees "
        mSQL = mSQL & "WHERE employee_id = " & serverID & " "
        mSQL = mSQL & "AND status = 'O' "
        mSQL = mSQL & "AND invoice_id = 1"

        ' These are the tip sums on rows with invoice_id = 1 only. They are taken back out of the
        ' payment totals below, so those totals exclude tips booked on that invoice.
        cashTips = mQuery.SelectDecimal(mSQL, 0)
        creditTips = mQuery.SelectDecimal(mSQL, 1)
        checkTips = mQuery.SelectDecimal(mSQL, 2)
        giftcardTips = mQuery.SelectDecimal(mSQL, 3)

        ' Example: cash_paid sums to 500 and the invoice-1 rows hold 20 in cash_tips, so cashTotal
        ' becomes 480 while cashTips stays 20.
        cashTotal = cashTotal - cashTips
        creditTotal = creditTotal - creditTips
        checkTotal = checkTotal - checkTips
        giftcardTotal = giftcardTotal - giftcardTips

        ' now add in any tips charged against cash

        mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), "
        mSQL = mSQL & "SUM(check_tips), SUM(giftcard_tips) "
        mSQL = mSQL & "FROM tills_employees "
        mSQL = mSQL & "WHERE employee_id = " & serverID & " "
        mSQL = mSQL & "AND status = 'O' "
        mSQL = mSQL & "AND invoice_id <> 1"

        ' Tips from every other invoice are added on top. Continuing the example, another 30 in
        ' cash_tips gives cashTips = 50.
        cashTips = cashTips + mQuery.SelectDecimal(mSQL, 0)
        creditTips = creditTips + mQuery.SelectDecimal(mSQL, 1)
        checkTips = checkTips + mQuery.SelectDecimal(mSQL, 2)
        giftcardTips = giftcardTips + mQuery.SelectDecimal(mSQL, 3)

        ' Splits a share of credit tips off using the numeric setting. With creditTips = 100 and a
        ' setting of 0.03, tipsCreditOut = 3 and creditTips drops to 97.
        tipsCreditOut = creditTips * mQuery.GetSettingNum("credit_tip_per_rest")

        creditTips = creditTips - tipsCreditOut

        ' get number of transactions

        mSQL = "SELECT COUNT(*) AS trans "
        mSQL = mSQL & "FROM tills_employees "
        mSQL = mSQL & "WHERE employee_id = '" & serverID & "' "
        mSQL = mSQL & "AND status = 'O' "
        mSQL = mSQL & "AND invoice_id <> 0 "
        mSQL = mSQL & "AND cash_paid > 0"

        ' Counts till rows with cash paid, excluding invoice_id 0. The check and giftcard counts
        ' further down use the same filter.
        cashTrans = mQuery.SelectInteger(mSQL, 0)

        ' get number of credit card transactions

        Dim curField As Integer

        ' Credit transactions are counted per orders_credit row rather than per till row. An
        ' invoice paid on two cards therefore adds 2.
        mSQL = "SELECT invoice_id FROM tills_employees "
        mSQL = mSQL & "WHERE employee_id = '" & serverID & "' "
        mSQL = mSQL & "AND status = 'O' "
        mSQL = mSQL & "AND invoice_id <> '0' "
        mSQL = mSQL & "AND credit_paid > 0"

        Try

            ' Opens a dedicated connection so the reader stays open while mQuery runs the inner
            ' count for each invoice.
            mConn = New MySqlConnection(mConnString)

            mConn.Open()

            mCommand = New MySqlCommand(mSQL, mConn)

            mReader = mCommand.ExecuteReader

            Do While mReader.Read

                mSQL = "SELECT COUNT(*) AS trans "
                mSQL = mSQL & "FROM orders_credit "
                ' The invoice_id is read as a string and spliced unquoted into the inner query.
                mSQL = mSQL & "WHERE invoice_id = " & mReader.GetString(0)

                creditTrans = creditTrans + mQuery.SelectInteger(mSQL, 0)

            Loop

            mReader.Close()
            mCommand.Dispose()

            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception

            ' mSQL may hold the last inner orders_credit query rather than the outer one at this
            ' point, so that is the text that gets logged.
            ErrorLog.AppEventLog(ex, mSQL)

            mConn.Dispose()

        End Try

        ' get number of check transactions

        mSQL = "SELECT COUNT(*) AS trans "
        mSQL = mSQL & "FROM tills_employees "
        mSQL = mSQL & "WHERE employee_id = '" & serverID & "' "
        mSQL = mSQL & "AND status = 'O' "
        mSQL = mSQL & "AND invoice_id <> 0 "
        mSQL = mSQL & "AND check_paid > 0"

        checkTrans = mQuery.SelectInteger(mSQL, 0)

        ' get number of giftcard transactions

        mSQL = "SELECT COUNT(*) AS trans "
        mSQL = mSQL & "FROM tills_employees "
        mSQL = mSQL & "WHERE employee_id = '" & serverID & "' "
        mSQL = mSQL & "AND status = 'O' "
        mSQL = mSQL & "AND invoice_id <> 0 "
        mSQL = mSQL & "AND giftcard_paid > 0"

        giftcardTrans = mQuery.SelectInteger(mSQL, 0)

        ' get starting bank

        printString = ""

        ' Stays 0 unless starting banks are enabled, so the cash expectation below is unaffected
        ' when the setting is off.
        startingAmount = 0

        If mQuery.GetSetting("banks_starting") = "Y" Then

            mSQL = "SELECT starting_amount FROM tills_employees_starting "
            mSQL = mSQL & "WHERE employee_id = " & serverID & " "
            mSQL = mSQL & "AND status = 'O'"

            startingAmount = mQuery.SelectDecimal(mSQL, 0)

            ' printString carries the starting-amount line into the report just after the header.
            ' When the setting is off, it remains empty.
            printString = Me.MakePrintString(42, "Starting Amount", (Format(startingAmount, "c"))) & vbCrLf & vbCrLf

        End If

        ' check paycheck tips

        If mQuery.GetSetting("tips_paycheck") = "N" Then

            ' When tips are not paid through paychecks, non-cash tips are assumed paid out of the
            ' drawer. Example: cashTotal 480, creditTips 97, checkTips 0, giftcardTips 0 and
            ' starting 100 give cashDiff = 483.
            cashDiff = cashTotal - creditTips - checkTips - giftcardTips + startingAmount

        Else

            cashDiff = cashTotal + startingAmount

        End If
        ' Adding tipsCreditOut back makes creditDiff equal creditTotal plus the full credit tips
        ' from before the split: 97 + 3 = 100 in the example.
        creditDiff = creditTotal + creditTips + tipsCreditOut
        checkDiff = checkTotal + checkTips
        giftcardDiff = giftcardTotal + giftcardTips

        ' get *all* removals here

        mSQL = "SELECT SUM(amount), COUNT(*) FROM orders_coupons WHERE eod_status = 'O' AND employee_id = '" & serverID & "'"
        totalCoupons = mQuery.SelectDecimal(mSQL, 0)
        cntCoupons = mQuery.SelectInteger(mSQL, 1)

        mSQL = "SELECT SUM(comp), COUNT(*) FROM orders_comps WHERE eod_status = 'O' AND employee_id = '" & serverID & "'"
        totalComps = mQuery.SelectDecimal(mSQL, 0)
        cntComps = mQuery.SelectInteger(mSQL, 1)

        ' Removals are split on the printed flag: 'N' rows appear as pre-send removals and 'Y'
        ' rows as post-send removals in the report lines below.
        mSQL = "SELECT SUM(price), COUNT(*) FROM orders_removals WHERE eod_status = 'O' AND employee_id = '" & serverID & "' AND printed = 'N'"
        totalPreRemovals = mQuery.SelectDecimal(mSQL, 0)
        cntPreRemovals = mQuery.SelectInteger(mSQL, 1)

        mSQL = "SELECT SUM(price), COUNT(*) FROM orders_removals WHERE eod_status = 'O' AND employee_id = '" & serverID & "' AND printed = 'Y'"
        totalPostRemovals = mQuery.SelectDecimal(mSQL, 0)
        cntPostRemovals = mQuery.SelectInteger(mSQL, 1)

        ' calculate average check

        If (cashTrans + checkTrans + creditTrans + giftcardTrans) <> 0 Then

            ' Example: totals of 480 + 200 + 0 + 0 across 4 + 2 transactions give 680 / 6, about
            ' 113.33.
            avgCheck = (cashTotal + creditTotal + checkTotal + giftcardTotal) / (cashTrans + checkTrans + creditTrans + giftcardTrans)

        End If

        ' check for header

        topString = esc.Value & "|cA" & esc.Value & "|bC" & esc.Value & "|3C" & "Server Bank Report" & vbCrLf & employeeName & vbCrLf & esc.Value & "|3C*** UNOFFICIAL COPY ***" & vbCrLf & vbCrLf

        ' Training mode is detected only by the connection string containing "melratra_trainer".
        ' InStr's nonzero position counts as true.
        If InStr(mConnString, "melratra_trainer") Then
            topString = topString & vbCrLf
            topString = topString & esc.Value & "|cA" & "*** TRAINING MODE ***" & vbCrLf & vbCrLf
            topString = topString & esc.Value & "|N"
        End If

        ' ESC|N follows the header so the body prints after the header's control codes. In
        ' training mode it appears twice.
        CreateServerReportUn = topString & esc.Value & "|N" & printString

        ' print sales totals

        CreateServerReportUn = CreateServerReportUn & Me.MakePrintString(42, "Cash Transactions (" & cashTrans & ")", (Format(cashTotal, "c"))) & vbCrLf
        ' Each line is laid out by MakePrintString to 42 columns, with the label and the
        ' currency-formatted amount.
        CreateServerReportUn = CreateServerReportUn & Me.MakePrintString(42, "Credit Transactions (" & creditTrans & ")", (Format(creditTotal, "c"))) & vbCrLf
        CreateServerReportUn = CreateServerReportUn & Me.MakePrintString(42, "Check Transactions (" & checkTrans & ")", (Format(checkTotal, "c"))) & vbCrLf
        CreateServerReportUn = CreateServerReportUn & Me.MakePrintString(42, "Giftcard Transactions (" & giftcardTrans & ")", (Format(giftcardTotal, "c"))) & vbCrLf & vbCrLf

        CreateServerReportUn = CreateServerReportUn & Me.MakePrintString(42, "Cash Tips", (Format(cashTips, "c"))) & vbCrLf
        CreateServerReportUn = CreateServerReportUn & Me.MakePrintString(42, "Credit Tips", (Format(creditTips, "c"))) & vbCrLf
        CreateServerReportUn = CreateServerReportUn & Me.MakePrintString(42, "Check Tips", (Format(checkTips, "c"))) & vbCrLf
        CreateServerReportUn = CreateServerReportUn & Me.MakePrintString(42, "Giftcard Tips", (Format(giftcardTips, "c"))) & vbCrLf & vbCrLf

        CreateServerReportUn = CreateServerReportUn & Me.MakePrintString(42, "Expected Cash", (Format(cashDiff, "c"))) & vbCrLf
        CreateServerReportUn = CreateServerReportUn & Me.MakePrintString(42, "Expected Credit", (Format(creditDiff, "c"))) & vbCrLf
        CreateServerReportUn = CreateServerReportUn & Me.MakePrintString(42, "Expected Check", (Format(checkDiff, "c"))) & vbCrLf
        CreateServerReportUn = CreateServerReportUn & Me.MakePrintString(42, "Expected Giftcard", (Format(giftcardDiff, "c"))) & vbCrLf & vbCrLf

        CreateServerReportUn = CreateServerReportUn & Me.MakePrintString(42, "Coupons (" & cntCoupons & ")", Format(totalCoupons, "c")) & vbCrLf
        CreateServerReportUn = CreateServerReportUn & Me.MakePrintString(42, "Comps (" & cntComps & ")", Format(totalComps, "c")) & vbCrLf
        CreateServerReportUn = CreateServerReportUn & Me.MakePrintString(42, "Pre Send Removals (" & cntPreRemovals & ")", Format(totalPreRemovals, "c")) & vbCrLf
        CreateServerReportUn = CreateServerReportUn & Me.MakePrintString(42, "Post Send Removals (" & cntPostRemovals & ")", Format(totalPostRemovals, "c")) & vbCrLf & vbCrLf

        mSQL = "SELECT category_id, category_name FROM menu_report_category"

        Try

            ' A second dedicated connection keeps the category reader open while mQuery runs the
            ' per-category sum.
            mConn = New MySqlConnection(mConnString)

            mConn.Open()

            mCommand = New MySqlCommand(mSQL, mConn)

            mReader = mCommand.ExecuteReader

            Do While mReader.Read

                categoryName = mReader.GetString(1)
                ' curField is reused here to hold the category id instead of an invoice.
                curField = CInt(mReader.GetValue(0))

                ' Sums price plus options for this server's open sales items whose menu item
                ' belongs to the category. A category with no matching sales goes through
                ' SelectDecimal like every other sum.
                mSQL = "SELECT SUM(price + options) FROM sales_items WHERE employee_id = '" & serverID & "' AND item_id IN (SELECT item_id FROM menu_items WHERE report_category = '" & curField & "') AND eod_status = 'O'"
                CreateServerReportUn = CreateServerReportUn & Me.MakePrintString(42, categoryName & " Sales", Format(mQuery.SelectDecimal(mSQL, 0), "c")) & vbCrLf

            Loop

            mReader.Close()
            mCommand.Dispose()

            mConn.Close()
            mConn.Dispose()


        Catch ex As Exception

            ' Logs with empty statement text, unlike the credit-count handler above.
            ErrorLog.AppEventLog(ex, "")

            mConn.Dispose()

        End Try

        ' The footer timestamp is the date and time captured at the start of the method, in the
        ' short "g" format, not the time the loop finished.
        CreateServerReportUn = CreateServerReportUn & vbCrLf & esc.Value & "|cA" & curDate & vbCrLf & vbCrLf
        ' The report ends with the ESC|fP control code.
        CreateServerReportUn = CreateServerReportUn & esc.Value & "|fP"

    End Function

End Class
