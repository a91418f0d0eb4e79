' Builds the end-of-day sales report from every row still marked eod_status = 'O' in orders,
' refunds, coupons, comps, removals and the two till tables. Each figure is queried through the
' shared mQuery helper and the class's mSQL field, which each step overwrites before its query
' runs. The totals are first written as one row into end_of_day. Some are then adjusted and laid
' out with MakePrintString into a printer string with embedded escape sequences, sent as
' notifications and returned. Two settings read through GetSetting change the results: one decides
' whether orders on account are counted, and the other decides whether tips go through payroll,
' which changes both the cash deposit arithmetic and where the tips line prints.
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.Compatibility.VB6
Partial Public Class Orders

    ''' <summary>
    ''' Takes the manager id stored on the end_of_day row and a header flag; when header is False, a
    ''' "Deposit Summary" heading is printed before the deposit section. No As clause is given, so
    ''' the report string comes back typed as Object. Nothing in this method updates eod_status, so
    ''' a second call sums the same open rows again and inserts another end_of_day row.
    ''' </summary>
    Public Function CreateEndOfDayReport(ByVal managerID As Integer, ByVal header As Boolean)
        Dim accounts As Decimal
        Dim avg_check As Decimal
        Dim tips_check As Decimal
        Dim compTotal As Decimal
        Dim comp_cnt As Integer
        Dim coupsPos, coupsNeg As String
        Dim discounts As Decimal
        Dim coups_cnt As Integer
        Dim coups_cnt_total As Integer
        Dim coups_total As Decimal
        Dim tips_credit As Decimal
        ' A one-character ESC (Chr 27) that prefixes each printer control sequence in the report
        ' text, such as |cA, |bC and |N.
        Dim esc As New FixedLengthString(1)
        esc.Value = Chr(27)
        ' Tender totals count only completed (status 'C') orders of the eight service methods
        ' listed. Deposits ('A'), account payments ('Y') and pay ins/outs ('P') fall outside these
        ' sums, unlike some of the per-method totals below.
        mSQL = "SELECT SUM(cash_paid) AS cash_paid, SUM(credit_paid) AS credit_paid, SUM(check_paid) AS check_paid, " & _
            "SUM(giftcard_paid) AS giftcard_paid FROM orders WHERE eod_status = 'O' AND (method = 'B' OR method = 'V' " & _
            "OR method = 'T' OR method = 'D' OR method = 'L' OR method = 'F' OR method = 'G' OR method = 'U') AND status = 'C'"

        Dim sales_cash, sales_credit, sales_check, sales_giftcard As Decimal
        Dim sales_cash_cnt, sales_credit_cnt, sales_check_cnt, sales_giftcard_cnt As Integer
        Dim giftcardsRedeemedTotal As Decimal
        Dim giftcardsRedeemedCnt As Integer
        Dim giftcardsSoldTotal As Decimal
        Dim giftcardsSoldCnt As Integer
        Dim tips_giftcard As Decimal
        Dim notify As Notifications
        Dim guests, transactions As Integer
        Dim netInc, netDec As Decimal
        Dim post_send_removals_total As Decimal
        Dim post_send_removals_cnt As Integer
        Dim pre_send_removals_total As Decimal
        Dim pre_send_removals_cnt As Integer
        Dim eodStr As String
        Dim refunds As Decimal
        Dim refunds_cnt As Integer
        Dim account_payments_total As Decimal
        Dim account_payments_cnt As Integer
        Dim bar_total As Decimal
        Dim bar_cnt As Integer
        Dim delivery_total As Decimal
        Dim delivery_cnt As Integer
        Dim deposit_total As Decimal
        Dim deposit_cnt As Integer
        Dim dine_in_total As Decimal
        Dim dine_in_cnt As Integer
        Dim drive_thru_total As Decimal
        Dim drive_thru_cnt As Integer
        Dim for_here_total As Decimal
        Dim for_here_cnt As Integer
        Dim salesGross, adjGross, salesNet, table_total As Decimal
        Dim table_cnt As Integer
        Dim take_out_total As Decimal
        Dim take_out_cnt As Integer
        Dim tax_collected, to_go_total As Decimal
        Dim to_go_cnt As Integer

        ' The same mSQL is passed four times, each call reading a different column index of the
        ' one result row, so all four reads must happen before mSQL is reassigned.
        sales_cash = mQuery.SelectDecimal(mSQL, 0)
        sales_credit = mQuery.SelectDecimal(mSQL, 1)
        sales_check = mQuery.SelectDecimal(mSQL, 2)
        sales_giftcard = mQuery.SelectDecimal(mSQL, 3)

        Dim eodBlindDeposit As String = ""
        ' With accounts_cash_basis set to "N", orders still on account (status 'A') join completed
        ' ones in the transaction counts and per-method totals that follow; any other value limits
        ' them to status 'C'. The tender sums above always use status 'C' alone.
        If mQuery.GetSetting("accounts_cash_basis") = "N" Then
            eodBlindDeposit = "(status = 'C' OR status = 'A')"
        Else
            eodBlindDeposit = "status = 'C'"
        End If

        'Count transactions - cash sales
        mSQL = "SELECT COUNT(*) AS trans FROM orders WHERE eod_status = 'O' AND " & eodBlindDeposit & " AND cash_paid > 0"
        ' Each count covers orders with a positive amount in that tender column, so an order split
        ' across cash and credit is counted once in each.
        sales_cash_cnt = mQuery.SelectInteger(mSQL, 0)

        'Count transactions - credit sales
        mSQL = "SELECT COUNT(*) AS trans FROM orders WHERE eod_status = 'O' AND " & eodBlindDeposit & " AND credit_paid > 0"
        sales_credit_cnt = mQuery.SelectInteger(mSQL, 0)

        'Count transactions - check sales
        mSQL = "SELECT COUNT(*) AS trans FROM orders WHERE eod_status = 'O' AND " & eodBlindDeposit & " AND check_paid > 0"
        sales_check_cnt = mQuery.SelectInteger(mSQL, 0)

        'Count transactions - gift sales
        mSQL = "SELECT COUNT(*) AS trans FROM orders WHERE eod_status = 'O' AND " & eodBlindDeposit & " AND giftcard_paid > 0"
        sales_giftcard_cnt = mQuery.SelectInteger(mSQL, 0)

        '------------------------- SMART REPORTING FOR ADDITIONAL DATABASE COUNTING ------------------------------------------------------------------------------------

        'Count transactions - bar
        mSQL = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE eod_status = 'O' AND method = 'B' AND " & eodBlindDeposit
        ' Each service-method query returns one row: column 0 is the grand_total sum and column 1
        ' the row count. The method letter in each query matches the print label used for that
        ' figure further down.
        bar_total = mQuery.SelectDecimal(mSQL, 0)
        bar_cnt = mQuery.SelectInteger(mSQL, 1)

        'Count transactions - table
        mSQL = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE eod_status = 'O' AND method = 'L' AND " & eodBlindDeposit
        table_total = mQuery.SelectDecimal(mSQL, 0)
        table_cnt = mQuery.SelectInteger(mSQL, 1)

        'Count transactions - dine in
        mSQL = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE eod_status = 'O' AND method = 'D' AND " & eodBlindDeposit
        dine_in_total = mQuery.SelectDecimal(mSQL, 0)
        dine_in_cnt = mQuery.SelectInteger(mSQL, 1)

        'Count transactions - take out
        mSQL = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE eod_status = 'O' AND method = 'T' AND " & eodBlindDeposit
        take_out_total = mQuery.SelectDecimal(mSQL, 0)
        take_out_cnt = mQuery.SelectInteger(mSQL, 1)

        'Count transactions - delivery
        mSQL = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE eod_status = 'O' AND method = 'V' AND " & eodBlindDeposit
        delivery_total = mQuery.SelectDecimal(mSQL, 0)
        delivery_cnt = mQuery.SelectInteger(mSQL, 1)

        'Count transactions - deposits
        mSQL = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE eod_status = 'O' AND method = 'A' AND " & eodBlindDeposit
        ' Deposits (method 'A') are counted here, and their count joins the transaction total
        ' later, although they never appear in the tender sums.
        deposit_total = mQuery.SelectDecimal(mSQL, 0)
        deposit_cnt = mQuery.SelectInteger(mSQL, 1)

        'Count transactions - for here
        mSQL = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE eod_status = 'O' AND method = 'F' AND " & eodBlindDeposit
        for_here_total = mQuery.SelectDecimal(mSQL, 0)
        for_here_cnt = mQuery.SelectInteger(mSQL, 1)

        'Count transactions - to go
        mSQL = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE eod_status = 'O' AND method = 'G' AND " & eodBlindDeposit
        to_go_total = mQuery.SelectDecimal(mSQL, 0)
        to_go_cnt = mQuery.SelectInteger(mSQL, 1)

        'Count transactions - drive thru
        mSQL = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE eod_status = 'O' AND method = 'U' AND " & eodBlindDeposit
        drive_thru_total = mQuery.SelectDecimal(mSQL, 0)
        drive_thru_cnt = mQuery.SelectInteger(mSQL, 1)

        'Count transactions - account payments
        mSQL = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE eod_status = 'O' AND method = 'Y' AND " & eodBlindDeposit
        account_payments_total = mQuery.SelectDecimal(mSQL, 0)
        account_payments_cnt = mQuery.SelectInteger(mSQL, 1)
        'End Smart Reports Assignments ---------------------------------------------------------------------------------------------------------------------

        'Sum cash voids
        mSQL = "SELECT SUM(cash_paid + credit_paid + check_paid + giftcard_paid) AS voids, COUNT(*) AS total_count FROM orders WHERE eod_status = 'O' AND status = 'V'"
        Dim TipsBuild, TipsToPay As String
        Dim cashDeposit, check_deposit, credit_deposit, giftcard_deposit, tips_to_pay As Decimal
        ' Voids cover status 'V' orders of any method, totalling all four paid columns; the total
        ' and the count come from columns 0 and 1 of the same row.
        Dim voidsTotal As Decimal = mQuery.SelectDecimal(mSQL, 0)
        Dim voidsTotalCnt As Integer = mQuery.SelectInteger(mSQL, 1)

        'Sum cash refunds
        mSQL = "SELECT SUM(amount) AS refunds, COUNT(*) AS total_count FROM refunds WHERE eod_status = 'O'"
        ' Refunds come from their own table and are later subtracted from net sales.
        refunds = mQuery.SelectDecimal(mSQL, 0)
        refunds_cnt = mQuery.SelectInteger(mSQL, 1)

        'Sum cash Net Change Increase
        mSQL = "SELECT SUM(grand_total) FROM orders WHERE method = 'P' AND grand_total > 0 AND eod_status = 'O'"
        ' Method 'P' rows are pay ins and pay outs, split by the sign of grand_total, so netInc is
        ' zero or positive and netDec zero or negative.
        netInc = mQuery.SelectDecimal(mSQL, 0)

        'Sum cash Net Change Decrease
        mSQL = "SELECT SUM(grand_total) FROM orders WHERE method = 'P' AND grand_total < 0 AND eod_status = 'O'"
        netDec = mQuery.SelectDecimal(mSQL, 0)

        'Sum giftcard sold
        mSQL = "SELECT SUM(price), COUNT(*) FROM pending_order WHERE giftcard_id != 0 AND status = 'C' AND id IN (SELECT order_id FROM orders WHERE eod_status = 'O')"
        ' Gift cards sold are status 'C' pending_order lines with a nonzero giftcard_id whose id
        ' appears as an order_id among open orders.
        giftcardsSoldTotal = mQuery.SelectDecimal(mSQL, 0)
        giftcardsSoldCnt = mQuery.SelectInteger(mSQL, 1)

        'Sum giftcard redemption
        mSQL = "SELECT SUM(giftcard_redeemed), COUNT(*) FROM orders WHERE eod_status = 'O' AND status = 'C' AND giftcard_redeemed > 0"
        giftcardsRedeemedTotal = mQuery.SelectDecimal(mSQL, 0)
        giftcardsRedeemedCnt = mQuery.SelectInteger(mSQL, 1)

        'tax & grand
        mSQL = "SELECT SUM(taxtotal), SUM(grand_total), SUM(discount) FROM orders WHERE status = 'C' AND eod_status = 'O' AND " & _
            "(method = 'B' OR method = 'V' OR method = 'T' OR method = 'D' OR method = 'L' OR method = 'A' OR method = 'U' OR method = 'F' OR method = 'G')"
        ' Tax, grand total and discount come from completed orders of nine methods, which here
        ' include deposits ('A').
        tax_collected = mQuery.SelectDecimal(mSQL, 0)
        salesGross = mQuery.SelectDecimal(mSQL, 1)
        discounts = mQuery.SelectDecimal(mSQL, 2)
        ' Adding discounts back gives gross before discount, and subtracting them again leaves
        ' adjGross equal to the raw grand_total sum. For example, grand totals of 1000, discounts
        ' of 50, tax of 80, refunds of 20 and gift cards sold of 30 give salesGross 1050, adjGross
        ' 1000 and salesNet 1050 - 50 - 80 - 20 - 30 = 870.
        salesGross += discounts

        adjGross = salesGross - discounts

        salesNet = salesGross - discounts - tax_collected - refunds - giftcardsSoldTotal

        'Tips
        cashDeposit = 0
        tips_to_pay = 0
        ' When tips go through payroll, the cash expected is every cash payment from both till
        ' tables, and the tips of every tender are reported as tips to pay.
        If mQuery.GetSetting("tips_paycheck") = "Y" Then
            mSQL = "SELECT SUM(cash_paid), SUM(cash_tips + credit_tips + check_tips + giftcard_tips) FROM " & _
                "tills_employees WHERE eod_status = 'O'"
            cashDeposit += mQuery.SelectDecimal(mSQL, 0)
            tips_to_pay += mQuery.SelectDecimal(mSQL, 1)
            mSQL = "SELECT SUM(cash_paid), SUM(cash_tips + credit_tips + check_tips + giftcard_tips) FROM " & _
                "tills_register_trans WHERE eod_status = 'O'"
            cashDeposit += mQuery.SelectDecimal(mSQL, 0)
            tips_to_pay += mQuery.SelectDecimal(mSQL, 1)
        Else
            ' Otherwise, non-cash tips are taken off each till table's cash total, and cash tips
            ' on rows with invoice_id 1 are taken off as well. Example: employee tills with cash
            ' 500 and non-cash tips 40, invoice-1 cash tips of 5 and 0, and register tills with
            ' cash 200 and non-cash tips 10 give cashDeposit 500 - 40 - 5 - 0 + 200 - 10 = 645 and
            ' tips_to_pay 50.
            mSQL = "SELECT SUM(cash_paid), SUM(credit_tips + check_tips + giftcard_tips) FROM tills_employees " & _
                "WHERE eod_status = 'O'"
            ' Column 1 of the same query is read twice: once subtracted from cash and once added
            ' to tips.
            cashDeposit += mQuery.SelectDecimal(mSQL, 0) - mQuery.SelectDecimal(mSQL, 1)
            tips_to_pay += mQuery.SelectDecimal(mSQL, 1)
            mSQL = "SELECT SUM(cash_tips) FROM tills_employees WHERE eod_status = 'O' AND invoice_id = 1"
            cashDeposit -= mQuery.SelectDecimal(mSQL, 0)
            mSQL = "SELECT SUM(cash_tips) FROM tills_register_trans WHERE eod_status = 'O' AND invoice_id = 1"
            cashDeposit -= mQuery.SelectDecimal(mSQL, 0)
            mSQL = "SELECT SUM(cash_paid), SUM(credit_tips + check_tips + giftcard_tips) FROM tills_register_trans " & _
                "WHERE eod_status = 'O'"
            cashDeposit += mQuery.SelectDecimal(mSQL, 0) - mQuery.SelectDecimal(mSQL, 1)
            tips_to_pay += mQuery.SelectDecimal(mSQL, 1)
        End If

        ' Credit, check and gift card deposits are summed the same way from both till tables, each
        ' adding its tips to its paid amount, whatever the tips_paycheck setting.
        mSQL = "SELECT SUM(credit_paid + credit_tips) FROM tills_employees WHERE eod_status = 'O'"
        credit_deposit = mQuery.SelectDecimal(mSQL, 0)
        mSQL = "SELECT SUM(credit_paid + credit_tips) FROM tills_register_trans WHERE eod_status = 'O'"
        credit_deposit += mQuery.SelectDecimal(mSQL, 0)

        mSQL = "SELECT SUM( credit_tips) FROM tills_employees WHERE eod_status = 'O'"
        tips_credit = mQuery.SelectDecimal(mSQL, 0)
        mSQL = "SELECT SUM( credit_tips) FROM tills_register_trans WHERE eod_status = 'O'"
        tips_credit += mQuery.SelectDecimal(mSQL, 0)

        mSQL = "SELECT SUM(check_paid), SUM(check_tips) FROM tills_employees WHERE eod_status = 'O'"
        ' check_deposit includes check tips, while tips_check keeps the tips alone for their own
        ' report line; the gift card block below follows the same pattern.
        check_deposit = mQuery.SelectDecimal(mSQL, 0) + mQuery.SelectDecimal(mSQL, 1)
        tips_check = mQuery.SelectDecimal(mSQL, 1)
        mSQL = "SELECT SUM(check_paid), SUM(check_tips) FROM tills_register_trans WHERE eod_status = 'O'"
        check_deposit += mQuery.SelectDecimal(mSQL, 0) + mQuery.SelectDecimal(mSQL, 1)
        tips_check += mQuery.SelectDecimal(mSQL, 1)
        mSQL = "SELECT SUM(giftcard_paid), SUM(giftcard_tips) FROM tills_employees WHERE eod_status = 'O'"
        giftcard_deposit = mQuery.SelectDecimal(mSQL, 0) + _
            mQuery.SelectDecimal(mSQL, 1)
        tips_giftcard = mQuery.SelectDecimal(mSQL, 1)
        mSQL = "SELECT SUM(giftcard_paid), SUM(giftcard_tips) FROM tills_register_trans WHERE eod_status = 'O'"
        giftcard_deposit += mQuery.SelectDecimal(mSQL, 0) + mQuery.SelectDecimal(mSQL, 1)
        tips_giftcard += mQuery.SelectDecimal(mSQL, 1)

        'Guests
        mSQL = "SELECT SUM(numGuests) FROM orders WHERE eod_status = 'O'"
        ' Guests are summed over every open order regardless of status.
        guests = mQuery.SelectInteger(mSQL, 0)
        ' Transactions are the four per-tender counts plus deposits, so a split-tender order adds
        ' more than one. Average check divides net sales by that figure; for example, 870 over 29
        ' transactions gives 30. With zero transactions, the average is 0 instead of a division by
        ' zero.
        transactions = sales_cash_cnt + sales_credit_cnt + sales_check_cnt + sales_giftcard_cnt + deposit_cnt
        If transactions <> 0 Then
            avg_check = salesNet / transactions
        Else
            avg_check = 0
        End If

        'Pre-send removals
        mSQL = "SELECT SUM(price), COUNT(*) FROM orders_removals WHERE eod_status = 'O' AND manager_id = 0"
        ' Removals with manager_id 0 count as pre-send, and any other manager_id as post-send.
        pre_send_removals_total = mQuery.SelectDecimal(mSQL, 0)
        pre_send_removals_cnt = mQuery.SelectInteger(mSQL, 1)

        'Post-send removals
        mSQL = "SELECT SUM(price), COUNT(*) FROM orders_removals WHERE eod_status = 'O' AND manager_id != 0"
        post_send_removals_total = mQuery.SelectDecimal(mSQL, 0)
        post_send_removals_cnt = mQuery.SelectInteger(mSQL, 1)

        coupsNeg = ""
        coupsPos = ""

        ' Coupons whose advanced record has cat_id 0 form the first "Discounts" line. coupsNeg
        ' holds lines with negated amounts for the sales section, and coupsPos the same lines with
        ' positive amounts for the deposit section.
        mSQL = "SELECT SUM(amount), COUNT(*) FROM orders_coupons WHERE eod_status = 'O' AND coupon_id IN (SELECT coupon_id FROM coupons_advanced WHERE cat_id = 0)"
        coups_cnt = mQuery.SelectInteger(mSQL, 1)
        ' coups_cnt_total starts from this count and gains each category's count in the loop
        ' below; it is the coupon count stored in the end_of_day row.
        coups_cnt_total = coups_cnt
        coups_total = mQuery.SelectDecimal(mSQL, 0)
        coupsNeg &= MakePrintString(My.Settings.register_chars, "Discounts (" & coups_cnt & "):", _
            Format(-coups_total, "c")) & vbCrLf
        coupsPos &= MakePrintString(My.Settings.register_chars, "Discounts (" & coups_cnt & "):", _
            Format(coups_total, "c")) & vbCrLf

        ' Each row of coupons_category adds one labeled line to both strings, using the category
        ' id and name read while the reader is open. mSQL is reassigned inside the loop, so after
        ' the first row the field no longer holds the category query.
        mSQL = "SELECT cat_id, name FROM coupons_category"
        Try
            ' The category reader uses the class's shared mConn, mCommand and mReader fields,
            ' opened on mConnString.
            mConn = New MySql.Data.MySqlClient.MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            Do While mReader.Read()
                ' The category id is written straight into the SQL text.
                mSQL = "SELECT SUM(amount), COUNT(*) FROM orders_coupons WHERE eod_status = 'O' AND coupon_id IN " & _
                    "(SELECT coupon_id FROM coupons_advanced WHERE cat_id = " & mReader.GetValue(0) & ")"
                coups_cnt = mQuery.SelectInteger(mSQL, 1)
                coups_cnt_total += coups_cnt
                coups_total = mQuery.SelectDecimal(mSQL, 0)

                coupsNeg &= MakePrintString(My.Settings.register_chars, mReader.GetString(1) & " (" & _
                    coups_cnt & "):", Format(-coups_total, "c")) & vbCrLf
                coupsPos &= MakePrintString(My.Settings.register_chars, mReader.GetString(1) & " (" & _
                    coups_cnt & "):", Format(coups_total, "c")) & vbCrLf
            Loop
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ' On any failure, the error is logged with whichever query text mSQL holds at that
            ' moment, and the connection is disposed. The report then continues with whatever
            ' coupon lines were gathered before the failure.
            ErrorLog.AppEventLog(ex, mSQL)
            mConn.Dispose()
        End Try

        'Comps
        mSQL = "SELECT SUM(comp), COUNT(*) FROM orders_comps WHERE eod_status = 'O' AND comp < 0"
        ' Only negative comp values are summed, so compTotal is zero or negative.
        compTotal = mQuery.SelectDecimal(mSQL, 0)
        comp_cnt = mQuery.SelectInteger(mSQL, 1)

        'Insert into end-of-day table
        mSQL = "INSERT INTO end_of_day (manager_id, date, sales_cash, sales_credit, sales_check, " & _
       "sales_giftcard, sales_cash_cnt, sales_credit_cnt, sales_check_cnt, sales_giftcard_cnt, voids, " & _
       "voids_cnt, refunds, refunds_cnt, deposit_exp, deposit_act, sales_net, sales_tax, sales_gross, " & _
       "sales_gross_adj, pay_ins, pay_outs, cash_total, num_guests, avg_check, num_trans, pre_send, " & _
       "pre_send_cnt, post_send, post_send_cnt, coups, coups_cnt, comps, comps_cnt, sales_bar, sales_table, " & _
       "sales_dinein, sales_takeout, sales_delivery, sales_bar_cnt, sales_table_cnt, " & _
       "sales_dinein_cnt, sales_takeout_cnt, sales_delivery_cnt) VALUES ('" & _
       managerID & "','" & Format(Now, "yyyyMMddHHmmss") & "','" & sales_cash & "','" & sales_credit & _
       "','" & sales_check & "','" & sales_giftcard & "','" & sales_cash_cnt & "','" & sales_credit_cnt & _
       "','" & sales_check_cnt & "','" & sales_giftcard_cnt & "','" & _
       voidsTotal & "','" & voidsTotalCnt & "','" & refunds & "','" & _
        refunds_cnt & "','" & cashDeposit & "','" & _
       cashDeposit & "','" & salesNet & "','" & tax_collected & "','" & salesGross & "','" & _
        adjGross & "','" & netInc & "','" & netDec & "','" & _
        cashDeposit & "','" & guests & "','" & avg_check & "','" & transactions & "','" & _
        pre_send_removals_total & "','" & _
       pre_send_removals_cnt & "','" & post_send_removals_total & "','" & _
       post_send_removals_cnt & "','" & discounts & "','" & _
       coups_cnt_total & "','" & compTotal & "','" & _
       comp_cnt & "','" & bar_total & "','" & table_total & "','" & dine_in_total & _
       "','" & take_out_total & "','" & delivery_total & "','" & _
       bar_cnt & "','" & table_cnt & "','" & dine_in_cnt & "','" & _
       take_out_cnt & "','" & delivery_cnt & "')"

        ' Values are concatenated into the row as quoted text, with the date formatted as
        ' yyyyMMddHHmmss. The row is written before the gross adjustments below, so its
        ' sales_gross and sales_gross_adj exclude tips, pay ins/outs and comps, while the printed
        ' report includes them. cashDeposit fills deposit_exp, deposit_act and cash_total alike,
        ' and discounts fills coups. Of the per-method figures, only bar, table, dine-in, takeout
        ' and delivery are stored.
        mQuery.NonQuery(mSQL)

        ' The heading is centered and resized with printer sequences and followed by the current
        ' time in general date format.
        eodStr = esc.Value & "|cA" & esc.Value & "|3CEnd of Day Report" & vbCrLf & Format(Now, "g") & vbCrLf & vbCrLf
        ' InStr returns the match position, so any nonzero position of the training database name
        ' in the connection string adds a training-mode banner.
        If InStr(mConnString, "melratra_trainer") Then
            eodStr += vbCrLf & esc.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N"
        End If
        TipsBuild = ""
        TipsToPay = ""

        TipsBuild = MakePrintString(My.Settings.register_chars, "Tips Collected", Format(tips_to_pay, "c")) & vbCrLf
        ' TipsToPay shows tips as a negative amount. It prints in the sales section when tips go
        ' through payroll and in the cash section otherwise, matching the figure they were taken
        ' from.
        TipsToPay = MakePrintString(My.Settings.register_chars, "Tips Collected", Format(-tips_to_pay, "c")) & vbCrLf

        'Add in tips if tips paid through paycheck.
        If mQuery.GetSetting("tips_paycheck") = "Y" Then
            ' From here on, salesGross and adjGross change only the printed report and the
            ' notifications.
            salesGross = salesGross + tips_to_pay
            adjGross = adjGross + tips_to_pay
        End If

        ' Pay ins are removed, pay outs (negative) are added back, and comps (negative) are added
        ' back as a positive amount. Example: 1050 with pay ins of 100, pay outs of -40 and comps
        ' of -25 becomes 1050 - 100 + 40 + 25 = 1015.
        salesGross = salesGross - netInc
        salesGross = salesGross - netDec
        salesGross = salesGross + -compTotal

        mSQL = "SELECT SUM(grand_total) FROM orders WHERE status = 'A' AND eod_status = 'O'"
        ' Accounts Invoiced totals open orders left on account (status 'A').
        accounts = mQuery.SelectDecimal(mSQL, 0)

        ' |bC makes the next line bold and |N returns to normal, so each bold total is followed by
        ' |N before the detail lines.
        eodStr &= esc.Value + "|N" & esc.Value & "|bC" & _
        MakePrintString(My.Settings.register_chars, "Gross Sales:", Format(salesGross, "c")) & vbCrLf & _
        esc.Value & "|N" & coupsNeg & _
        MakePrintString(My.Settings.register_chars, "Comps:", Format(compTotal, "c")) & vbCrLf
        eodStr &= MakePrintString(My.Settings.register_chars, "Pay Ins:", Format(netInc, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Pay Outs:", Format(netDec, "c")) & vbCrLf & _
            esc.Value & "|bC" & _
            MakePrintString(My.Settings.register_chars, "Adjusted Gross:", Format(adjGross, "c")) & vbCrLf & _
            esc.Value & "|N" & _
            MakePrintString(My.Settings.register_chars, "Tax Collected:", Format(-tax_collected, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Giftcards Sold (" & giftcardsSoldCnt & "):", Format(-giftcardsSoldTotal, "c")) & vbCrLf
        ' When tips go through payroll, the negative tips line sits between gift cards sold and
        ' Net Sales.
        If mQuery.GetSetting("tips_paycheck") = "Y" Then
            eodStr += TipsToPay
        End If

        eodStr &= esc.Value & "|bC" & _
    MakePrintString(My.Settings.register_chars, "Net Sales:", _
    Format(salesNet, "c")) & vbCrLf & vbCrLf

        ' When a heading is not already supplied by the caller, a centered, resized "Deposit
        ' Summary" title opens the deposit section.
        If (header = False) Then
            eodStr += esc.Value & "|N" & esc.Value & "|cA" & esc.Value & "|3CDeposit Summary" & vbCrLf & vbCrLf
        End If
        eodStr &= MakePrintString(My.Settings.register_chars, "Cash Trans (" & _
            sales_cash_cnt & "):", Format(sales_cash, "c")) & vbCrLf
        ' When tips are paid from the drawer, the negative tips line is listed under cash, since
        ' they were subtracted from the cash deposit.
        If mQuery.GetSetting("tips_paycheck") <> "Y" Then
            eodStr += TipsToPay
        End If

        ' Pay ins and outs are shown again here because they move drawer cash; "Cash Deposit
        ' Expected" is the cashDeposit computed in the tips step.
        eodStr &= MakePrintString(My.Settings.register_chars, "Pay Ins:", Format(netInc, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Pay Outs:", Format(netDec, "c")) & vbCrLf & _
            esc.Value & "|bC" & _
            MakePrintString(My.Settings.register_chars, "Cash Deposit Expected:", Format(cashDeposit, "c")) & vbCrLf & vbCrLf

        ' Each tender block lists the sales, the tips and a bold expected deposit, where the
        ' deposit is paid plus tips from both till tables.
        eodStr &= esc.Value & "|N" & _
            MakePrintString(My.Settings.register_chars, "Credit Trans (" & _
            sales_credit_cnt & "):", Format(sales_credit, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Credit Tips:", Format(tips_credit, "c")) & vbCrLf & _
            esc.Value & "|bC" & _
            MakePrintString(My.Settings.register_chars, "Credit Deposit Expected:", Format(credit_deposit, "c")) & vbCrLf & vbCrLf

        eodStr &= esc.Value & "|N" & _
            MakePrintString(My.Settings.register_chars, "Check Trans (" & _
            sales_check_cnt & "):", Format(sales_check, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Check Tips:", Format(tips_check, "c")) & vbCrLf & _
            esc.Value & "|bC" & _
            MakePrintString(My.Settings.register_chars, "Check Deposit Expected:", Format(check_deposit, "c")) & vbCrLf & vbCrLf

        eodStr &= MakePrintString(My.Settings.register_chars, "Giftcard Trans (" & _
            sales_giftcard_cnt & "):", Format(sales_giftcard, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Giftcard Tips:", Format(tips_giftcard, "c")) & vbCrLf & _
            esc.Value & "|bC" & _
            MakePrintString(My.Settings.register_chars, "Giftcard Deposit Expected:", Format(giftcard_deposit, "c")) & vbCrLf & vbCrLf
        ' The deposit section closes by repeating adjGross.
        eodStr &= esc.Value & "|bC" & _
            MakePrintString(My.Settings.register_chars, "Expected Deposit / Adj Gross:", Format(adjGross, "c")) & vbCrLf

        ' The positive coupon lines and the comps, negated to show as positive, list what was
        ' added back to reach the Gross Sales figure printed after them.
        eodStr &= esc.Value & "|N" & coupsPos & _
            MakePrintString(My.Settings.register_chars, "Comps:", _
            Format(-compTotal, "c")) & vbCrLf & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Pay Ins:", _
            Format(netInc, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Pay Outs:", _
            Format(netDec, "c")) & vbCrLf
        eodStr &= esc.Value & "|bC" & _
            MakePrintString(My.Settings.register_chars, "Gross Sales:", _
            Format(salesGross, "c")) & vbCrLf & vbCrLf
        ' Guests and transactions are passed as plain integers rather than currency. Five blank
        ' lines and a final |N end the report.
        eodStr &= MakePrintString(My.Settings.register_chars, "Voided Transactions (" & voidsTotalCnt & "):", _
            Format(voidsTotal, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Refunds (" & refunds_cnt & "):", _
            Format(refunds, "c")) & vbCrLf & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Table Orders (" & table_cnt & "):", Format(table_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Bar Orders (" & bar_cnt & "):", Format(bar_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Dine In (" & dine_in_cnt & "):", Format(dine_in_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Takeout (" & take_out_cnt & "):", Format(take_out_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Delivery (" & delivery_cnt & "):", Format(delivery_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "For Here (" & for_here_cnt & "):", Format(for_here_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "To Go (" & to_go_cnt & "):", Format(to_go_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Drive Thru (" & drive_thru_cnt & "):", Format(drive_thru_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Account Payments (" & account_payments_cnt & "):", Format(account_payments_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Deposits (" & deposit_cnt & "):", Format(deposit_total, "c")) & vbCrLf & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Accounts Invoiced:", Format(accounts, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Giftcards Sold (" & giftcardsSoldCnt & "):", _
            Format(giftcardsSoldTotal, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Giftcards Redeemed (" & giftcardsRedeemedCnt & "):", _
            Format(giftcardsRedeemedTotal, "c")) & vbCrLf & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Guests:", _
            guests) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Transactions:", _
            transactions) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Average Check:", _
            Format(avg_check, "c")) & vbCrLf & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Pre Send Removals (" & _
            pre_send_removals_cnt & "):", Format(pre_send_removals_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Post Send Removals (" & _
            post_send_removals_cnt & "):", Format(post_send_removals_total, "c")) & vbCrLf & _
            vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & esc.Value & "|N"

        'Send notification of end-of-day
        notify = New Notifications(mConnString)
        ' The notifications carry the adjusted salesGross and the final cash deposit, both
        ' computed after the end_of_day row was inserted.
        notify.SendNotification("eod_sales_net", salesNet, 0, 0)
        notify.SendNotification("eod_sales_gross", salesGross, 0, 0)
        notify.SendNotification("eod_voids", voidsTotal, 0, 0)
        notify.SendNotification("deposit", cashDeposit, 0, 0)

        'Return end-of-day report
        Return eodStr

    End Function
End Class
