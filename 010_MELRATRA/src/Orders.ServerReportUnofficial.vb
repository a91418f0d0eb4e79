' Builds an unofficial bank report for one server as a single printer-ready string.
' CreateServerReportUn reads that employee's open ('O') till rows and related order, coupon, comp,
' removal and sales tables. It uses mQuery helpers for single values and its own SqlConnection
' readers for row loops. From these it derives payment totals net of tips, transaction counts,
' expected amounts per tender and adjustment totals. Some sections appear only when a settings_pos
' flag read through mQuery.GetSetting is set. The mConn, mCommand and mReader members are
' reassigned by each reader block, which opens and closes its own connection before the next block
' starts.
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient

Partial Public Class Orders
    ''' <summary>
    ''' Returns the finished report text; no return type is declared, so the String is handed back
    ''' as Object.
    ''' </summary>
    Function CreateServerReportUn(ByVal serverID As Integer)
        Dim serverName As String
        ' One-character buffer holding ESC (Chr 27), which prefixes every printer control sequence
        ' written into the report.
        Dim esc As New VB6.FixedLengthString(1)
        Dim cash As Decimal
        Dim credit As Decimal
        Dim checks As Decimal
        Dim giftcard As Decimal
        Dim giftcert As Decimal
        Dim ebt As Decimal
        ' Tip accumulators start at zero because later steps add to them and subtract them from
        ' the payment totals.
        Dim cash_tips As Decimal = 0.0
        Dim credit_tips As Decimal = 0.0
        Dim check_tips As Decimal = 0.0
        Dim giftcard_tips As Decimal = 0.0
        ' costa through costd are loaded from the same four tip sums as the invoice_id = 1 query
        ' and are printed as the gratuity lines.
        Dim costa As Decimal = 0.0
        Dim costb As Decimal = 0.0
        Dim costc As Decimal = 0.0
        Dim costd As Decimal = 0.0
        Dim tips_cr_owe As Decimal
        Dim avecost As Decimal
        Dim count_cash As Integer
        Dim count_credit As Integer
        Dim count_check As Integer
        Dim count_giftcard As Integer
        Dim count_giftcert As Integer
        Dim count_ebt As Integer
        Dim str As String
        Dim amt As Decimal
        Dim cnt As Integer
        Dim drvr_fee_str As String
        Dim expectedCash As Decimal
        Dim expectedCredit As Decimal
        Dim expectedCheck As Decimal
        Dim expectedGiftCard As Decimal
        Dim expectedGiftCert As Decimal
        Dim expectedEBT As Decimal
        Dim coupon_amount As Decimal
        Dim coupon_count As Integer
        Dim comps_amount As Decimal
        Dim comps_count As Integer
        Dim remove_amount_pre As Decimal
        Dim remove_count_pre As Integer
        Dim remove_amount_post As Decimal
        Dim remove_count_post As Integer
        Dim guests As Integer

        ' First and last names are stored encrypted; the query decrypts both with a passphrase and
        ' joins them with a space for the report header.
        str = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM employees WHERE employee_id = '" & serverID & "'"
        serverName = mQuery.SelectString(str, 0)
        esc.Value = Chr(27)
        Dim generated As String

        ' The timestamp is taken before any query runs, and it is printed in the footer in the
        ' short date and time pattern "g".
        generated = Format(VB.Now, "g")


        'GET CASH, CREDIT, CHECKS, GIFTCARD FOR CURRENT EOD
        str = "SELECT SUM(cash_paid) AS cash_paid, SUM(credit_paid) AS credit_paid, SUM(check_paid) AS check_paid, SUM(giftcard_paid) AS giftcard_paid, SUM(giftcert_paid) AS giftcert_paid, SUM(ebt_paid) AS ebt_paid FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O'"
        ' Each Select call reads one column of the same summed row, so all six tenders cover the
        ' same set of open till rows.
        cash = mQuery.SelectDecimal(str, 0)
        credit = mQuery.SelectDecimal(str, 1)
        checks = mQuery.SelectDecimal(str, 2)
        giftcard = mQuery.SelectDecimal(str, 3)
        giftcert = mQuery.SelectDecimal(str, 4)
        ebt = mQuery.SelectDecimal(str, 5)

        'PAY OUT ON CASH TIPS, NON COMPS (INVOICE_ID == 1)
        str = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_employees WHERE employee_id = " & serverID & " AND status = 'O' AND invoice_id = 1"
        cash_tips = mQuery.SelectDecimal(str, 0)
        credit_tips = mQuery.SelectDecimal(str, 1)
        check_tips = mQuery.SelectDecimal(str, 2)
        giftcard_tips = mQuery.SelectDecimal(str, 3)

        ' Because str still holds the invoice_id = 1 tip query, the gratuity values equal the tips
        ' subtracted just below.
        costa = mQuery.SelectDecimal(str, 0)
        costb = mQuery.SelectDecimal(str, 1)
        costc = mQuery.SelectDecimal(str, 2)
        costd = mQuery.SelectDecimal(str, 3)

        'Removes tips from cc_cash and cc_check amounts
        cash = cash - cash_tips
        ' Only the invoice_id = 1 tips are removed here. For example, 30 in such cash tips and 20
        ' on other invoices lower cash by 30, while cash_tips ends at 50 after the next query.
        credit = credit - credit_tips
        checks = checks - check_tips
        giftcard = giftcard - giftcard_tips

        'GET CASH, CREDIT, CHECKS, GIFTCARD FOR ALL OPEN COMPS
        str = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_employees WHERE employee_id = " & serverID & " AND status = 'O' AND invoice_id <> 1"
        ' Adds the invoice_id <> 1 tips on top, so from here each *_tips value covers all open
        ' rows for this server.
        cash_tips = cash_tips + mQuery.SelectDecimal(str, 0)
        credit_tips = credit_tips + mQuery.SelectDecimal(str, 1)
        check_tips = check_tips + mQuery.SelectDecimal(str, 2)
        giftcard_tips = giftcard_tips + mQuery.SelectDecimal(str, 3)

        'PAY OUT ON CREDIT TIPS
        tips_cr_owe = (credit_tips * mQuery.GetSettingNum("credit_tip_per_rest", "settings_pos"))
        ' The owed share is split off using a settings rate. With credit tips of 100 and a rate of
        ' 0.03, tips_cr_owe is 3 and credit_tips drops to 97. expectedCredit later adds both back,
        ' giving credit + 100.
        credit_tips = credit_tips - tips_cr_owe
        'GET Number of transactions ( count ) for INDIVIDUAL PAYOUTS CASH, CHECKS, CREDIT
        str = "SELECT COUNT(*) AS trans FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND invoice_id <> 0 AND cash_paid > 0"
        ' Counts till rows rather than distinct invoices; rows with invoice_id 0 are left out of
        ' every count.
        count_cash = mQuery.SelectInteger(str, 0)

        'Credit 
        str = "SELECT invoice_id FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND invoice_id <> '0' AND credit_paid > 0"
        ' For each open invoice paid partly by credit, the orders_credit rows are counted, so an
        ' invoice with two card charges adds 2. If anything throws, the error is logged with the
        ' current query text and the partial count is kept.
        Try
            mConn = New SqlConnection(modGlobalVariables.mConnString)
            mConn.Open()
            mCommand = New SqlCommand(str, mConn)
            mReader = mCommand.ExecuteReader
            While mReader.Read
                str = "SELECT COUNT(*) AS trans FROM orders_credit WHERE invoice_id = " & mReader.GetString(0)
                count_credit = count_credit + mQuery.SelectInteger(str, 0)
            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, str)
            mConn.Dispose()
        End Try

        str = "SELECT COUNT(*) AS trans FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND invoice_id <> 0 AND check_paid > 0"
        count_check = mQuery.SelectInteger(str, 0)

        str = "SELECT COUNT(*) AS trans FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND invoice_id <> 0 AND giftcard_paid > 0"
        count_giftcard = mQuery.SelectInteger(str, 0)
        'giftcert
        str = "SELECT COUNT(*) AS trans FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND invoice_id <> 0 AND giftcert_paid > 0"
        count_giftcert = mQuery.SelectInteger(str, 0)

        'EBT
        str = "SELECT COUNT(*) AS trans FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND invoice_id <> 0 AND ebt_paid > 0"
        count_ebt = mQuery.SelectInteger(str, 0)

        Dim bankStart As String = ""
        Dim bankAmt As Decimal = 0.0

        ' Without the banks_starting flag, bankAmt stays 0 and bankStart stays empty, so the
        ' expected cash and the printed header are unaffected.
        If mQuery.GetSetting("banks_starting", "settings_pos", False, "") = "Y" Then
            str = "SELECT starting_amount FROM tills_employees_starting WHERE employee_id = " & serverID & " AND status = 'O'"
            bankAmt = mQuery.SelectDecimal(str, 0)

            bankStart = MakePrintString(42, "Starting Amount", Format(bankAmt, "c")) & vbCrLf & vbCrLf
        End If

        'drivers delivery fees
        drvr_fee_str = ""
        amt = 0.0
        cnt = 0
        ' The completed ('C') Delivery Fee items on this server's open orders are summed. The line
        ' is printed only for a non-zero total, and amt stays 0 when the flag is off.
        If mQuery.GetSetting("driver_delivery_fees", "settings_pos", False, "") = "Y" Then
            str = "SELECT SUM(price), COUNT(*) FROM pending_order WHERE id IN (SELECT order_id FROM tills_employees WHERE status = 'O' AND employee_id = " & serverID & ") and item_name = 'Delivery Fee' AND status = 'C'"
            amt = mQuery.SelectDecimal(str, 0)
            cnt = mQuery.SelectInteger(str, 1)
            If amt <> 0 Then
                drvr_fee_str = MakePrintString(42, "DELIVERY FEES (" & cnt & ")", Format(amt, "c")) & vbCrLf
            End If
        End If

        'CALULATE TIPS FOR SERVER
        If mQuery.GetSetting("tips_paycheck", "settings_pos", False, "") = "N" Then
            ' When tips_paycheck is N, non-cash tips are taken out of the cash total, and delivery
            ' fees are removed as well. With cash 500, credit tips 97, check tips 10, gift card
            ' tips 5, bank 100 and fees 20, expectedCash is 468. Any other value keeps the tips
            ' and fees in the cash total.
            expectedCash = cash - credit_tips - check_tips - giftcard_tips + bankAmt - amt
        Else
            expectedCash = (cash) + bankAmt
        End If
        ' Adding tips_cr_owe back makes expected credit cover the full credit tip amount from
        ' before the split.
        expectedCredit = credit + credit_tips + tips_cr_owe
        expectedCheck = checks + check_tips
        expectedGiftCard = giftcard + giftcard_tips
        expectedGiftCert = giftcert
        expectedEBT = ebt

        'coupons
        str = "SELECT SUM(amount), COUNT(*) FROM orders_coupons WHERE eod_status = 'O' AND employee_id = '" & serverID & "'"
        coupon_amount = mQuery.SelectDecimal(str, 0)
        coupon_count = mQuery.SelectInteger(str, 1)

        'comps
        str = "SELECT SUM(comp), COUNT(*) FROM orders_comps WHERE eod_status = 'O' AND employee_id = '" & serverID & "'"
        comps_amount = mQuery.SelectDecimal(str, 0)
        comps_count = mQuery.SelectInteger(str, 1)

        'removes
        str = "SELECT SUM(price), COUNT(*) FROM orders_removals WHERE eod_status = 'O' AND employee_id = '" & serverID & "' AND printed = 'N'"
        remove_amount_pre = mQuery.SelectDecimal(str, 0)
        remove_count_pre = mQuery.SelectInteger(str, 1)

        str = "SELECT SUM(price), COUNT(*) FROM orders_removals WHERE eod_status = 'O' AND employee_id = '" & serverID & "' AND printed = 'Y'"
        remove_amount_post = mQuery.SelectDecimal(str, 0)
        remove_count_post = mQuery.SelectInteger(str, 1)

        ' This guard avoids dividing by zero; avecost stays 0 when there are no counted
        ' transactions. Totals of 1000 over 40 transactions give 25.
        If count_cash + count_credit + count_check + count_giftcard <> 0 Then
            avecost = (cash + credit + checks + giftcard) / (count_cash + count_credit + count_check + count_giftcard)
        End If

        ' MAX per order_id means an order split across invoices counts its guests once. Two
        ' invoices for one order, each with 4 guests, add 4 rather than 8.
        str = "SELECT MAX(numguests), order_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND invoice_id <> 0) GROUP BY order_id"
        Try
            mConn = New SqlConnection(modGlobalVariables.mConnString)
            mConn.Open()
            mCommand = New SqlCommand(str, mConn)
            mReader = mCommand.ExecuteReader
            While mReader.Read
                guests = guests + mReader.GetValue(0)
            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, str)
            mConn.Dispose()
        End Try

        Dim report As String


        ' Header lines: the title, then the server name, then the unofficial banner, each preceded
        ' by ESC sequences for the printer.
        report = esc.Value & "|cA" & esc.Value & "|bC" & esc.Value & "|3CServer Bank Report" & vbCrLf & serverName & vbCrLf & esc.Value & "|3C*** UNOFFICIAL COPY ***" & vbCrLf & vbCrLf

        'TRAINING MODE ON
        If InStr(mConnString, "melratra_trainer") Then
            report = report & vbCrLf & esc.Value & "|cA" & "*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N"
        End If

        'CASH MODE OR NO CASH BOX
        report = report & esc.Value & "|N" & bankStart & MakePrintString(42, "Cash Transactions (" & count_cash & ")", Format(cash, "c")) & vbCrLf & MakePrintString(42, "Credit Transactions (" & count_credit & ")", Format(credit, "c")) & vbCrLf & MakePrintString(42, "Check Transactions (" & count_check & ")", Format(checks, "c")) & vbCrLf & MakePrintString(42, "Gift Card Transactions (" & count_giftcard & ")", Format(giftcard, "c")) & vbCrLf & MakePrintString(42, "Gift Certificate Transactions (" & count_giftcert & ")", Format(giftcert, "c")) & vbCrLf & MakePrintString(42, "EBT Transactions (" & count_ebt & ")", Format(ebt, "c")) & vbCrLf & vbCrLf & MakePrintString(42, "Guests", guests) & vbCrLf & vbCrLf & MakePrintString(42, "Cash Tips", Format(cash_tips - costa, "c")) & vbCrLf & MakePrintString(42, "Cash Gratuity", Format(costa, "c")) & vbCrLf & MakePrintString(42, "Credit Tips", Format(credit_tips - costb, "c")) & vbCrLf & MakePrintString(42, "Credit Gratuity", Format(costb, "c")) & vbCrLf & MakePrintString(42, "Check Tips", Format(check_tips - costc, "c")) & vbCrLf & MakePrintString(42, "Check Gratuity", Format(costc, "c")) & vbCrLf & MakePrintString(42, "Giftcard Tips", Format(giftcard_tips - costd, "c")) & vbCrLf & MakePrintString(42, "Giftcard Gratuity", Format(costd, "c")) & vbCrLf & vbCrLf & drvr_fee_str & vbCrLf & MakePrintString(42, "Expected Cash", Format(expectedCash, "c")) & vbCrLf & MakePrintString(42, "Expected Credit", Format(expectedCredit, "c")) & vbCrLf & MakePrintString(42, "Expected Check", Format(expectedCheck, "c")) & vbCrLf & MakePrintString(42, "Expected Gift Card", Format(expectedGiftCard, "c")) & vbCrLf & MakePrintString(42, "Expected Gift Certificate", Format(expectedGiftCert, "c")) & vbCrLf & MakePrintString(42, "Expected EBT", Format(expectedEBT, "c")) & vbCrLf & vbCrLf & MakePrintString(42, "Coupons (" & coupon_count & ")", Format(coupon_amount, "c")) & vbCrLf & MakePrintString(42, "Comps (" & comps_count & ")", Format(comps_amount, "c")) & vbCrLf & MakePrintString(42, "Pre Send Removals (" & remove_count_pre & ")", Format(remove_amount_pre, "c")) & vbCrLf & MakePrintString(42, "Post Send Removals (" & remove_count_post & ")", Format(remove_amount_post, "c")) & vbCrLf & vbCrLf

        str = "SELECT category_id, category_name FROM menu_report_category"
        Dim category As Integer
        Dim category_name As String
        ' One sales line is written per report category, with one extra query per category row. If
        ' this block fails, the error is logged without the query text and any lines already
        ' appended are kept.
        Try
            mConn = New SqlConnection(modGlobalVariables.mConnString)
            mConn.Open()
            mCommand = New SqlCommand(str, mConn)
            mReader = mCommand.ExecuteReader
            While mReader.Read
                category_name = mReader.GetString(1)
                category = mReader.GetValue(0)
                ' Category sales include option prices and only items still open for end of day.
                str = "SELECT SUM(price + options) FROM sales_items WHERE employee_id = '" & serverID & "' AND item_id IN (SELECT item_id FROM menu_items WHERE report_category = '" & category & "') AND eod_status = 'O'"
                report = report & MakePrintString(42, category_name & " Sales", Format(mQuery.SelectDecimal(str, 0), "c")) & vbCrLf
            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, "")
            mConn.Dispose()
        End Try

        'POSRep - Credit
        If mQuery.GetSetting("bank_show_all_credit", "settings_pos", False, "") = "Y" Then
            report = report & vbCrLf & esc.Value & "|cA" & esc.Value & "|bC" & "Credit Transactions" & vbCrLf & esc.Value & "|N"
            str = "SELECT trans_id, date, amount, tip, approved FROM orders_credit WHERE invoice_id IN (SELECT invoice_id FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND invoice_id <> 0)"
            Try
                mConn = New SqlConnection(modGlobalVariables.mConnString)
                mConn.Open()
                mCommand = New SqlCommand(str, mConn)
                mReader = mCommand.ExecuteReader
                While mReader.Read
                    ' The stored date string is read by position: characters 1-4, 5-6 and 7-8
                    ' become month/day/year, and 9-14 become hours:minutes:seconds.
                    Dim D As String = Mid(mReader.GetString(1), 5, 2) & "/" & Mid(mReader.GetString(1), 7, 2) & "/" & Mid(mReader.GetString(1), 1, 4) & " " & Mid(mReader.GetString(1), 9, 2) & ":" & Mid(mReader.GetString(1), 11, 2) & ":" & Mid(mReader.GetString(1), 13, 2)
                    Dim void As String = ""

                    ' Any approval code other than A marks the charge as voided next to its id.
                    If mReader.GetString(4) <> "A" Then
                        void = "***VOIDED***"
                    End If

                    report = report & MakePrintString(42, mReader.GetValue(0) & void, D) & vbCrLf & MakePrintString(42, "Subtotal", Format(mReader.GetDecimal(2), "c")) & vbCrLf & MakePrintString(42, "Tip", Format(mReader.GetDecimal(3), "c")) & vbCrLf & MakePrintString(42, "Total", Format(mReader.GetDecimal(2) + mReader.GetDecimal(3), "c")) & vbCrLf & vbCrLf
                End While
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, str)
                mConn.Dispose()
            End Try
            report = report & vbCrLf
        End If

        'POSRep - Cash
        If mQuery.GetSetting("bank_show_all_cash", "settings_pos", False, "") = "Y" Then
            report = report & vbCrLf & esc.Value & "|cA" & esc.Value & "|bC" & "Cash Transactions" & vbCrLf & esc.Value & "|N"
            ' Lists each open till row with cash paid, showing the invoice id and the date
            ' reformatted the same way as in the credit list.
            str = "SELECT invoice_id, trans_date, cash_paid FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND cash_paid > 0"
            Try
                mConn = New SqlConnection(modGlobalVariables.mConnString)
                mConn.Open()
                mCommand = New SqlCommand(str, mConn)
                mReader = mCommand.ExecuteReader
                While mReader.Read
                    Dim D As String = Mid(mReader.GetString(1), 5, 2) & "/" & Mid(mReader.GetString(1), 7, 2) & "/" & Mid(mReader.GetString(1), 1, 4) & " " & Mid(mReader.GetString(1), 9, 2) & ":" & Mid(mReader.GetString(1), 11, 2) & ":" & Mid(mReader.GetString(1), 13, 2)
                    ' The order_lookup value is fetched for each invoice and printed beside that
                    ' row's cash amount.
                    str = "SELECT order_lookup FROM orders WHERE invoice_id = " & mReader.GetValue(0)
                    Dim D2 As String = mQuery.SelectString(str, 0)
                    report = report & MakePrintString(42, mReader.GetValue(0), D) & vbCrLf & MakePrintString(42, D2, Format(mReader.GetDecimal(2), "c")) & vbCrLf & vbCrLf
                End While
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, str)
                mConn.Dispose()
            End Try
            report = report & vbCrLf
        End If

        ' The footer shows the generation time captured at the start, followed by a closing ESC
        ' sequence that ends the printed report.
        report = report & vbCrLf & esc.Value & "|cA" & generated & vbCrLf & vbCrLf

        report = report & esc.Value & "|fP"

        Return report
    End Function
End Class
