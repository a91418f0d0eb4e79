' Builds the end-of-day printer report as one string, mixing totals that the late-bound calc
' object compiles with direct SQL sums over rows whose eod_status is 'O'. CreateEndOfDayReport
' first has calc compile its sales, payment, order method, pay in/out, gift card and removal data,
' reading each group of calc properties only after that group's compile call. It then runs its own
' queries for voids, refunds, redemptions, till cash and tips, online orders, coupons, comps and
' the matching weekday a year earlier. The settings fees_sales, tips_paycheck and year_over_year
' in settings_pos decide which amounts are adjusted and which lines print. Lines are laid out by
' MakePrintString at My.Settings.register_chars width and styled with ESC-prefixed printer codes;
' net sales, gross, voids and the expected cash deposit also go through Notifications before the
' text is returned.
Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports System.Web.Script.Serialization
Imports System.Web.HttpUtility
Imports System.Text
Imports System.Security.Cryptography
Imports System.Data.SqlClient

Partial Public Class Orders

    ''' <summary>
    ''' calc is declared As Object, so every member used on it is resolved at run time and must
    ''' exist on whatever object the caller passes. The result is the finished report text; header
    ''' only controls whether the Deposit Summary title is printed.
    ''' </summary>
    Public Function CreateEndOfDayReport(ByVal managerID As Integer, ByVal header As Boolean, ByVal calc As Object) As Object

        'this will run the calculations and total all the data into proper fields
        calc.compileSalesData()
        ' These two compile calls come before any read of calc.todayCash, todayTotalGr and the
        ' related totals, which are copied out of calc further down.
        calc.compilePaymentMethodData()

        'initialize variables
        Dim todayCashCount, todayCreditCount, todayCheckCount, todayGcardCount, todayGcertCount, todayEbtCount As Integer 'payment counts
        Dim todayBarCount, todayTableCount, todayDineinCount, todayTakeoutCount, todayDeliveryCount, todayResdepsCount, todayForhereCount, todayTogoCount, todayDrivethruCount, todayAccountsCount As Integer 'order counts
        Dim todayVoidsCount, todayRefundsCount, todayGcardSoldCount, todayRedeemCount, todayGuests, todayOrdersCount, todayOnlineCount, todayPreSIRCount, todayPostSIRCount, todayCouponCount, todayCompCount As Integer
        Dim todayTotalTa, todayTotalGr, todayTotalDi, todayAdjGross, todayNetSales As Decimal 'key amounts
        Dim todayCash, todayCredit, todayCheck, todayGcard, todayGcert, todayEbt, todayFees As Decimal
        Dim todayBar, todayTable, todayDinein, todayTakeout, todayDelivery, todayResdeps, todayForhere, todayTogo, todayDrivethru, todayAccounts As Decimal
        Dim todayPayIns, todayPayOuts, todayVoids, todayRefunds, todayGcardSold, todayRedeemed, todayComps, todayCoupons, todayOnline, todayPreSIR, todayPostSIR As Decimal
        Dim todayTips, todayTotalDi2, todayCreditTips, todaySIRCCTips, todayCheckTips, todayChecks2, todayGcardTips, todayGcards2, todayRoom, accountBalance As Decimal
        Dim lastYearTax, lastYearTotal, lastYearDisc, lastYearGross, lastYearNetSales As Decimal 'previous year amounts
        Dim todayAvgNetTrans As Decimal
        Dim todayAvgPayTrans As Double
        Dim rpt As String
        Dim yesterday As Date
        ' A one-character VB6 fixed-length string holding ESC (27); each style code in the report,
        ' such as "|bC" for bold, "|cA" for centred or "|N" for normal, is written as esc.Value
        ' followed by the code.
        Dim esc As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        esc.Value = Chr(27)
        ' 364 days is exactly 52 weeks, so the comparison window starts on the same weekday a year
        ' back; for a Friday report it starts on the Friday 52 weeks earlier and ends the
        ' following day.
        yesterday = Now.AddDays(-364)
        Dim yesterdaystart As Date = yesterday.AddDays(1)

        ' order_date is compared to these values as strings, so the report_time setting is
        ' appended straight after the yyyyMMdd digits to form the start moment; setEnd carries the
        ' current clock time on the day after.
        Dim setStart As String = Format(yesterday, "yyyyMMdd") & mQuery.GetSetting("report_time", "settings_pos", False, "")
        Dim setEnd As String = Format(yesterdaystart, "yyyyMMddHHmmss")

        Dim query As String

        'get the payment totals
        todayCash = calc.todayCash
        todayCredit = calc.todayCredit
        todayCheck = calc.todayCheck
        todayGcard = calc.todayGcard
        todayGcert = calc.todayGcert
        todayEbt = calc.todayEbt
        todayFees = calc.todayFees

        Dim paymentSortBy As String = ""
        ' When accounts_cash_basis is "N", account-status rows ('A') count alongside completed
        ' ones ('C'); any other value keeps completed rows only.
        If mQuery.GetSetting("accounts_cash_basis", "settings_pos", False, "") = "N" Then
            paymentSortBy = "(status = 'C' OR status = 'A')"
        Else
            paymentSortBy = "status = 'C'"
        End If

        'build each detail line for the payment counts
        todayCashCount = calc.todayCashCount
        todayCreditCount = calc.todayCreditCount
        todayCheckCount = calc.todayCheckCount
        todayGcardCount = calc.todayGcardCount
        todayGcertCount = calc.todayGcertCount
        todayEbtCount = calc.todayEbtCount


        'calculate order counts
        calc.compileOrderMethodData()
        todayBar = calc.todayBar
        todayBarCount = calc.todayBarCount
        todayTable = calc.todayTable
        todayTableCount = calc.todayTableCount
        todayDinein = calc.todayDinein
        todayDineinCount = calc.todayDineinCount
        todayTakeout = calc.todayTakeout
        todayTakeoutCount = calc.todayTakeoutCount
        todayDelivery = calc.todayDelivery
        todayDeliveryCount = calc.todayDeliveryCount
        todayResdeps = calc.todayResdeps
        todayResdepsCount = calc.todayResdepsCount
        todayForhere = calc.todayForhere
        todayForhereCount = calc.todayForhereCount
        todayTogo = calc.todayTogo
        todayTogoCount = calc.todayTogoCount
        todayDrivethru = calc.todayDrivethru
        todayDrivethruCount = calc.todayDrivethruCount
        todayAccounts = calc.todayAccounts
        todayAccountsCount = calc.todayAccountsCount

        ' compileInsOuts and makeGCards run here, ahead of reading todayPayIns, todayPayOuts,
        ' todayTotalGc and todayTotalGcS.
        calc.compileInsOuts()
        calc.makeGCards()

        'get the voids
        query = "SELECT SUM(cash_paid + credit_paid + check_paid + giftcard_paid) AS voids, COUNT(*) AS total_count FROM orders WHERE eod_status = 'O' AND status = 'V'"
        todayVoids = mQuery.SelectDecimal(query, 0)
        todayVoidsCount = mQuery.SelectInteger(query, 1)

        'get the refunds
        query = "SELECT SUM(amount) AS refunds, COUNT(*) AS total_count FROM refunds WHERE eod_status = 'O'"
        todayRefunds = mQuery.SelectDecimal(query, 0)
        todayRefundsCount = mQuery.SelectInteger(query, 1)

        todayPayIns = calc.todayPayIns
        todayPayOuts = calc.todayPayOuts

        'gift cards sold
        todayGcardSold = calc.todayTotalGc
        todayGcardSoldCount = calc.todayTotalGcS

        'total the gc redeemed
        query = "SELECT SUM(giftcard_redeemed), COUNT(*) FROM orders WHERE eod_status = 'O' AND status = 'C' AND giftcard_redeemed <> 0"
        todayRedeemed = mQuery.SelectDecimal(query, 0)
        todayRedeemCount = mQuery.SelectInteger(query, 1)

        'get the totals no matter what status
        todayTotalTa = calc.todayTotalTa
        todayTotalGr = calc.todayTotalGr
        todayTotalDi = calc.todayTotalDi

        ' Discounts are added into the gross and then taken back out, so adjusted gross starts
        ' equal to calc's gross; with gross 1000 and discounts 50, todayTotalGr becomes 1050 and
        ' todayAdjGross 1000.
        todayTotalGr += todayTotalDi
        todayAdjGross = todayTotalGr - todayTotalDi

        ' With fees_sales "N", fees are treated as not part of sales: they come off adjusted gross
        ' here, off the cash deposit further down, and print as their own Fees Collected lines.
        If mQuery.GetSetting("fees_sales", "settings_pos", False, "") = "N" Then
            todayAdjGross -= todayFees
        End If

        ' Net sales is fixed at this point, so the later tips, pay in/out and comp adjustments to
        ' the gross figures do not reach it; e.g. 980 adjusted gross - 70 tax - 10 refunds - 25
        ' gift cards sold = 875.
        todayNetSales = todayAdjGross - todayTotalTa - todayRefunds - todayGcardSold

        'get the sales tax, grand total and discounts for the same day last year
        query = "SELECT SUM(taxtotal), SUM(grand_total), SUM(discount) FROM orders WHERE status = 'C' AND (method = 'B' OR method = 'V' OR method = 'T' OR method = 'D' OR method = 'L' OR method = 'A' OR method = 'U' OR method = 'F' OR method = 'G') AND order_date BETWEEN '" & setStart & "' AND '" & setEnd & "'"
        lastYearTax = mQuery.SelectDecimal(query, 0)
        lastYearTotal = mQuery.SelectDecimal(query, 1)
        lastYearDisc = mQuery.SelectDecimal(query, 2)

        ' The same add-then-subtract of discounts as today's figures; total 500 and discount 20
        ' give gross 500, and tax 40 then leaves a last-year net of 460.
        lastYearTotal += lastYearDisc
        lastYearGross = lastYearTotal - lastYearDisc
        lastYearNetSales = lastYearGross - lastYearTax

        todayTips = 0
        todayTotalDi2 = 0

        'set tip var for cash collection to be constistent with printouts
        If mQuery.GetSetting("tips_paycheck", "settings_pos", False, "") = "Y" Then
            query = "SELECT SUM(cash_paid), SUM(cash_tips + credit_tips + check_tips + giftcard_tips) FROM tills_employees WHERE eod_status = 'O'"
            todayTips += mQuery.SelectDecimal(query, 0)
            todayTotalDi2 += mQuery.SelectDecimal(query, 1)

            query = "SELECT SUM(cash_paid), SUM(cash_tips + credit_tips + check_tips + giftcard_tips) FROM tills_register_trans WHERE eod_status = 'O'"
            todayTips += mQuery.SelectDecimal(query, 0)
            todayTotalDi2 += mQuery.SelectDecimal(query, 1)

        Else
            ' Otherwise non-cash tips are paid out of the drawer, so they are subtracted from
            ' cash; with cash_paid 300 and non-cash tips 45, 255 is added to todayTips.
            query = "SELECT SUM(cash_paid), SUM(credit_tips + check_tips + giftcard_tips) FROM tills_employees WHERE eod_status = 'O'"
            todayTips += (mQuery.SelectDecimal(query, 0) - mQuery.SelectDecimal(query, 1))
            todayTotalDi2 += mQuery.SelectDecimal(query, 1)

            'have to subtract out room charges here because it is not kept in cash drawer
            query = "SELECT SUM(cash_tips) FROM tills_employees WHERE eod_status = 'O' AND invoice_id = 1"
            todayTips -= mQuery.SelectDecimal(query, 0) 'notice the -= sign
            query = "SELECT SUM(cash_tips) FROM tills_register_trans WHERE eod_status = 'O' AND invoice_id = 1"
            todayTips -= mQuery.SelectDecimal(query, 0) 'notice the -= sign

            query = "SELECT SUM(cash_paid), SUM(credit_tips + check_tips + giftcard_tips) FROM tills_register_trans WHERE eod_status = 'O'"
            todayTips += (mQuery.SelectDecimal(query, 0) - mQuery.SelectDecimal(query, 1))
            todayTotalDi2 += mQuery.SelectDecimal(query, 1)

        End If

        If mQuery.GetSetting("fees_sales", "settings_pos", False, "") = "N" Then
            todayTips -= todayFees 'fees are untaxed, take them out of the cash
        End If

        'set tip var for credit collection to be constistent with printouts
        query = "SELECT SUM(credit_paid + credit_tips) FROM tills_employees WHERE eod_status = 'O'"
        todayCreditTips = mQuery.SelectDecimal(query, 0)
        query = "SELECT SUM(credit_paid + credit_tips) FROM tills_register_trans WHERE eod_status = 'O'"
        todayCreditTips += mQuery.SelectDecimal(query, 0)

        'total the credit tips
        query = "SELECT SUM( credit_tips) FROM tills_employees WHERE eod_status = 'O'"
        todaySIRCCTips = mQuery.SelectDecimal(query, 0)
        query = "SELECT SUM( credit_tips) FROM tills_register_trans WHERE eod_status = 'O'"
        todaySIRCCTips += mQuery.SelectDecimal(query, 0)

        'set tip var for check collection to be constistent with printouts
        query = "SELECT SUM(check_paid), SUM(check_tips) FROM tills_employees WHERE eod_status = 'O'"
        ' With check_paid 200 and check_tips 15 the check deposit grows by 215, while todayChecks2
        ' keeps the tips alone (15) for the Check Tips line.
        todayCheckTips = mQuery.SelectDecimal(query, 0) + mQuery.SelectDecimal(query, 1)
        todayChecks2 = mQuery.SelectDecimal(query, 1)
        query = "SELECT SUM(check_paid), SUM(check_tips) FROM tills_register_trans WHERE eod_status = 'O'"
        todayCheckTips += mQuery.SelectDecimal(query, 0) + mQuery.SelectDecimal(query, 1)
        todayChecks2 += mQuery.SelectDecimal(query, 1)

        'set tip var for gift card collection to be constistent with printouts
        query = "SELECT SUM(giftcard_paid), SUM(giftcard_tips) FROM tills_employees WHERE eod_status = 'O'"
        todayGcardTips = mQuery.SelectDecimal(query, 0) + mQuery.SelectDecimal(query, 1)
        todayGcards2 = mQuery.SelectDecimal(query, 1)
        query = "SELECT SUM(giftcard_paid), SUM(giftcard_tips) FROM tills_register_trans WHERE eod_status = 'O'"
        todayGcardTips += mQuery.SelectDecimal(query, 0) + mQuery.SelectDecimal(query, 1)
        todayGcards2 += mQuery.SelectDecimal(query, 1)

        'set tip var for room charges, deduct from balance
        query = "SELECT SUM(credit_tips) FROM tills_employees WHERE eod_status = 'O' AND invoice_id = 1"
        todayRoom = mQuery.SelectDecimal(query, 0)
        query = "SELECT SUM(credit_tips) FROM tills_register_trans WHERE eod_status = 'O' AND invoice_id = 1"
        todayRoom += mQuery.SelectDecimal(query, 0)

        'get number of guests
        query = "SELECT SUM(numGuests) FROM orders WHERE eod_status = 'O'"
        todayGuests = mQuery.SelectInteger(query, 0)

        ' Gift certificate and EBT counts are left out, and the online count is added to credit
        ' only after this line, so online orders never enter the Transactions total; e.g. 40 + 60
        ' + 5 + 3 + 2 gives 110.
        todayOrdersCount = todayCashCount + todayCreditCount + todayCheckCount + todayGcardCount + todayResdepsCount

        'get number of online orders and sales
        query = "SELECT SUM(grand_total) AS total, COUNT(*) FROM orders WHERE terminal = 'Online' AND invoice_id NOT IN (SELECT invoice_id FROM tills_employees WHERE eod_status = 'O') AND invoice_id NOT IN (SELECT invoice_id FROM tills_register_trans WHERE eod_status = 'O') AND eod_status = 'O' AND (status = 'C' OR status = 'P')"
        todayOnline = mQuery.SelectDecimal(query, 0)
        todayOnlineCount = mQuery.SelectInteger(query, 1)

        'add the online numbers to the payment summary
        todayCredit += todayOnline
        todayCreditCount += todayOnlineCount

        ' Both removal compiles must run before the pre/post send removal values are read.
        calc.compilePreSIR()
        calc.compilePostSIR()

        'set pre and post removal totals
        todayPreSIR = calc.todayPreSIR
        todayPreSIRCount = calc.todayPreSIRCount
        todayPostSIR = calc.todayPostSIR
        todayPostSIRCount = calc.todayPostSIRCount

        Dim coupons As String = ""
        Dim couponsDetail As String = ""

        ' Coupons whose category id is 0 head the list as "Discounts"; every row of
        ' coupons_category then adds one line of its own.
        query = "SELECT SUM(amount), COUNT(*) FROM orders_coupons WHERE eod_status = 'O' AND coupon_id IN (SELECT coupon_id FROM coupons_advanced WHERE cat_id = 0)"
        todayCouponCount = mQuery.SelectInteger(query, 1)
        todayCoupons = mQuery.SelectDecimal(query, 0)

        ' Two versions of each coupon line are kept: coupons shows the amount negated for the
        ' sales section, couponsDetail shows it positive for the payment summary.
        coupons &= MakePrintString(My.Settings.register_chars, "Discounts (" & todayCouponCount & "):", Format(-todayCoupons, "c")) & vbCrLf
        couponsDetail &= MakePrintString(My.Settings.register_chars, "Discounts (" & todayCouponCount & "):", Format(todayCoupons, "c")) & vbCrLf


        query = "SELECT cat_id, name FROM coupons_category"

        Try
            ' This block uses the class's shared mConn, mCommand and mReader members and runs an
            ' mQuery lookup for each category row while the reader is open.
            mConn = New SqlConnection(mConnString)
            mConn.Open()

            mCommand = New SqlCommand(query, mConn)
            mReader = mCommand.ExecuteReader

            Do While mReader.Read
                ' The category id from column 0 is concatenated into the query, and column 1
                ' supplies the printed label.
                query = "SELECT SUM(amount), COUNT(*) FROM orders_coupons WHERE eod_status = 'O' AND coupon_id IN (SELECT coupon_id FROM coupons_advanced WHERE cat_id = " & mReader.GetValue(0) & ")"
                todayCouponCount = mQuery.SelectInteger(query, 1)
                todayCoupons = mQuery.SelectDecimal(query, 0)

                coupons &= MakePrintString(My.Settings.register_chars, mReader.GetString(1) & " (" & todayCouponCount & "):", Format(-todayCoupons, "c")) & vbCrLf
                couponsDetail &= MakePrintString(My.Settings.register_chars, mReader.GetString(1) & " (" & todayCouponCount & "):", Format(todayCoupons, "c")) & vbCrLf

            Loop

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            ' A failure is logged together with the query that was running and the report carries
            ' on with whatever coupon lines were built before it.
            ErrorLog.AppEventLog(ex, query)
            mConn.Dispose()
        End Try

        'get comps
        query = "SELECT SUM(comp), COUNT(*) FROM orders_comps WHERE eod_status = 'O' AND comp < 0"
        todayComps = mQuery.SelectDecimal(query, 0)
        todayCompCount = mQuery.SelectInteger(query, 1)

        rpt = esc.Value & "|cA" & esc.Value & "|3CEnd of Day Report" & vbCrLf & Format(Now, "g") & vbCrLf & vbCrLf

        ' A connection string containing "melratra_trainer" marks the database as training data,
        ' and the report gets a centred banner.
        If InStr(mConnString, "melratra_trainer") <> 0 Then
            rpt &= vbCrLf & esc.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N"
        End If

        Dim payoutString As String = ""
        Dim payoutStringMinus As String = ""
        'structure print string
        ' property:                  value:
        '-------------------------------------------

        payoutString = MakePrintString(My.Settings.register_chars, "Tips Collected", Format(todayTotalDi2, "c")) & vbCrLf
        ' The negative tips line is printed in one of two places: in the sales section when
        ' tips_paycheck is "Y", otherwise in the deposit summary under Cash Trans.
        payoutStringMinus = MakePrintString(My.Settings.register_chars, "Tips Collected", Format(-todayTotalDi2, "c")) & vbCrLf

        ' With tips paid through paychecks, collected tips become part of both gross figures, and
        ' the negative line above then takes them back out before net sales.
        If mQuery.GetSetting("tips_paycheck", "settings_pos", False, "") = "Y" Then
            todayTotalGr += todayTotalDi2
            todayAdjGross += todayTotalDi2
        End If

        'add in pay ins and pay outs
        todayAdjGross += todayPayIns
        ' Pay ins and pay outs are added to adjusted gross only, after net sales was already
        ' computed.
        todayAdjGross += todayPayOuts

        'take the comps out of the gross
        todayTotalGr += -todayComps

        'get the accounts invoiced
        query = "SELECT SUM(grand_total) FROM orders WHERE status = 'A' AND eod_status = 'O'"
        ' Orders in status 'A' are summed as amounts invoiced to accounts and printed only as an
        ' information line.
        accountBalance = mQuery.SelectDecimal(query, 0)

        ' Sales section: bold gross, then the negative coupon lines and the comps, which are
        ' already negative.
        rpt &= esc.Value & "|N" & esc.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Gross Sales:", Format(todayTotalGr, "c")) & vbCrLf & esc.Value & "|N" & coupons & MakePrintString(My.Settings.register_chars, "Comps:", Format(todayComps, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Pay Ins:", Format(todayPayIns, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Pay Outs:", Format(todayPayOuts, "c")) & vbCrLf


        If mQuery.GetSetting("fees_sales", "settings_pos", False, "") = "N" Then
            rpt &= MakePrintString(My.Settings.register_chars, "Fees Collected:", Format(-todayFees, "c")) & vbCrLf
        End If

        ' From here each deduction prints with its sign flipped, so the column reads from adjusted
        ' gross down to net sales.
        rpt &= esc.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Adjusted Gross:", Format(todayAdjGross, "c")) & vbCrLf
        rpt &= esc.Value & "|N" & MakePrintString(My.Settings.register_chars, "Tax Collected:", Format(-todayTotalTa, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Giftcards Sold (" & todayGcardSoldCount & "):", Format(-todayGcardSold, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Pay Ins:", Format(-todayPayIns, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Pay Outs:", Format(-todayPayOuts, "c")) & vbCrLf

        If mQuery.GetSetting("tips_paycheck", "settings_pos", False, "") = "Y" Then
            rpt &= payoutStringMinus
        End If

        rpt &= esc.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Net Sales:", Format(todayNetSales, "c")) & vbCrLf & vbCrLf

        'compare to last years total if $ is checked as option
        If mQuery.GetSetting("year_over_year", "settings_pos", False, "") = "Y" Then

            rpt &= esc.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Previous Year Net:", Format(lastYearNetSales, "c")) & vbCrLf & vbCrLf

        Else
            'if no need to clear it so the notificaitons won't post
            lastYearNetSales = 0
        End If

        ' When header is False, a centred, enlarged "Deposit Summary" title separates the sales
        ' section from the deposit section.
        If Not header Then
            rpt &= esc.Value & "|N" & esc.Value & "|cA" & esc.Value & "|3CDeposit Summary" & vbCrLf & vbCrLf 'page break
        End If

        'print out summary details
        rpt &= MakePrintString(My.Settings.register_chars, "Cash Trans (" & todayCashCount & "):", Format(todayCash + todayRoom, "c")) & vbCrLf

        ' The tips line lands here only when tips are not paid through paychecks, matching the
        ' cash drawer figure built in that branch.
        If mQuery.GetSetting("tips_paycheck", "settings_pos", False, "") <> "Y" Then
            rpt &= payoutStringMinus
        End If

        rpt &= MakePrintString(My.Settings.register_chars, "Pay Ins:", Format(todayPayIns, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Pay Outs:", Format(todayPayOuts, "c")) & vbCrLf

        If mQuery.GetSetting("fees_sales", "settings_pos", False, "") = "N" Then
            rpt &= MakePrintString(My.Settings.register_chars, "Fees Collected:", Format(-todayFees, "c")) & vbCrLf
        End If

        ' The cash deposit expected is todayTips from the till queries, after the room-charge and
        ' fee deductions.
        rpt &= esc.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Cash Deposit Expected:", Format(todayTips, "c")) & vbCrLf & vbCrLf

        ' Room charges come out of the credit amount and its deposit and were added to Cash Trans
        ' above, so the two lines shift the same amount between them.
        rpt &= esc.Value & "|N" & MakePrintString(My.Settings.register_chars, "Credit Trans (" & todayCreditCount & "):", Format(todayCredit - todayRoom, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Online Credit Trans (" & todayOnlineCount & "):", Format(todayOnline, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Credit Tips:", Format(todaySIRCCTips, "c")) & vbCrLf & esc.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Credit Deposit Expected:", Format(todayCreditTips - todayRoom, "c")) & vbCrLf & vbCrLf

        rpt &= esc.Value & "|N" & MakePrintString(My.Settings.register_chars, "Check Trans (" & todayCheckCount & "):", Format(todayCheck, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Check Tips:", Format(todayChecks2, "c")) & vbCrLf & esc.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Check Deposit Expected:", Format(todayCheckTips, "c")) & vbCrLf & vbCrLf

        rpt &= MakePrintString(My.Settings.register_chars, "Gift Card Trans (" & todayGcardCount & "):", Format(todayGcard, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Gift Card Tips:", Format(todayGcards2, "c")) & vbCrLf & esc.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Gift Card Deposit Expected:", Format(todayGcardTips, "c")) & vbCrLf & vbCrLf


        rpt &= esc.Value & "|N" & MakePrintString(My.Settings.register_chars, "Gift Certificate Trans (" & todayGcertCount & "):", Format(todayGcert, "c")) & vbCrLf
        rpt &= esc.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Gift Certificate Expected:", Format(todayGcert, "c")) & vbCrLf & vbCrLf

        rpt &= esc.Value & "|N" & MakePrintString(My.Settings.register_chars, "EBT Trans (" & todayEbtCount & "):", Format(todayEbt, "c")) & vbCrLf
        rpt &= esc.Value & "|bC" & MakePrintString(My.Settings.register_chars, "EBT Expected:", Format(todayEbt, "c")) & vbCrLf & vbCrLf


        ' This total is adjusted gross including pay ins and pay outs, plus the tips when
        ' tips_paycheck is "Y".
        rpt &= esc.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Expected Deposit / Adj Gross:", Format(todayAdjGross, "c")) & vbCrLf

        'payment summary
        rpt &= esc.Value & "|N" & couponsDetail
        rpt &= MakePrintString(My.Settings.register_chars, "Comps:", Format(-todayComps, "c")) & vbCrLf & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Pay Ins:", Format(todayPayIns, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Pay Outs:", Format(todayPayOuts, "c")) & vbCrLf

        If mQuery.GetSetting("fees_sales", "settings_pos", False, "") = "N" Then
            rpt &= MakePrintString(My.Settings.register_chars, "Fees Collected:", Format(todayFees, "c")) & vbCrLf
        End If

        rpt &= esc.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Gross Sales:", Format(todayTotalGr, "c")) & vbCrLf & vbCrLf

        ' Both averages divide calc's net total, one by calc.todayNumTrans and one by
        ' calc.todayOrdersCount; only the second divisor is checked for zero, and todayAvgNetTrans
        ' stays 0 when that count is 0.
        todayAvgPayTrans = calc.todayTotalNe / calc.todayNumTrans
        If calc.todayOrdersCount <> 0 Then todayAvgNetTrans = calc.todayTotalNe / calc.todayOrdersCount

        'add in average transaction
        rpt &= MakePrintString(My.Settings.register_chars, "Voided Transactions (" & todayVoidsCount & "):", Format(todayVoids, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Refunds (" & todayRefundsCount & "):", Format(todayRefunds, "c")) & vbCrLf & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Table Orders (" & todayTableCount & "):", Format(todayTable, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Bar Orders (" & todayBarCount & "):", Format(todayBar, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Dine In (" & todayDineinCount & "):", Format(todayDinein, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Takeout (" & todayTakeoutCount & "):", Format(todayTakeout, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Delivery (" & todayDeliveryCount & "):", Format(todayDelivery, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "For Here (" & todayForhereCount & "):", Format(todayForhere, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "To Go (" & todayTogoCount & "):", Format(todayTogo, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Drive Thru (" & todayDrivethruCount & "):", Format(todayDrivethru, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Account Payments (" & todayAccountsCount & "):", Format(todayAccounts, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Deposits (" & todayResdepsCount & "):", Format(todayResdeps, "c")) & vbCrLf & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Accounts Invoiced:", Format(accountBalance, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Giftcards Sold (" & todayGcardSoldCount & "):", Format(todayGcardSold, "c")) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Giftcards Redeemed (" & todayRedeemCount & "):", Format(todayRedeemed, "c")) & vbCrLf & vbCrLf

        ' Guests and Transactions are passed as plain numbers, with no currency format.
        rpt &= MakePrintString(My.Settings.register_chars, "Guests:", todayGuests) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Transactions:", todayOrdersCount) & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Average Trans:", Format(todayAvgNetTrans, "c")) & vbCrLf & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Average Payment Trans:", Format(todayAvgPayTrans, "c")) & vbCrLf & vbCrLf
        rpt &= MakePrintString(My.Settings.register_chars, "Pre Send Removals (" & todayPreSIRCount & "):", Format(todayPreSIR, "c")) & vbCrLf
        ' The report ends with six blank lines and a final reset to normal print style.
        rpt &= MakePrintString(My.Settings.register_chars, "Post Send Removals (" & todayPostSIRCount & "):", Format(todayPostSIR, "c")) & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & esc.Value & "|N"

        Dim rnotify As New Notifications(mConnString)

        ' Notifications receives the same figures as printed: net sales with last year's net as
        ' comparison, gross after tips and comps, voids, and the cash deposit expected.
        rnotify.SendNotification("eod_sales_net", todayNetSales, 0, 0, lastYearNetSales)
        rnotify.SendNotification("eod_sales_gross", todayTotalGr, 0, 0, 0)
        rnotify.SendNotification("eod_voids", todayVoids, 0, 0, 0)
        rnotify.SendNotification("deposit", todayTips, 0, 0, 0)


        Return rpt

    End Function

End Class
