' Builds a plain-text quick sales report for a receipt printer over a start/end window given as
' timestamp strings. Each figure comes from its own SQL aggregate over orders, pending_order, the
' two till tables, coupons, comps and removals, read through SelectDecimal and SelectInteger. The
' settings accounts_cash_basis, fees_sales, tips_paycheck and year_over_year choose which rows
' count and which adjustments apply. Running totals are adjusted in a fixed order: Net Sales is
' taken before tips, pay ins and pay outs are folded into the adjusted gross, and the transaction
' count is taken before online credit orders are split out. Discount categories are read through
' the class's shared mConn, mCommand and mReader fields, and the result is one string of CRLF
' lines with embedded ESC control sequences.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Text

Partial Public Class Orders

    ''' <summary>
    ''' Both bounds are compared as strings inside BETWEEN, so both ends are inclusive. The header
    ''' reads their first twelve characters as year, month, day, hour and minute. With no As clause,
    ''' the function hands back the report String as an Object.
    ''' </summary>
    Public Function CreateQuickReport(ByVal start_date As String, ByVal end_date As String)
        Dim refunds_total As Decimal
        Dim refunds_count As Integer
        ' ESC holds the single escape character (code 27). It prefixes every printer control
        ' sequence in the report, such as "|bC" before a bold row and "|N" to return to normal
        ' text.
        Dim ESC As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        ESC.Value = Chr(27)

        ' Escaping happens once here, so every query below splices in the escaped text. A bound
        ' that is Nothing is left as it is.
        If start_date IsNot Nothing Then start_date = MySqlHelper.EscapeString(start_date)
        If end_date IsNot Nothing Then end_date = MySqlHelper.EscapeString(end_date)

        ' The previous-year window starts one year before now and ends exactly one day later, so
        ' its end keeps the current time of day.
        Dim last_year_start As Date = Now.AddYears(-1)
        Dim last_year_end As Date = last_year_start.AddDays(1)

        ' The start joins that day's eight yyyyMMdd digits directly with the report_time setting,
        ' so its time part comes from configuration. The end carries the current hour, minute and
        ' second.
        Dim bs_sql As String = Format(last_year_start, "yyyyMMdd") & GetSetting("report_time", "settings_pos")
        Dim be_sql As String = Format(last_year_end, "yyyyMMddHHmmss")

        'get totals for all tenders
        Dim query As String = "SELECT SUM(cash_paid) AS cash_paid, SUM(credit_paid) AS credit_paid, SUM(check_paid)" & _
            " AS check_paid, SUM(giftcard_paid) AS giftcard_paid, SUM(giftcert_paid) AS giftcert_paid, SUM(ebt_paid) AS ebt_paid FROM orders WHERE " & _
            "order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND (method = 'B' OR method = 'V' OR method = 'T' OR method = 'D' OR " & _
            "method = 'L' OR method = 'F' OR method = 'G' OR method = 'U') AND status = 'C'"
        ' One query feeds all six tender totals, and the position passed to SelectDecimal picks
        ' cash (0) through EBT (5). Only completed 'C' orders with one of the eight listed method
        ' letters count, so 'A', 'Y' and 'P' orders are left out.
        Dim expected_cash, expected_credit, expected_check, expected_giftcard, expected_giftcert As Decimal
        expected_cash = SelectDecimal(query, 0)
        expected_credit = SelectDecimal(query, 1)
        expected_check = SelectDecimal(query, 2)
        expected_giftcard = SelectDecimal(query, 3)
        expected_giftcert = SelectDecimal(query, 4)
        Dim expected_ebt As Decimal = SelectDecimal(query, 5)
        'get fees amount
        query = "SELECT SUM(price) FROM pending_order WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND item_name LIKE '%Fee' AND status = 'C'"
        ' Fees are completed pending_order lines whose item name ends in "Fee". The total is
        ' subtracted from the adjusted gross and the cash deposit, and printed, only when
        ' fees_sales is "N".
        Dim fees_total As Decimal = SelectDecimal(query, 0)

        Dim checks As String = ""

        ' When accounts_cash_basis is "N", status 'A' orders count alongside 'C' in the
        ' transaction counts and per-method totals below. The tender totals above and the tax and
        ' gross query further down always use 'C' only.
        If GetSetting("accounts_cash_basis", "settings_pos") = "N" Then
            checks = "(status = 'C' OR status = 'A')"
        Else
            checks = "status = 'C'"
        End If

        'create report
        query = "SELECT COUNT(*) AS trans FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND " & checks & " AND cash_paid > 0"
        ' Each count is the number of orders with a positive amount in that tender. A split-tender
        ' order therefore counts once per tender it used: paid 10 cash and 15 credit, it adds one
        ' to both trans_cash and trans_credit.
        Dim trans_cash As Integer = SelectInteger(query, 0)
        query = "SELECT COUNT(*) AS trans FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND " & checks & " AND credit_paid > 0"
        Dim trans_credit As Integer = SelectInteger(query, 0)
        query = "SELECT COUNT(*) AS trans FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND " & checks & " AND check_paid > 0"
        Dim trans_check As Integer = SelectInteger(query, 0)
        query = "SELECT COUNT(*) AS trans FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND " & checks & " AND giftcard_paid > 0"
        Dim trans_giftcard As Integer = SelectInteger(query, 0)
        query = "SELECT COUNT(*) AS trans FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND " & checks & " AND giftcert_paid > 0"
        Dim trans_giftcert As Integer = SelectInteger(query, 0)
        query = "SELECT COUNT(*) AS trans FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND " & checks & " AND ebt_paid > 0"
        Dim trans_ebt As Integer = SelectInteger(query, 0)

        ' Each method letter gets one query returning the sum of grand_total at position 0 and the
        ' row count at position 1. These feed the per-method list printed near the end.
        query = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND method = 'B' AND " & checks
        Dim bar_total As Decimal = SelectDecimal(query, 0)
        Dim bar_count As Integer = SelectInteger(query, 1)
        query = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND method = 'L' AND " & checks
        Dim table_total As Decimal = SelectDecimal(query, 0)
        Dim table_count As Integer = SelectInteger(query, 1)
        query = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND method = 'D' AND " & checks
        Dim drive_total As Decimal = SelectDecimal(query, 0)
        Dim drive_count As Integer = SelectInteger(query, 1)
        query = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND method = 'T' AND " & checks
        Dim takeout_total As Decimal = SelectDecimal(query, 0)
        Dim takeout_count As Integer = SelectInteger(query, 1)
        query = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND method = 'V' AND " & checks
        Dim delivery_total As Decimal = SelectDecimal(query, 0)
        Dim delivery_count As Integer = SelectInteger(query, 1)
        query = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND method = 'A' AND " & checks
        Dim acct_total As Decimal = SelectDecimal(query, 0)
        Dim acct_count As Integer = SelectInteger(query, 1)
        query = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND method = 'F' AND " & checks
        Dim for_here_total As Decimal = SelectDecimal(query, 0)
        Dim for_here_count As Integer = SelectInteger(query, 1)
        query = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND method = 'G' AND " & checks
        Dim togo_total As Decimal = SelectDecimal(query, 0)
        Dim togo_count As Integer = SelectInteger(query, 1)
        query = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND method = 'U' AND " & checks
        Dim drivethru_total As Decimal = SelectDecimal(query, 0)
        Dim drivethru_count As Integer = SelectInteger(query, 1)
        query = "SELECT SUM(grand_total) AS total, COUNT(*) AS total_count FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND method = 'Y' AND " & checks
        Dim payments_total As Decimal = SelectDecimal(query, 0)
        Dim payments_count As Integer = SelectInteger(query, 1)
        ' Voids are every status 'V' order, whatever its method and regardless of the checks
        ' filter. The amount sums only cash, credit, check and gift card paid, not gift
        ' certificate or EBT.
        query = "SELECT SUM(cash_paid + credit_paid + check_paid + giftcard_paid) AS voids, COUNT(*) AS total_count FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND status = 'V'"
        Dim voids_total As Decimal = SelectDecimal(query, 0)
        Dim voids_count As Integer = SelectInteger(query, 1)
        'get payins
        query = "SELECT SUM(grand_total) FROM orders WHERE method = 'P' AND grand_total > 0 AND order_date BETWEEN '" & start_date & "' AND '" & end_date & "'"
        ' Method 'P' rows are split by sign: a positive grand_total is a pay in and a negative one
        ' a pay out. pay_out_total is therefore zero or negative, and adding it later lowers the
        ' adjusted gross. No status filter applies to either query.
        Dim pay_in_total As Decimal = SelectDecimal(query, 0)
        query = "SELECT SUM(grand_total) FROM orders WHERE method = 'P' AND grand_total < 0 AND order_date BETWEEN '" & start_date & "' AND '" & end_date & "'"
        Dim pay_out_total As Decimal = SelectDecimal(query, 0)
        'get giftcert loads
        query = "SELECT SUM(price), COUNT(*) FROM pending_order WHERE giftcard_id != 0 AND status = 'C' AND id IN (SELECT order_id FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "')"
        ' Gift card loads are completed pending_order lines with a nonzero giftcard_id whose id is
        ' among the order_id values of orders dated in the window.
        Dim giftcard_purchased_total As Decimal = SelectDecimal(query, 0)
        Dim giftcard_purchased_count As Integer = SelectInteger(query, 1)
        'get giftcard redeem
        query = "SELECT SUM(giftcard_redeemed), COUNT(*) FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND status = 'C' AND giftcard_redeemed <> 0"
        ' Redemptions come from completed orders with a nonzero giftcard_redeemed amount. They are
        ' only printed and enter no other total.
        Dim giftcard_redeemed_total As Decimal = SelectDecimal(query, 0)
        Dim giftcard_redeemed_count As Integer = SelectInteger(query, 1)
        'get itemized taxes to add into total
        query = "SELECT SUM(taxtotal), SUM(grand_total), SUM(discount) FROM orders WHERE status = 'C' AND order_date BETWEEN '" & start_date & "' AND '" & end_date & _
            "' AND (method = 'B' OR method = 'V' OR method = 'T' OR method = 'D' OR method = 'L' OR method = 'A' OR method = 'U' OR method = 'F' OR method = 'G')"
        Dim tax_total As Decimal = SelectDecimal(query, 0)
        Dim gross_total As Decimal = SelectDecimal(query, 1)
        Dim disc_total As Decimal = SelectDecimal(query, 2)
        ' Adding the discount back makes gross_total the pre-discount amount, and the next line
        ' subtracts it again, so net_total_fee starts equal to the summed grand_total. Example:
        ' grand totals of 900 and discounts of 100 give a gross of 1000 and a net_total_fee of
        ' 900.
        gross_total = gross_total + disc_total
        Dim net_total_fee As Decimal = gross_total - disc_total

        If GetSetting("fees_sales", "settings_pos") = "N" Then
            net_total_fee -= fees_total
        End If
        ' net_total is fixed here, before tips, pay ins and pay outs are folded into net_total_fee
        ' further down, so those never reach Net Sales or the average check. Example with
        ' fees_sales "N", fees 20, tax 60 and gift cards sold 50: 900 - 20 = 880, then 880 - 60 -
        ' 50 = 770 when refunds are zero.
        Dim net_total As Decimal = (net_total_fee) - tax_total - refunds_total - giftcard_purchased_total

        'get same period last year data
        query = "SELECT SUM(taxtotal), SUM(grand_total), SUM(discount) FROM orders WHERE status = 'C' AND order_date BETWEEN '" & bs_sql & "' AND '" & be_sql & _
           "' AND (method = 'B' OR method = 'V' OR method = 'T' OR method = 'D' OR method = 'L' OR method = 'A' OR method = 'U' OR method = 'F' OR method = 'G')"
        ' The filter matches the current-period tax query, but the range is the one-day window
        ' from a year ago.
        Dim py_tax As Decimal = SelectDecimal(query, 0)
        Dim py_gross As Decimal = SelectDecimal(query, 1)
        Dim py_disc As Decimal = SelectDecimal(query, 2)
        ' Adding and then subtracting the discount leaves py_net1 equal to the summed grand_total,
        ' and py_net2 then removes tax. Example: 1200 in grand totals with 90 tax gives 1110. No
        ' fee or gift card adjustment is applied here.
        py_gross = py_gross + py_disc
        Dim py_net1 As Decimal = py_gross - py_disc
        Dim py_net2 As Decimal = py_net1 - py_tax

        'get deposit expected
        Dim cash_deposit_expected As Decimal = 0
        Dim check_deposit_expected As Decimal = 0
        Dim credit_expected_tips As Decimal = 0
        Dim total_tips As Decimal = 0

        ' With tips_paycheck "Y", the cash deposit is the full cash_paid from both till tables,
        ' and the tips total includes cash tips. Otherwise non-cash tips are taken out of the cash
        ' deposit, and the tips total leaves cash tips out.
        If GetSetting("tips_paycheck", "settings_pos") = "Y" Then
            'get employee collection data
            query = "SELECT SUM(cash_paid), SUM(cash_tips + credit_tips + check_tips + giftcard_tips) FROM tills_employees WHERE trans_date BETWEEN '" & start_date & "' AND '" & end_date & "'"
            cash_deposit_expected += SelectDecimal(query, 0)
            total_tips += SelectDecimal(query, 1)
            'same for register
            query = "SELECT SUM(cash_paid), SUM(cash_tips + credit_tips + check_tips + giftcard_tips) FROM tills_register_trans WHERE trans_date BETWEEN '" & start_date & "' AND '" & end_date & "'"
            cash_deposit_expected += SelectDecimal(query, 0)
            total_tips += SelectDecimal(query, 1)
        Else
            'get employee payout data
            query = "SELECT SUM(cash_paid), SUM(credit_tips + check_tips + giftcard_tips) FROM tills_employees WHERE trans_date BETWEEN '" & start_date & "' AND '" & end_date & "'"
            ' Example: a cash_paid of 500 with credit, check and gift card tips of 40 contributes
            ' 460 from the employee till table.
            cash_deposit_expected += SelectDecimal(query, 0) - SelectDecimal(query, 1)
            total_tips += SelectDecimal(query, 1)
            'get own tips
            query = "SELECT SUM(cash_tips) FROM tills_employees WHERE trans_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND invoice_id = 1"
            ' Cash tips on rows with invoice_id = 1 come off the deposit in both till tables.
            ' Continuing the example, own cash tips of 10 leave 450 before the register rows are
            ' added.
            cash_deposit_expected = cash_deposit_expected - SelectDecimal(query, 0)
            query = "SELECT SUM(cash_tips) FROM tills_register_trans WHERE trans_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND invoice_id = 1"
            cash_deposit_expected = cash_deposit_expected - SelectDecimal(query, 0)
            'same for register
            query = "SELECT SUM(cash_paid), SUM(credit_tips + check_tips + giftcard_tips) FROM tills_register_trans WHERE trans_date BETWEEN '" & start_date & "' AND '" & end_date & "'"
            cash_deposit_expected += SelectDecimal(query, 0) - SelectDecimal(query, 1)
            total_tips += SelectDecimal(query, 1)
        End If

        If GetSetting("fees_sales", "settings_pos") = "N" Then
            ' This mirrors the fee deduction applied to net_total_fee under the same setting.
            cash_deposit_expected -= fees_total
        End If

        'get credit cards
        query = "SELECT SUM(credit_paid + credit_tips) FROM tills_employees WHERE trans_date BETWEEN '" & start_date & "' AND '" & end_date & "'"
        ' The credit deposit combines paid amounts and tips from both till tables. Online credit
        ' orders are added to it later, and own credit tips are subtracted when it is printed.
        Dim credit_expected_total As Decimal = SelectDecimal(query, 0)
        query = "SELECT SUM(credit_paid + credit_tips) FROM tills_register_trans WHERE trans_date BETWEEN '" & start_date & "' AND '" & end_date & "'"
        credit_expected_total += SelectDecimal(query, 0)
        'get credit tips
        query = "SELECT SUM( credit_tips) FROM tills_employees WHERE trans_date BETWEEN '" & start_date & "' AND '" & end_date & "'"
        ' A plain assignment starts the credit tip total from the employee table, and the register
        ' table is added next.
        credit_expected_tips = SelectDecimal(query, 0)
        'same for register
        query = "SELECT SUM( credit_tips) FROM tills_register_trans WHERE trans_date BETWEEN '" & start_date & "' AND '" & end_date & "'"
        credit_expected_tips += SelectDecimal(query, 0)

        'get checks
        query = "SELECT SUM(check_paid), SUM(check_tips) FROM tills_employees WHERE trans_date BETWEEN '" & start_date & "' AND '" & end_date & "'"
        ' Check and gift card deposits include their tips, which are also kept apart for their own
        ' tip lines.
        check_deposit_expected = SelectDecimal(query, 0) + SelectDecimal(query, 1)
        Dim check_expected_tips As Decimal = SelectDecimal(query, 1)
        ' for register
        query = "SELECT SUM(check_paid), SUM(check_tips) FROM tills_register_trans WHERE trans_date BETWEEN '" & start_date & "' AND '" & end_date & "'"
        check_deposit_expected += SelectDecimal(query, 0) + SelectDecimal(query, 1)
        check_expected_tips += SelectDecimal(query, 1)

        'giftcards
        query = "SELECT SUM(giftcard_paid), SUM(giftcard_tips) FROM tills_employees WHERE trans_date BETWEEN '" & start_date & "' AND '" & end_date & "'"
        Dim giftcard_deposit_expected As Decimal = SelectDecimal(query, 0) + SelectDecimal(query, 1)
        Dim giftcard_expected_tips As Decimal = SelectDecimal(query, 1)
        ' for register
        query = "SELECT SUM(giftcard_paid), SUM(giftcard_tips) FROM tills_register_trans WHERE trans_date BETWEEN '" & start_date & "' AND '" & end_date & "'"
        giftcard_deposit_expected += SelectDecimal(query, 0) + SelectDecimal(query, 1)
        giftcard_expected_tips += SelectDecimal(query, 1)

        'get own credit tips
        query = "SELECT SUM(credit_tips) FROM tills_employees WHERE trans_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND invoice_id = 1"
        ' Credit tips on invoice_id = 1 rows are moved from credit to cash in the printout. They
        ' are added to the Cash Trans amount and subtracted from both Credit Trans and Credit
        ' Deposit Expected.
        Dim credit_own_tips As Decimal = SelectDecimal(query, 0)
        query = "SELECT SUM(credit_tips) FROM tills_register_trans WHERE trans_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND invoice_id = 1"
        credit_own_tips += SelectDecimal(query, 0)

        'create guest counts
        query = "SELECT SUM(numGuests) FROM orders WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "'"
        ' Guests are summed over every order in the window, whatever its status or method.
        Dim guests As Integer = SelectInteger(query, 0)
        ' trans adds up tender usages plus the count of method 'A' orders, so a split-tender order
        ' counts more than once. Gift certificate and EBT counts are not included. It is taken
        ' before the online credit count is removed, so online orders stay in it.
        Dim trans As Integer = trans_cash + trans_credit + trans_check + trans_giftcard + acct_count
        Dim avgcheck As Decimal
        ' The zero check avoids dividing by zero when nothing was sold. Example: a net of 770 over
        ' 10 transactions gives an average check of 77.
        If trans <> 0 Then
            avgcheck = net_total / trans
        Else
            avgcheck = 0
        End If

        'get online credit transactions
        query = "SELECT SUM(grand_total) AS total, COUNT(*) FROM orders WHERE terminal = 'Online' AND invoice_id NOT IN (SELECT invoice_id FROM tills_employees WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "') AND invoice_id NOT IN (SELECT invoice_id FROM tills_register_trans WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "') AND order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND (status = 'C' OR status = 'P')"
        ' Online orders count only when their invoice_id appears in neither till table for the
        ' window, with status 'C' or 'P'.
        Dim credit_online_total As Decimal = SelectDecimal(query, 0)
        Dim credit_online_count As Integer = SelectInteger(query, 1)
        ' The online amount moves from the Credit Trans line to its own line, but stays in the
        ' credit deposit. Example: an expected_credit of 300 with 50 online shows 250, less own
        ' tips, as Credit Trans and 50 as online.
        credit_expected_total += credit_online_total
        expected_credit -= credit_online_total
        trans_credit = trans_credit - credit_online_count

        'get removals
        query = "SELECT SUM(price), COUNT(*) FROM orders_removals WHERE date BETWEEN '" & start_date & "' AND '" & end_date & "' AND manager_id = 0"
        ' A zero versus nonzero manager_id splits removals into the pre-send and post-send lines.
        Dim pre_send_removals_total As Decimal = SelectDecimal(query, 0)
        Dim pre_send_removals_count As Integer = SelectInteger(query, 1)
        query = "SELECT SUM(price), COUNT(*) FROM orders_removals WHERE date BETWEEN '" & start_date & "' AND '" & end_date & "' AND manager_id != 0"
        Dim post_send_removals_total As Decimal = SelectDecimal(query, 0)
        Dim post_send_removals_count As Integer = SelectInteger(query, 1)

        ' coupon_trans and coupon_total are reused for the general category and then for each
        ' advanced category.
        Dim coupon_trans As Integer
        Dim coupon_total As Decimal

        ' discounts_total collects discount lines with negated amounts for the top section, and
        ' comps_all_total collects the same lines with positive amounts for the bottom section.
        Dim discounts_total As String = ""
        Dim comps_all_total As String = ""

        'discounts general category
        query = "SELECT SUM(amount), COUNT(*) FROM orders_coupons WHERE order_date BETWEEN '" & start_date & "' AND '" & end_date & "' AND coupon_id IN (SELECT coupon_id FROM coupons_advanced WHERE cat_id = 0)"
        ' The general category is coupons whose advanced entry has cat_id 0, filtered on
        ' order_date.
        coupon_trans = SelectInteger(query, 1)
        coupon_total = SelectDecimal(query, 0)
        discounts_total += MakePrintString(My.Settings.register_chars, "Discounts (" & coupon_trans & "):", Format(-coupon_total, "c")) & vbCrLf
        comps_all_total += MakePrintString(My.Settings.register_chars, "Discounts (" & coupon_trans & "):", Format(coupon_total, "c")) & vbCrLf

        'discounts advanced categories
        query = "SELECT cat_id, name FROM coupons_category"

        ' The category list is read through the shared mConn, mCommand and mReader fields. Each
        ' category row triggers its own sum query while the reader is still open, and lines are
        ' added in the order the rows come back.
        Try
            'connect to db
            mConn = New SqlClient.SqlConnection(mConnString)
            mConn.Open()
            'create sql command
            mCommand = New SqlClient.SqlCommand(query, mConn)
            'create the reader
            mReader = mCommand.ExecuteReader

            'set the data
            Do While mReader.Read()
                ' query is overwritten on each pass. The category's cat_id is spliced in from
                ' reader column 0, and its name is used as the label from column 1.
                query = "SELECT SUM(amount), COUNT(*) FROM orders_coupons WHERE date BETWEEN '" & start_date & "' AND '" & end_date & _
                    "' AND coupon_id IN (SELECT coupon_id FROM coupons_advanced WHERE cat_id = " & mReader.GetValue(0) & ")"
                coupon_trans = SelectInteger(query, 1)
                coupon_total = SelectDecimal(query, 0)
                discounts_total += MakePrintString(My.Settings.register_chars, mReader.GetString(1) & " (" & coupon_trans & "):", Format(-coupon_total, "c")) & vbCrLf
                comps_all_total += MakePrintString(My.Settings.register_chars, mReader.GetString(1) & " (" & coupon_trans & "):", Format(coupon_total, "c")) & vbCrLf
            Loop

            ' On success the reader, command and connection are released in that order. On any
            ' exception, the error is logged with the current query text, which is either the
            ' category list or the last per-category query. The report then carries on with the
            ' category lines built so far.
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            'log the error
            ErrorLog.AppEventLog(ex, query)
            'close db
            mConn.Dispose()
        End Try

        'get manual comps
        query = "SELECT SUM(comp), COUNT(*) FROM orders_comps WHERE date BETWEEN '" & start_date & "' AND '" & end_date & "' AND comp < 0"
        ' Only negative comp values are summed, so comps_total is zero or negative. Subtracting it
        ' from the gross further down raises the gross by its size: a comps_total of -30 adds 30.
        Dim comps_total As Decimal = SelectDecimal(query, 0)
        Dim comps_count As Integer = SelectInteger(query, 1)

        ' The header is a centered, enlarged title, then the print time in the general date
        ' format. The range is rebuilt from character positions: 5-6 for month, 7-8 for day, 1-4
        ' for year, 9-10 for hour and 11-12 for minute, giving MM/DD/YYYY hh:mm for each bound.
        Dim report As String = ESC.Value & "|cA" & ESC.Value & "|3CQuick Report" & vbCrLf & _
            Format(Now, "g") & vbCrLf & vbCrLf & Mid(start_date, 5, 2) & "/" & Mid(start_date, 7, 2) & "/" & Mid(start_date, 1, 4) & " " & _
            Mid(start_date, 9, 2) & ":" & Mid(start_date, 11, 2) & " - " & Mid(end_date, 5, 2) & "/" & Mid(end_date, 7, 2) & "/" & Mid(end_date, 1, 4) & _
            " " & Mid(end_date, 9, 2) & ":" & Mid(end_date, 11, 2) & vbCrLf & vbCrLf

        ' A training banner is added when the connection string contains the trainer database
        ' marker text.
        If InStr(mConnString, "melratra_trainer") <> 0 Then
            report += vbCrLf & ESC.Value & "|cA" & "*** TRAINING MODE ***" & vbCrLf & vbCrLf & ESC.Value & "|N"
        End If

        'give information on tips, removals, and deposit info
        Dim tips_page As String = ""
        ' information holds the tips line with a negated amount. It is printed after the
        ' deductions under tips_paycheck "Y", and after the Cash Trans line otherwise.
        Dim information As String = ""

        tips_page = MakePrintString(My.Settings.register_chars, "Tips Collected", Format(total_tips, "c")) & vbCrLf

        information = MakePrintString(My.Settings.register_chars, "Tips Collected", Format(-total_tips, "c")) & vbCrLf


        ' Under tips_paycheck "Y", tips are added to the gross and adjusted gross, matching the
        ' cash deposit, which then includes them.
        If GetSetting("tips_paycheck", "settings_pos") = "Y" Then
            gross_total += total_tips
            net_total_fee += total_tips
        End If

        ' Pay ins and the negative pay outs adjust net_total_fee only after net_total was taken.
        ' Example: 880 + 40 paid in + (-25) paid out = 895.
        net_total_fee += pay_in_total
        net_total_fee += pay_out_total
        gross_total -= comps_total

        'get invoiced here
        query = "SELECT SUM(grand_total) FROM orders WHERE status = 'A' AND order_date BETWEEN '" & start_date & "' AND '" & end_date & "'"
        ' Accounts Invoiced is every status 'A' order in the window, whatever its method.
        Dim accounts_invoiced_total As Decimal = SelectDecimal(query, 0)

        ' The top section shows a bold Gross Sales, then the negated discount lines and the comps
        ' total. Each row is built by MakePrintString from register_chars, a label and a value,
        ' and "c" formats it as currency in the current culture.
        report += ESC.Value & "|N" & ESC.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Gross Sales:", Format(gross_total, "c")) & vbCrLf & ESC.Value & "|N" & _
            discounts_total & MakePrintString(My.Settings.register_chars, "Comps:", Format(comps_total, "c")) & vbCrLf
        report += MakePrintString(My.Settings.register_chars, "Pay Ins:", Format(pay_in_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Pay Outs:", Format(pay_out_total, "c")) & vbCrLf

        If GetSetting("fees_sales", "settings_pos") = "N" Then
            report += MakePrintString(My.Settings.register_chars, "Fees Collected:", Format(-fees_total, "c")) & vbCrLf
        End If

        ' Deductions after Adjusted Gross are printed negated, so the rows read as steps from
        ' Adjusted Gross toward Net Sales.
        report += ESC.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Adjusted Gross:", Format(net_total_fee, "c")) & vbCrLf & ESC.Value & "|N" & _
            MakePrintString(My.Settings.register_chars, "Tax Collected:", Format(-tax_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Giftcards Sold (" & giftcard_purchased_count & "):", Format(-giftcard_purchased_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Pay Ins:", Format(-pay_in_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Pay Outs:", Format(-pay_out_total, "c")) & vbCrLf

        If GetSetting("tips_paycheck", "settings_pos") = "Y" Then report += information

        report += ESC.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Net Sales:", Format(net_total, "c")) & vbCrLf & vbCrLf
        ' The previous-year line is printed only when year_over_year is "Y".
        If GetSetting("year_over_year", "settings_pos") = "Y" Then
            report += ESC.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Previous Year Net:", Format(py_net2, "c")) & vbCrLf & vbCrLf
        Else
            py_net2 = 0
        End If

        ' The cash amount includes the own credit tips moved out of credit.
        report += MakePrintString(My.Settings.register_chars, "Cash Trans (" & trans_cash & "):", Format(expected_cash + credit_own_tips, "c")) & vbCrLf
        If GetSetting("tips_paycheck", "settings_pos") <> "Y" Then report += information
        report += MakePrintString(My.Settings.register_chars, "Pay Ins:", Format(pay_in_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Pay Outs:", Format(pay_out_total, "c")) & vbCrLf

        If GetSetting("fees_sales", "settings_pos") = "N" Then
            report += MakePrintString(My.Settings.register_chars, "Fees Collected:", Format(-fees_total, "c")) & vbCrLf
        End If

        ' Own credit tips are subtracted from both the Credit Trans line and Credit Deposit
        ' Expected. Check and gift card deposits already include their tips.
        report += ESC.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Cash Deposit Expected:", Format(cash_deposit_expected, "c")) & vbCrLf & vbCrLf & _
            ESC.Value & "|N" & MakePrintString(My.Settings.register_chars, "Credit Trans (" & trans_credit & "):", Format(expected_credit - credit_own_tips, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Online Credit Trans (" & credit_online_count & "):", Format(credit_online_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Credit Tips:", Format(credit_expected_tips, "c")) & vbCrLf & ESC.Value & "|bC" & _
            MakePrintString(My.Settings.register_chars, "Credit Deposit Expected:", Format(credit_expected_total - credit_own_tips, "c")) & vbCrLf & vbCrLf & _
            ESC.Value & "|N" & MakePrintString(My.Settings.register_chars, "Check Trans (" & trans_check & "):", Format(expected_check, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Check Tips:", Format(check_expected_tips, "c")) & vbCrLf & ESC.Value & "|bC" & _
            MakePrintString(My.Settings.register_chars, "Check Deposit Expected:", Format(check_deposit_expected, "c")) & vbCrLf & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Gift Card Trans (" & trans_giftcard & "):", Format(expected_giftcard, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Gift Card Tips:", Format(giftcard_expected_tips, "c")) & vbCrLf & ESC.Value & "|bC" & _
            MakePrintString(My.Settings.register_chars, "Gift Card Deposit Expected:", Format(giftcard_deposit_expected, "c")) & vbCrLf & vbCrLf
        ' Gift certificates and EBT have no till or tip figures, so the same tender total is
        ' printed both as the transactions line and as the expected line.
        report += ESC.Value & "|N" & MakePrintString(My.Settings.register_chars, "Gift Certificate Trans (" & trans_giftcert & "):", Format(expected_giftcert, "c")) & vbCrLf & _
            ESC.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Gift Certificate Expected:", Format(expected_giftcert, "c")) & vbCrLf & vbCrLf
        report += ESC.Value & "|N" & MakePrintString(My.Settings.register_chars, "EBT Trans (" & trans_ebt & "):", Format(expected_ebt, "c")) & vbCrLf & _
            ESC.Value & "|bC" & MakePrintString(My.Settings.register_chars, "EBT Expected:", Format(expected_ebt, "c")) & vbCrLf & vbCrLf

        ' The adjusted gross is printed again as the expected deposit figure.
        report += ESC.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Expected Deposit / Adj Gross:", Format(net_total_fee, "c")) & vbCrLf

        ' The bottom section reverses the signs of the top one: discount lines become positive,
        ' comps are negated to positive and fees are added back, leading back to Gross Sales.
        report += ESC.Value & "|N" & comps_all_total & MakePrintString(My.Settings.register_chars, "Comps:", Format(-comps_total, "c")) & vbCrLf & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Pay Ins:", Format(pay_in_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Pay Outs:", Format(pay_out_total, "c")) & vbCrLf

        If GetSetting("fees_sales", "settings_pos") = "N" Then
            report += MakePrintString(My.Settings.register_chars, "Fees Collected:", Format(fees_total, "c")) & vbCrLf
        End If

        report += ESC.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Gross Sales:", Format(gross_total, "c")) & vbCrLf & vbCrLf
        ' The closing block lists voids and refunds, then each method letter's count and total
        ' under its printed label, then account, gift card, guest, transaction, average check and
        ' removal figures. Blank lines follow before the final control sequence.
        report += MakePrintString(My.Settings.register_chars, "Voided Transactions (" & voids_count & "):", Format(voids_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Refunds (" & refunds_count & "):", Format(refunds_total, "c")) & vbCrLf & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Table Orders (" & table_count & "):", Format(table_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Bar Orders (" & bar_count & "):", Format(bar_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Dine In (" & drive_count & "):", Format(drive_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Takeout (" & takeout_count & "):", Format(takeout_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Delivery (" & delivery_count & "):", Format(delivery_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "For Here (" & for_here_count & "):", Format(for_here_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "To Go (" & togo_count & "):", Format(togo_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Drive Thru (" & drivethru_count & "):", Format(drivethru_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Account Payments (" & payments_count & "):", Format(payments_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Deposits (" & acct_count & "):", Format(acct_total, "c")) & vbCrLf & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Accounts Invoiced:", Format(accounts_invoiced_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Giftcards Sold (" & giftcard_purchased_count & "):", Format(giftcard_purchased_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Giftcards Redeemed (" & giftcard_redeemed_count & "):", Format(giftcard_redeemed_total, "c")) & vbCrLf & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Guests:", guests) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Transactions:", trans) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Average Check:", Format(avgcheck, "c")) & vbCrLf & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Pre Send Removals (" & pre_send_removals_count & "):", Format(pre_send_removals_total, "c")) & vbCrLf & _
            MakePrintString(My.Settings.register_chars, "Post Send Removals (" & post_send_removals_count & "):", Format(post_send_removals_total, "c")) & vbCrLf & vbCrLf & _
            vbCrLf & vbCrLf & vbCrLf & vbCrLf & ESC.Value & "|fP"

        Return report
    End Function

End Class
