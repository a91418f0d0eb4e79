' Builds a printable server bank report for one employee and closes that employee's till records.
' It reads MySQL data through the mQuery helpers and its own connections, and totals paid amounts,
' tips, gratuities and transaction counts for each tender. From those it derives expected cash,
' credit, check and gift card amounts, then appends lines that carry escape-prefixed printer
' codes. It then writes a tills_employees_log row, stamps status 'O' till rows with the new log_id
' as status 'L', and sets starting amounts to 'C'. When a fee group is passed, or the fee_group
' setting is "T", it splits revenue, fees, tips and gratuities by category percentages, stores
' each share in fee_groups_data and prints a cash-due total. The close-out must come before the
' fee-group work, because those queries find rows by log_id.
#Region "Imports"

Imports System
Imports System.Text
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.Compatibility

#End Region

Partial Public Class Orders
    Inherits Taxes

    ''' <summary>
    ''' With no As clause the function returns Object, which here is always the report string. A
    ''' fee_group of 0 skips the per-group split section; any other value is used as a group_id in
    ''' fee_groups and fee_groups_split lookups.
    ''' </summary>
    Function CreateServerReport(ByVal serverID As Integer, ByVal fee_group As Integer)
        ' Holds the single escape character that starts every printer control sequence in the
        ' report, such as "|cA", "|bC" and "|N".
        Dim esc As New VB6.FixedLengthString(1)

        ' Chr(27) is the ASCII ESC control character; the fixed length of 1 keeps exactly that one
        ' character.
        esc.Value = Chr(27)

        'get servers name
        mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ', AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM employees WHERE employee_id = '" & serverID & "'"
        ' First and last names are stored encrypted. AES_DECRYPT with the configured key restores
        ' both, and CONCAT joins them with one space. SelectString returns column 0 of the result.
        Dim serverName As String = mQuery.SelectString(mSQL, 0)

        'get today's date
        Dim todaysDate As String = Format(Now, "g")

        'get all totals for cash, credit, check, giftcard paid by employee
        mSQL = "SELECT SUM(cash_paid) AS cash_paid, SUM(credit_paid) AS credit_paid, " & _
        "SUM(check_paid) AS check_paid, SUM(giftcard_paid) AS giftcard_paid, " & _
        "SUM(cash_tips) AS cash_tips, SUM(credit_tips) AS credit_tips, " & _
        "SUM(check_tips) AS check_tips, SUM(giftcard_tips) AS giftcard_tips " & _
        "FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O'"
        ' Each SelectDecimal call runs the query and reads one column by index. Only the four paid
        ' sums, columns 0 to 3, are used, although the query also sums the tip columns. Only
        ' status 'O' rows count.
        Dim cash_paid As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim credit_paid As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim check_paid As Decimal = mQuery.SelectDecimal(mSQL, 2)
        Dim giftcard_paid As Decimal = mQuery.SelectDecimal(mSQL, 3)

        'get tips for invoice_id = 1
        mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_employees WHERE employee_id = " & serverID & " AND status = 'O' AND invoice_id = 1"
        ' This function treats rows with invoice_id = 1 as the gratuity rows. Their tips are
        ' summed apart from the ordinary invoices.
        Dim cash_tips1 As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim credit_tips1 As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim check_tips1 As Decimal = mQuery.SelectDecimal(mSQL, 2)
        Dim giftcard_tips1 As Decimal = mQuery.SelectDecimal(mSQL, 3)

        'get commissions from invoice_id = 1
        Dim cash_comm As Decimal = mQuery.SelectDecimal(mSQL, 0)
        ' The gratuity variables read the same invoice_id = 1 query as the tips just above, so at
        ' this point each one equals its matching tips1 value. For example, a cash_tips1 of 12.00
        ' gives a cash_comm of 12.00.
        Dim credit_comm As Decimal = mQuery.SelectDecimal(mSQL, 1)
        Dim check_comm As Decimal = mQuery.SelectDecimal(mSQL, 2)
        Dim giftcard_comm As Decimal = mQuery.SelectDecimal(mSQL, 3)

        'subtract commissions (tips) from amounts owed
        cash_paid = cash_paid - cash_tips1
        ' Paid totals are reduced by the invoice_id = 1 tips. As a result, foodCost, the printed
        ' transaction amounts and avgTran all exclude them. Example: cash_paid 212.00 minus 12.00
        ' gives 200.00.
        credit_paid = credit_paid - credit_tips1
        check_paid = check_paid - check_tips1
        giftcard_paid = giftcard_paid - giftcard_tips1

        'get tips for invoice_id <> 1
        mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_employees WHERE employee_id = " & serverID & " AND status = 'O' AND invoice_id <> 1"
        ' After these additions each tips1 variable holds the tips of every status 'O' row,
        ' invoice 1 included. The printed "Tips" line, tips1 minus comm, therefore shows only the
        ' invoice_id <> 1 tips.
        cash_tips1 += mQuery.SelectDecimal(mSQL, 0)
        credit_tips1 += mQuery.SelectDecimal(mSQL, 1)
        check_tips1 += mQuery.SelectDecimal(mSQL, 2)
        giftcard_tips1 += mQuery.SelectDecimal(mSQL, 3)

        'subtract credit tips from total credit tips paid
        Dim credit_tip_sub As Decimal = CDec(credit_tips1 * mQuery.GetSettingNum("credit_tip_per_rest"))
        credit_tips1 = credit_tips1 - credit_tip_sub

        'get all paid food costs minus tips, coupons, comps
        Dim foodCost As Decimal = cash_paid + check_paid + credit_paid + giftcard_paid

        'get total transactions by cash
        mSQL = "SELECT COUNT(*) AS trans FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND invoice_id <> 0 AND cash_paid > 0"
        ' Counts qualifying till rows, not money: each status 'O' row with a positive cash_paid
        ' adds one. Rows with invoice_id 0 are left out. The check and gift card counts below
        ' follow the same rule.
        Dim cash_trans As Integer = mQuery.SelectInteger(mSQL, 0)

        'get total transactions by credit
        'changed due to some invoices having more than one credit card attached to it
        mSQL = "SELECT invoice_id FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND invoice_id <> 0 AND credit_paid > 0"
        ' Because the count is taken per till row, an invoice that appears on two qualifying till
        ' rows has its orders_credit rows counted twice.
        Dim credit_trans As Integer = 0
        Try
            ' Uses the class-level mConn, mCommand and mReader fields. The outer reader stays open
            ' while each inner count runs through mQuery.
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader

            Do While mReader.Read
                ' mSQL is overwritten on every row. If an exception occurs, the SQL passed to the
                ' error log is the last inner count query, not the outer select.
                mSQL = "SELECT COUNT(*) AS trans FROM orders_credit WHERE invoice_id = " & mReader.GetString(0)
                credit_trans += mQuery.SelectInteger(mSQL, 0)
            Loop
            mReader.Close()

            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            ' On any failure credit_trans keeps the counts gathered so far, and the report goes on
            ' with that partial number.
            ErrorLog.AppEventLog(ex, mSQL)
            mConn.Dispose()
        End Try

        'get total transactions by check
        mSQL = "SELECT COUNT(*) AS trans FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND invoice_id <> 0 AND check_paid > 0"
        Dim check_trans As Integer = mQuery.SelectInteger(mSQL, 0)

        'get total transactions by giftcard
        mSQL = "SELECT COUNT(*) AS trans FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND invoice_id <> 0 AND giftcard_paid > 0"
        Dim giftcard_trans As Integer = mQuery.SelectInteger(mSQL, 0)

        'get starting money if applicable
        Dim cashStart As String = ""
        ' Stays 0 unless starting banks are enabled, so it adds nothing to expectedCash or to the
        ' log row in that case.
        Dim startAmount As Decimal = 0
        ' The starting amount line and value are used only when the banks_starting setting is
        ' exactly "Y". Otherwise cashStart stays empty and nothing is printed for it.
        If mQuery.GetSetting("banks_starting") = "Y" Then
            mSQL = "SELECT starting_amount FROM tills_employees_starting WHERE employee_id = " & serverID & " AND status = 'O'"
            startAmount = mQuery.SelectDecimal(mSQL, 0)
            ' Every report line is built by MakePrintString with a width of 42, a label and a
            ' currency-formatted amount. The "c" format uses the current culture's currency
            ' settings.
            cashStart = MakePrintString(42, "Starting Amount", Format(startAmount, "c")) & vbCrLf & vbCrLf
        End If

        'set expected server numbers
        Dim expectedCash As Decimal
        ' When tips_paycheck is "N", expected cash is reduced by the credit, check and gift card
        ' tips. Example: cash_paid 200.00, credit_tips1 48.50, check tips 0, gift card tips 5.00
        ' and start 100.00 give 246.50. With any other setting the result is 300.00.
        ' credit_tip_sub is not taken off cash here.
        If mQuery.GetSetting("tips_paycheck") = "N" Then
            expectedCash = (cash_paid - credit_tips1 - check_tips1 - giftcard_tips1) + startAmount
        Else
            expectedCash = cash_paid + startAmount
        End If
        ' Example: credit_paid 400.00 plus credit_tips1 48.50 plus credit_tip_sub 1.50 gives
        ' 450.00. This is the full credit tip, because the percentage taken out at the
        ' credit_tip_per_rest step is added back.
        Dim expectedCredit As Decimal = credit_paid + credit_tips1 + credit_tip_sub
        Dim expectedCheck As Decimal = check_paid + check_tips1
        Dim expectedGiftcard As Decimal = giftcard_paid + giftcard_tips1

        'get coupon and comp amounts and number
        mSQL = "SELECT SUM(amount), COUNT(*) FROM orders_coupons WHERE eod_status = 'O' AND employee_id = '" & serverID & "'"
        ' Amount and count come from one query, read as column 0 and column 1. The comps query
        ' below works the same way.
        Dim couponsAmount As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim couponsNumber As Integer = mQuery.SelectInteger(mSQL, 1)
        mSQL = "SELECT SUM(comp), COUNT(*) FROM orders_comps WHERE eod_status = 'O' AND employee_id = '" & serverID & "'"
        Dim compAmount As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim compNumber As Integer = mQuery.SelectInteger(mSQL, 1)

        'get removal amount and number for 'N'
        mSQL = "SELECT SUM(price), COUNT(*) FROM orders_removals WHERE eod_status = 'O' AND employee_id = '" & serverID & "' AND printed = 'N'"
        ' Removals flagged printed = 'N' are reported as "Pre Send" and those flagged 'Y' as "Post
        ' Send". Both use the price sum and the row count.
        Dim removalAmountN As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim removalNumberN As Integer = mQuery.SelectInteger(mSQL, 1)

        'get removal amount and number for 'Y'
        mSQL = "SELECT SUM(price), COUNT(*) FROM orders_removals WHERE eod_status = 'O' AND employee_id = '" & serverID & "' AND printed = 'Y'"
        Dim removalAmountY As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim removalNumberY As Integer = mQuery.SelectInteger(mSQL, 1)

        'get average transaction
        Dim avgTran As Decimal
        ' Guards the division: with no counted transactions avgTran keeps its default value of 0.
        ' The transaction count mixes per-row counts with per-card credit counts.
        If cash_trans + credit_trans + check_trans + giftcard_trans <> 0 Then
            avgTran = (cash_paid + credit_paid + check_paid + giftcard_paid) / (cash_trans + credit_trans + check_trans + giftcard_trans)
        End If

        'create new print string
        Dim printString As String = esc.Value & "|cA" & esc.Value & "|bC" & esc.Value & "|3CServer Bank Report" & vbCrLf & _
        serverName & vbCrLf & vbCrLf

        'if training mode is on then add here
        If InStr(mConnString, "melratra_trainer") Then
            ' Training mode is detected only from the connection string containing that database
            ' name text. The banner is centred and followed by a "|N" sequence.
            printString &= vbCrLf & esc.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N"
        End If

        ' Assembles the header, the optional starting amount, four tender lines, the tip and
        ' gratuity pairs, the expected amounts, coupons, comps and removals. Each tender's tips
        ' print as tips1 minus comm and its gratuity as comm, which splits the combined tips into
        ' the invoice_id <> 1 part and the invoice_id = 1 part.
        Dim printString2 As String = printString & esc.Value & "|N" & cashStart & _
        MakePrintString(42, "Cash Transactions (" & cash_trans & ")", Format(cash_paid, "c")) & vbCrLf & _
        MakePrintString(42, "Credit Transactions (" & credit_trans & ")", Format(credit_paid, "c")) & vbCrLf & _
        MakePrintString(42, "Check Transactions (" & check_trans & ")", Format(check_paid, "c")) & vbCrLf & _
        MakePrintString(42, "Giftcard Transactions (" & giftcard_trans & ")", Format(giftcard_paid, "c")) & vbCrLf & vbCrLf & _
        MakePrintString(42, "Cash Tips", Format(cash_tips1 - cash_comm, "c")) & vbCrLf & _
        MakePrintString(42, "Cash Gratuity", Format(cash_comm, "c")) & vbCrLf & _
        MakePrintString(42, "Credit Tips", Format(credit_tips1 - credit_comm, "c")) & vbCrLf & _
        MakePrintString(42, "Credit Gratuity", Format(credit_comm, "c")) & vbCrLf & _
        MakePrintString(42, "Check Tips", Format(check_tips1 - check_comm, "c")) & vbCrLf & _
        MakePrintString(42, "Check Gratuity", Format(check_comm, "c")) & vbCrLf & _
        MakePrintString(42, "Giftcard Tips", Format(giftcard_tips1 - giftcard_comm, "c")) & vbCrLf & _
        MakePrintString(42, "Giftcard Gratuity", Format(giftcard_comm, "c")) & vbCrLf & vbCrLf & _
         MakePrintString(42, "Expected Cash", Format(expectedCash, "c")) & vbCrLf & _
         MakePrintString(42, "Expected Credit", Format(expectedCredit, "c")) & vbCrLf & _
         MakePrintString(42, "Expected Check", Format(expectedCheck, "c")) & vbCrLf & _
         MakePrintString(42, "Expected Giftcard", Format(expectedGiftcard, "c")) & vbCrLf & vbCrLf & _
         MakePrintString(42, "Coupons (" & couponsNumber & ")", Format(couponsAmount, "c")) & vbCrLf & _
         MakePrintString(42, "Comps (" & compNumber & ")", Format(compAmount, "c")) & vbCrLf & _
         MakePrintString(42, "Pre Send Removals (" & removalNumberN & ")", Format(removalAmountN, "c")) & vbCrLf & _
         MakePrintString(42, "Post Send Removals (" & removalNumberY & ")", Format(removalAmountY, "c")) & vbCrLf & vbCrLf

        'get all sales by revenue
        mSQL = "SELECT category_id, category_name FROM menu_report_category"
        Dim catName As String
        Dim catID As Integer
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader

            ' One SUM query runs per report category, so categories with no matching sales still
            ' print a line. Sales are price plus options of sales_items with eod_status 'O' whose
            ' menu item maps to the category.
            Do While mReader.Read
                catName = mReader.GetString(1)
                ' GetValue returns Object and is converted implicitly to Integer.
                catID = mReader.GetValue(0)

                mSQL = "SELECT SUM(price + options) FROM sales_items WHERE employee_id = '" & serverID & "' AND item_id IN (SELECT item_id FROM menu_items WHERE report_category = '" & catID & "') AND eod_status = 'O'"
                printString2 &= MakePrintString(42, catName & " Sales", Format(mQuery.SelectDecimal(mSQL, 0), "c")) & vbCrLf
            Loop
            mReader.Close()

            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            ' This handler logs an empty SQL string, unlike the others, which log mSQL.
            ErrorLog.AppEventLog(ex, "")
            mConn.Dispose()
        End Try

        'insert new log date into tills_employees_log
        Dim timeVoided As String = Format(Now, "yyyyMMddHHmmss")

        'insert report into server log
        mSQL = "INSERT INTO tills_employees_log (employee_id, date, cash_read, credit_read, check_read, giftcard_read, " & _
        "cash_act, credit_act, check_act, giftcard_act, status, starting_amount) VALUES ('" & _
        serverID & "','" & timeVoided & "'," & _
        expectedCash & "," & expectedCredit & "," & expectedCheck & "," & expectedGiftcard & "," & _
        expectedCash & "," & expectedCredit & "," & expectedCheck & "," & expectedGiftcard & ",'L','" & startAmount & "')"
        ' Both the read and the act columns receive the same expected values, and the row is
        ' created with status 'L'. Decimal values are concatenated straight into the SQL text.
        mQuery.NonQuery(mSQL)

        'get log_id
        mSQL = "SELECT MAX(log_id) AS log_id FROM tills_employees_log WHERE employee_id = '" & serverID & "'"
        ' The highest log_id for this employee is taken as the row just inserted. This holds only
        ' if no other log row for the same employee is inserted between the two statements.
        Dim log_id As Integer = mQuery.SelectInteger(mSQL, 0)

        'change till status to 'L'
        mSQL = "UPDATE tills_employees SET status = 'L', log_id = '" & log_id & "' WHERE employee_id = '" & serverID & "' AND status = 'O'"
        ' After this update no till row of this employee has status 'O'. Every status 'O' query
        ' must therefore run above this line. The fee-group queries below find the same rows by
        ' log_id instead.
        mQuery.NonQuery(mSQL)

        'change starting amount status to 'C'
        mSQL = "UPDATE tills_employees_starting SET status = 'C' WHERE employee_id = '" & serverID & "'"
        ' Closes every starting-amount row of this employee, whatever its current status, not only
        ' the one read earlier.
        mQuery.NonQuery(mSQL)

        'do fee group
        If fee_group <> 0 Then
            ' The cash due starts from expectedCash, and each category share computed below is
            ' added to it.
            Dim totalCash As Decimal = expectedCash
            'get name of fee group
            mSQL = "SELECT group_name FROM fee_groups WHERE group_id = " & fee_group
            Dim groupName As String = mQuery.SelectString(mSQL, 0)
            printString2 &= vbCrLf & esc.Value & "|cA" & _
            esc.Value & "|bCFee Group" & vbCrLf & _
            esc.Value & "|cA" & esc.Value & "|bC" & groupName & vbCrLf & esc.Value & "|N"

            ' The takeout fee is the summed price of pending_order items with that exact name and
            ' status 'C'. These are linked through orders to invoices of the till rows just
            ' stamped with log_id. The delivery fee query below is the same apart from the item
            ' name.
            mSQL = "SELECT SUM(price) FROM pending_order WHERE item_name = 'Takeout Fee' AND status = 'C' AND id IN (SELECT order_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & log_id & "))"
            Dim takeoutFee As Decimal = mQuery.SelectDecimal(mSQL, 0)

            mSQL = "SELECT SUM(price) FROM pending_order WHERE item_name = 'Delivery Fee' AND status = 'C' AND id IN (SELECT order_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & log_id & "))"
            Dim deliveryFee As Decimal = mQuery.SelectDecimal(mSQL, 0)

            ' Reloads tips from the logged rows. From here tips1 excludes invoice 1 again, and the
            ' comm values hold only invoice_id = 1 tips.
            mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & log_id & " AND invoice_id <> 1"
            cash_tips1 = mQuery.SelectDecimal(mSQL, 0)
            credit_tips1 = mQuery.SelectDecimal(mSQL, 1)
            check_tips1 = mQuery.SelectDecimal(mSQL, 2)
            giftcard_tips1 = mQuery.SelectDecimal(mSQL, 3)

            mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & log_id & " AND invoice_id = 1"
            cash_comm = mQuery.SelectDecimal(mSQL, 0)
            credit_comm = mQuery.SelectDecimal(mSQL, 1)
            check_comm = mQuery.SelectDecimal(mSQL, 2)
            giftcard_comm = mQuery.SelectDecimal(mSQL, 3)

            ' First pass over the categories. Each category's revenue share, percentage / 100
            ' times foodCost, is subtracted from credit_tips1. Example: foodCost 1000.00 and
            ' category percentages of 2 and 3 take 20.00 and 30.00, so credit tips of 100.00
            ' become 50.00.
            mSQL = "SELECT cat_id, cat_name FROM fee_groups_cats ORDER BY cat_name"
            Try
                mConn = New MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader

                Do While mReader.Read
                    Dim catIDa As Integer = mReader.GetValue(0)
                    Dim catNamea As String = mReader.GetString(1)
                    ' Reset on each row, so each subtraction below is exactly one category's
                    ' share.
                    Dim revenueTotal As Decimal = 0
                    ' Like the split below, this lookup matches both group_id and group_cat.
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'revenue' AND group_id = " & fee_group & " AND group_cat = " & catIDa
                    revenueTotal += ((mQuery.SelectDecimal(mSQL, 0) / 100) * foodCost)

                    'subtract revenue from credittips1
                    credit_tips1 = credit_tips1 - revenueTotal
                Loop
                mReader.Close()

                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()

            Catch ex As Exception
                ErrorLog.AppEventLog(ex, mSQL)
                mConn.Dispose()
            End Try

            ' A negative balance is carried into the next bucket in a fixed order: credit tips,
            ' credit gratuity, cash tips, cash gratuity, gift card tips, gift card gratuity. Each
            ' bucket that passes its shortfall on is set to 0. Example: credit_tips1 -30 with
            ' credit_comm 10 leaves credit_comm at -20, and a cash_tips1 of 50 then becomes 30.
            ' Check tips and check gratuity are not in the chain, and gift card gratuity can stay
            ' negative.
            If credit_tips1 < 0 Then
                credit_comm = credit_comm + credit_tips1
                credit_tips1 = 0
            End If
            If credit_comm < 0 Then
                cash_tips1 = cash_tips1 + credit_comm
                credit_comm = 0
            End If
            If cash_tips1 < 0 Then
                cash_comm = cash_comm + cash_tips1
                cash_tips1 = 0
            End If
            If cash_comm < 0 Then
                giftcard_tips1 = giftcard_tips1 + cash_comm
                cash_comm = 0
            End If
            If giftcard_tips1 < 0 Then
                giftcard_comm = giftcard_comm + giftcard_tips1
                giftcard_tips1 = 0
            End If

            ' Second pass over the same categories. Each category's total is the sum, over eleven
            ' split types, of percentage / 100 times the matching amount. Example: a cash_tip
            ' percentage of 10 with cash_tips1 of 30.00 adds 3.00. The revenue share is added here
            ' as well as being taken out of credit tips above.
            mSQL = "SELECT cat_id, cat_name FROM fee_groups_cats ORDER BY cat_name"
            Try
                mConn = New MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader

                Do While mReader.Read
                    Dim catIDa As Integer = mReader.GetValue(0)
                    Dim catNamea As String = mReader.GetString(1)
                    ' Reset for each category, so each printed line and stored row holds one
                    ' category's share only.
                    Dim total As Decimal = 0
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'revenue' AND group_id = " & fee_group & " AND group_cat = " & catIDa
                    total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * foodCost)
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'takeout_fee' AND group_id = " & fee_group & " AND group_cat = " & catIDa
                    total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * takeoutFee)
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'delivery_fee' AND group_id = " & fee_group & " AND group_cat = " & catIDa
                    total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * deliveryFee)
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'cash_tip' AND group_id = " & fee_group & " AND group_cat = " & catIDa
                    total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * cash_tips1)
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'credit_tip' AND group_id = " & fee_group & " AND group_cat = " & catIDa
                    total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * credit_tips1)
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'check_tip' AND group_id = " & fee_group & " AND group_cat = " & catIDa
                    total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * check_tips1)
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'giftcard_tip' AND group_id = " & fee_group & " AND group_cat = " & catIDa
                    total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * giftcard_tips1)
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'cash_gratuity' AND group_id = " & fee_group & " AND group_cat = " & catIDa
                    total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * cash_comm)
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'credit_gratuity' AND group_id = " & fee_group & " AND group_cat = " & catIDa
                    total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * credit_comm)
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'check_gratuity' AND group_id = " & fee_group & " AND group_cat = " & catIDa
                    total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * check_comm)
                    mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'giftcard_gratuity' AND group_id = " & fee_group & " AND group_cat = " & catIDa
                    total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * giftcard_comm)

                    'write to temp data table all data for each cat
                    printString2 &= MakePrintString(42, catNamea, Format(total, "c")) & vbCrLf

                    ' Stores each category share under this log_id with till_type 'E'. The
                    ' timestamp is taken from Now for each row, so rows of one report can differ
                    ' by a second.
                    mSQL = "INSERT INTO fee_groups_data (log_id, cat_id, total, date, till_type) VALUES (" & log_id & "," & catIDa & "," & total & ",'" & Format(Now, "yyyyMMddHHmmss") & "','E')"
                    mQuery.NonQuery(mSQL)

                    ' Accumulates on top of expectedCash, so the printed "Total Cash Due" equals
                    ' expected cash plus every category share.
                    totalCash += total

                Loop
                mReader.Close()

                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()

            Catch ex As Exception
                ErrorLog.AppEventLog(ex, mSQL)
                mConn.Dispose()
            End Try

            ' Printed only in this branch; a fee_group argument of 0 produces no total line from
            ' this section.
            printString2 &= vbCrLf & esc.Value & "|cATotal Cash Due: " & _
            Format(totalCash, "c") & vbCrLf

        End If

        'do categories
        If mQuery.GetSetting("fee_group") = "T" Then
            ' Runs independently of the fee_group argument. If a group was passed and the setting
            ' is also "T", both sections run and both insert rows into fee_groups_data.
            Dim totalCash As Decimal = expectedCash

            Dim connection As New MySqlConnection(mConnString)
            Dim selectString As String
            ' Lists each distinct fee_group value among the till rows that were just stamped with
            ' log_id. Each value is processed once.
            selectString = "SELECT fee_group FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & log_id & " GROUP BY fee_group"
            Try
                connection.Open()
                Dim command As New MySqlCommand(selectString, connection)
                Dim reader As MySqlDataReader = command.ExecuteReader
                Do While reader.Read
                    ' The fee_group parameter is overwritten for each row and used to filter till
                    ' and order rows. fee_group_val is used only for the percentage lookups.
                    fee_group = reader.GetValue(0)
                    Dim fee_group_val As Object = fee_group
                    mSQL = "SELECT fee_group_default FROM settings_pos"
                    ' For group 0 the percentages come from fee_group_default in settings_pos. The
                    ' row filters still use 0, so the amounts stay those of the ungrouped till
                    ' rows.
                    If fee_group = 0 Then fee_group_val = mQuery.SelectInteger(mSQL, 0)

                    mSQL = "SELECT SUM(price) FROM pending_order WHERE item_name = 'Takeout Fee' AND status = 'C' AND id IN (SELECT order_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & log_id & " AND fee_group = " & fee_group & "))"
                    Dim takeoutFee3 As Decimal = mQuery.SelectDecimal(mSQL, 0)

                    mSQL = "SELECT SUM(price) FROM pending_order WHERE item_name = 'Delivery Fee' AND status = 'C' AND id IN (SELECT order_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & log_id & " AND fee_group = " & fee_group & "))"
                    Dim deliveryFee3 As Decimal = mQuery.SelectDecimal(mSQL, 0)

                    mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & log_id & " AND invoice_id <> 1 AND fee_group = " & fee_group
                    Dim cash_tips3 As Decimal = mQuery.SelectDecimal(mSQL, 0)
                    Dim credit_tips3 As Decimal = mQuery.SelectDecimal(mSQL, 1)
                    Dim check_tips3 As Decimal = mQuery.SelectDecimal(mSQL, 2)
                    Dim giftcard_tips3 As Decimal = mQuery.SelectDecimal(mSQL, 3)

                    ' foodCost is replaced by this group's paid sum. Unlike the earlier value,
                    ' this sum includes invoice_id = 1 rows and has no tips taken out.
                    mSQL = "SELECT SUM(cash_paid + credit_paid + check_paid + giftcard_paid) FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & log_id & " AND fee_group = " & fee_group
                    foodCost = mQuery.SelectDecimal(mSQL, 0)

                    mSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & log_id & " AND invoice_id = 1 AND fee_group = " & fee_group
                    Dim cash_comm2 As Decimal = mQuery.SelectDecimal(mSQL, 0)
                    Dim credit_comm2 As Decimal = mQuery.SelectDecimal(mSQL, 1)
                    Dim check_comm2 As Decimal = mQuery.SelectDecimal(mSQL, 2)
                    Dim giftcard_comm2 As Decimal = mQuery.SelectDecimal(mSQL, 3)

                    ' Same revenue-against-credit-tips pass as above, but scoped to one group's
                    ' amounts and to the group's split percentages.
                    mSQL = "SELECT cat_id, cat_name FROM fee_groups_cats ORDER BY cat_name"
                    Try
                        mConn = New MySqlConnection(mConnString)
                        mConn.Open()
                        mCommand = New MySqlCommand(mSQL, mConn)
                        mReader = mCommand.ExecuteReader

                        Do While mReader.Read
                            Dim catIDa As Integer = mReader.GetValue(0)
                            Dim catNamea As String = mReader.GetString(1)
                            Dim revenueTotal As Decimal = 0
                            mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'revenue' AND group_id = " & fee_group_val & " AND group_cat = " & catIDa
                            ' As above, this lookup matches both group_id and group_cat.
                            revenueTotal += ((mQuery.SelectDecimal(mSQL, 0) / 100) * foodCost)

                            'subtract revenue from credittips1
                            credit_tips3 = credit_tips3 - revenueTotal
                        Loop
                        mReader.Close()

                        mCommand.Dispose()
                        mConn.Close()
                        mConn.Dispose()

                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, mSQL)
                        mConn.Dispose()
                    End Try

                    ' Same carry-forward chain as above, applied to this group's buckets; check
                    ' amounts are again left out of the chain.
                    If credit_tips3 < 0 Then
                        credit_comm2 = credit_comm2 + credit_tips3
                        credit_tips3 = 0
                    End If
                    If credit_comm2 < 0 Then
                        cash_tips3 = cash_tips3 + credit_comm2
                        credit_comm2 = 0
                    End If
                    If cash_tips3 < 0 Then
                        cash_comm2 = cash_comm2 + cash_tips3
                        cash_tips3 = 0
                    End If
                    If cash_comm2 < 0 Then
                        giftcard_tips3 = giftcard_tips3 + cash_comm2
                        cash_comm2 = 0
                    End If
                    If giftcard_tips3 < 0 Then
                        giftcard_comm2 = giftcard_comm2 + giftcard_tips3
                        giftcard_tips3 = 0
                    End If

                    ' Second per-group pass. It stores one row per category per group, so a
                    ' category can get several fee_groups_data rows for a single log_id. No line
                    ' is printed here.
                    mSQL = "SELECT cat_id, cat_name FROM fee_groups_cats ORDER BY cat_name"
                    Try
                        mConn = New MySqlConnection(mConnString)
                        mConn.Open()
                        mCommand = New MySqlCommand(mSQL, mConn)
                        mReader = mCommand.ExecuteReader

                        Do While mReader.Read
                            Dim catIDa As Integer = mReader.GetValue(0)
                            Dim catNamea As String = mReader.GetString(1)
                            Dim total As Decimal = 0
                            mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'revenue' AND group_id = " & fee_group_val & " AND group_cat = " & catIDa
                            total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * foodCost)
                            mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'takeout_fee' AND group_id = " & fee_group_val & " AND group_cat = " & catIDa
                            total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * takeoutFee3)
                            mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'delivery_fee' AND group_id = " & fee_group_val & " AND group_cat = " & catIDa
                            total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * deliveryFee3)
                            mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'cash_tip' AND group_id = " & fee_group_val & " AND group_cat = " & catIDa
                            total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * cash_tips3)
                            mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'credit_tip' AND group_id = " & fee_group_val & " AND group_cat = " & catIDa
                            total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * credit_tips3)
                            mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'check_tip' AND group_id = " & fee_group_val & " AND group_cat = " & catIDa
                            total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * check_tips3)
                            mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'giftcard_tip' AND group_id = " & fee_group_val & " AND group_cat = " & catIDa
                            total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * giftcard_tips3)
                            mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'cash_gratuity' AND group_id = " & fee_group_val & " AND group_cat = " & catIDa
                            total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * cash_comm2)
                            mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'credit_gratuity' AND group_id = " & fee_group_val & " AND group_cat = " & catIDa
                            total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * credit_comm2)
                            mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'check_gratuity' AND group_id = " & fee_group_val & " AND group_cat = " & catIDa
                            total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * check_comm2)
                            mSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'giftcard_gratuity' AND group_id = " & fee_group_val & " AND group_cat = " & catIDa
                            total += ((mQuery.SelectDecimal(mSQL, 0) / 100) * giftcard_comm2)

                            'write to temp data table all data for each cat
                            mSQL = "INSERT INTO fee_groups_data (log_id, cat_id, total, date, till_type) VALUES (" & log_id & "," & catIDa & "," & total & ",'" & Format(Now, "yyyyMMddHHmmss") & "','E')"
                            mQuery.NonQuery(mSQL)

                            ' Accumulated across all groups and categories on top of expectedCash.
                            totalCash += total

                        Loop
                        mReader.Close()

                        mCommand.Dispose()
                        mConn.Close()
                        mConn.Dispose()

                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, mSQL)
                        mConn.Dispose()
                    End Try
                Loop
                reader.Close()
                command.Dispose()
                connection.Close()
                connection.Dispose()
            Catch ex As Exception
                ' A failure in the outer group query stops the remaining groups. The summary below
                ' still prints whatever rows were already stored.
                ErrorLog.AppEventLog(ex, selectString)
                connection.Dispose()
            End Try

            ' The header carries no group name, because the lines below merge every group handled
            ' for this log.
            printString2 &= vbCrLf & esc.Value & "|cA" & _
            esc.Value & "|bCFee Group" & vbCrLf & _
            esc.Value & "|N"

            ' Sums the stored shares by category for this log_id. When both sections ran, this
            ' also includes the rows written by the fee_group argument section, while totalCash
            ' does not.
            mSQL = "SELECT SUM(total), cat_id FROM fee_groups_data WHERE log_id = " & log_id & " GROUP BY cat_id"
            Try
                mConn = New MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader

                Do While mReader.Read
                    ' The category name is fetched with a separate query for each summed row.
                    mSQL = "SELECT cat_name FROM fee_groups_cats WHERE cat_id = " & mReader.GetValue(1)
                    Dim category As String = mQuery.SelectString(mSQL, 0)
                    ' SUM over numeric totals is read back as Decimal.
                    Dim sum As Decimal = mReader.GetDecimal(0)
                    printString2 &= MakePrintString(42, category, Format(sum, "c")) & vbCrLf
                Loop
                mReader.Close()

                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()

            Catch ex As Exception
                ErrorLog.AppEventLog(ex, mSQL)
                mConn.Dispose()
            End Try


            ' Cash due here is expectedCash plus the shares computed in this section only.
            printString2 &= vbCrLf & esc.Value & "|cATotal Cash Due: " & _
            Format(totalCash, "c") & vbCrLf

        End If

        ' The footer date is the "g" short date and time captured when the report began, not at
        ' print time.
        printString2 &= vbCrLf & esc.Value & "|cA" & todaysDate & vbCrLf & vbCrLf

        ' Blank lines are left for the employee and manager signatures.
        printString2 &= "EMP SIGN: _______________________________" & vbCrLf & vbCrLf
        printString2 &= "MGR SIGN: _______________________________" & vbCrLf & vbCrLf

        ' The closing printer sequence is appended after the signature lines.
        printString2 &= esc.Value & "|fP"

        ' By the time the string is returned, the log insert, the status changes and the fee-group
        ' rows have already been sent to the database, so discarding the result does not undo the
        ' close-out.
        Return printString2
    End Function
End Class
