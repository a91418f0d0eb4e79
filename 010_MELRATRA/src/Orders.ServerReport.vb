' Builds a printable bank report for one employee from that employee's open till rows, then logs
' and closes those rows, so the method both reads and writes the database. It first totals
' payments, tips, transaction counts, guests, starting bank, delivery fees, coupons, comps and
' removals while the rows still have status 'O', and lays each figure out through MakePrintString
' at a width of 42. Only after those reads does it insert a tills_employees_log row, move the open
' rows to status 'L' under the new log_id and close the starting banks; the fee-group totals that
' follow select rows by that log_id. Depending on the fee_group argument and the fee_group
' setting, it then splits cash due across fee-group categories and stores each share in
' fee_groups_data. Calling it again for the same employee sees only rows that were opened after
' the previous call.
Partial Public Class Orders

    ''' <summary>
    ''' A nonzero fee_group starts the per-category cash-due split for that group once the bank has
    ''' been logged. serverID is concatenated into every query as text, quoted in some queries and
    ''' bare in others. The function has no As clause, so its return type is Object; the value
    ''' returned is the finished report string.
    ''' </summary>
    Public Function CreateServerReport(ByVal serverID As Integer, ByVal fee_group As Integer)
        'get server name
        Dim vSQL As String
        Dim vSName As String

        ' DECRYPTBYPASSPHRASE returns varbinary, so each part is converted to varchar before the
        ' first and last names are joined with a space to form the printed name.
        vSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name " & _
               "FROM employees WHERE employee_id = '" & serverID & "'"
        vSName = mQuery.SelectString(vSQL, 0)

        ' The timestamp is taken before any work is done, in the general date/time format, and is
        ' printed at the foot of the report.
        Dim vReportTitle As String = Format(Now, "g")

        'server banks (cash and credit)
        vSQL = "SELECT SUM(cash_paid) AS cash_paid, SUM(credit_paid) AS credit_paid, SUM(check_paid) AS check_paid, SUM(giftcard_paid) AS giftcard_paid, " & _
               "SUM(giftcert_paid) AS giftcert_paid, SUM(ebt_paid) AS ebt_paid FROM tills_employees WHERE employee_id = '" & serverID & "' AND " & _
               "status = 'O'"
        ' The same aggregate query runs once per column, and each SelectDecimal call picks one
        ' ordinal, from 0 for cash to 5 for EBT. Only rows still at status 'O' count, so this read
        ' must happen before those rows are moved to status 'L' further down.
        Dim vCash As Decimal = mQuery.SelectDecimal(vSQL, 0)
        Dim vCredit As Decimal = mQuery.SelectDecimal(vSQL, 1)
        Dim vCheck As Decimal = mQuery.SelectDecimal(vSQL, 2)
        Dim vGift As Decimal = mQuery.SelectDecimal(vSQL, 3)
        Dim vGiftCert As Decimal = mQuery.SelectDecimal(vSQL, 4)
        Dim vEBT As Decimal = mQuery.SelectDecimal(vSQL, 5)

        'tips
        'for cashier only
        vSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_employees WHERE employee_id = " & serverID & _
               " AND status = 'O' AND invoice_id = 1"

        ' Rows with invoice_id 1 carry the cashier tips. Their per-tender sums are subtracted from
        ' the paid totals just below.
        Dim v_cashierCash As Decimal = mQuery.SelectDecimal(vSQL, 0)
        Dim v_cashierCredit As Decimal = mQuery.SelectDecimal(vSQL, 1)
        Dim v_cashierCheck As Decimal = mQuery.SelectDecimal(vSQL, 2)
        Dim v_cashierGift As Decimal = mQuery.SelectDecimal(vSQL, 3)

        Dim v_cashierCashGrat As Decimal = mQuery.SelectDecimal(vSQL, 0)
        Dim v_cashierCreditGrat As Decimal = mQuery.SelectDecimal(vSQL, 1)
        Dim v_cashierCheckGrat As Decimal = mQuery.SelectDecimal(vSQL, 2)
        Dim v_cashierGiftGrat As Decimal = mQuery.SelectDecimal(vSQL, 3)

        'take cashier's tips and grat fromtheir cash, credit, check, giftcard and move to the regular storage spots for tips and grat
        vCash -= v_cashierCash
        vCredit -= v_cashierCredit
        vCheck -= v_cashierCheck
        vGift -= v_cashierGift

        'move all other server's tips and grats
        vSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_employees WHERE employee_id = " & serverID & _
               " AND status = 'O' AND invoice_id <> 1"

        ' From here on the v_cashier variables hold all of the employee's open tips per tender:
        ' the cashier rows plus the rows of every other invoice.
        v_cashierCash += mQuery.SelectDecimal(vSQL, 0) 'put all cash tips together for easier handling later
        v_cashierCredit += mQuery.SelectDecimal(vSQL, 1) 'same for credit
        v_cashierCheck += mQuery.SelectDecimal(vSQL, 2)
        v_cashierGift += mQuery.SelectDecimal(vSQL, 3)

        ' The credit_tip_per_rest setting splits a share off credit tips into v_nonCash and
        ' removes it from the tips. Example: credit tips of 50 with a setting of 0.03 give
        ' v_nonCash 1.50 and leave 48.50. Expected Credit adds both parts back, so it still
        ' contains the full 50.
        Dim v_nonCash As Decimal = CDec(v_cashierCredit * mQuery.GetSettingNum("credit_tip_per_rest", "settings_pos"))
        v_cashierCredit -= v_nonCash

        'total calcs
        Dim v_totalCash As Decimal = vCash + vCheck + vCredit + vGift

        'total transactions
        Dim vTotalCashTrans As Integer
        Dim vTotalCreditTrans As Integer
        Dim vTotalGiftTrans As Integer
        Dim vTotalGiftCertTrans As Integer
        Dim vTotalCheckTrans As Integer
        Dim vTotalEBTTrans As Integer

        ' invoice_id 0 rows are excluded from every transaction count. A row counts once toward a
        ' tender when its paid column for that tender is above zero.
        vSQL = "SELECT COUNT(*) AS trans FROM tills_employees WHERE employee_id = '" & serverID & _
               "' AND status = 'O' AND invoice_id <> 0 AND cash_paid > 0"
        vTotalCashTrans = mQuery.SelectInteger(vSQL, 0)

        ' Credit is counted differently. For each open invoice with a credit payment, the number
        ' of orders_credit rows on that invoice is added, so one invoice paid with two cards
        ' counts as two transactions.
        vSQL = "SELECT invoice_id FROM tills_employees WHERE employee_id = '" & serverID & _
               "' AND status = 'O' AND invoice_id <> 0 AND credit_paid > 0"

        ' The invoice reader runs on the shared mConn, mCommand and mReader fields, while each
        ' per-invoice count goes through mQuery. On an exception the error and the last SQL text
        ' are logged, and the credit count keeps whatever total it had reached.
        Try
            mConn = New SqlClient.SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(vSQL, mConn)
            mReader = mCommand.ExecuteReader
            While mReader.Read
                vSQL = "SELECT COUNT(*) AS trans FROM orders_credit WHERE invoice_id = " & mReader.GetValue(0)
                vTotalCreditTrans += mQuery.SelectInteger(vSQL, 0)
            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, vSQL)
            mConn.Dispose()
        End Try

        vSQL = "SELECT COUNT(*) AS trans FROM tills_employees WHERE employee_id = '" & serverID & _
               "' AND status = 'O' AND invoice_id <> 0 AND check_paid > 0"
        vTotalCheckTrans = mQuery.SelectInteger(vSQL, 0)

        vSQL = "SELECT COUNT(*) AS trans FROM tills_employees WHERE employee_id = '" & serverID & _
               "' AND status = 'O' AND invoice_id <> 0 AND giftcard_paid > 0"
        vTotalGiftTrans = mQuery.SelectInteger(vSQL, 0)

        vSQL = "SELECT COUNT(*) AS trans FROM tills_employees WHERE employee_id = '" & serverID & _
               "' AND status = 'O' AND invoice_id <> 0 AND giftcert_paid > 0"
        vTotalGiftCertTrans = mQuery.SelectInteger(vSQL, 0)

        vSQL = "SELECT COUNT(*) AS trans FROM tills_employees WHERE employee_id = '" & serverID & _
               "' AND status = 'O' AND invoice_id <> 0 AND ebt_paid > 0"
        vTotalEBTTrans = mQuery.SelectInteger(vSQL, 0)

        ' Guests are summed per order. MAX(numguests) per order_id means an order split across
        ' several invoices adds its guest count only once. Example: one order on two invoices
        ' showing 4 guests each, plus another order with 2 guests, gives 6.
        vSQL = "SELECT MAX(numguests), order_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM tills_employees WHERE employee_id = '" & serverID & _
               "' AND status = 'O' AND invoice_id <> 0) GROUP BY order_id"
        Dim vGuestCount As Integer
        Try
            mConn = New SqlClient.SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(vSQL, mConn)
            mReader = mCommand.ExecuteReader
            While mReader.Read
                vGuestCount += mReader.GetValue(0)
            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, vSQL)
            mConn.Dispose()
        End Try

        ' Unless banks_starting is 'Y', the starting amount stays 0 and its print line stays
        ' empty. The amount feeds Expected Cash and the starting_amount column of the log row.
        Dim vOnHand As String = ""
        Dim vOnHandTotal As Decimal
        If mQuery.GetSetting("banks_starting", "settings_pos", False, "") = "Y" Then
            vSQL = "SELECT starting_amount FROM tills_employees_starting WHERE " & _
                   "employee_id = " & serverID & " AND status = 'O'"
            vOnHandTotal = mQuery.SelectDecimal(vSQL, 0)
            vOnHand = MakePrintString(42, "Starting Amount", Format(vOnHandTotal, "c")) & vbCrLf & vbCrLf
        End If

        'get delivery fees
        Dim vDelFees As String = ""
        Dim vDelFeesTotal As Decimal
        Dim vDelFeesQty As Integer
        If mQuery.GetSetting("driver_delivery_fees", "settings_pos", False, "") = "Y" Then
            ' Delivery fees are pending_order items named 'Delivery Fee' with status 'C', tied to
            ' the employee's open till rows through order_id.
            vSQL = "SELECT SUM(price), COUNT(*) FROM pending_order WHERE id IN (SELECT order_id FROM tills_employees WHERE status = 'O' " & _
                   "AND employee_id = " & serverID & ") and item_name = 'Delivery Fee' AND status = 'C'"
            vDelFeesTotal = mQuery.SelectDecimal(vSQL, 0)
            vDelFeesQty = mQuery.SelectInteger(vSQL, 1)
            ' The fee line is printed only when the total is nonzero. The total is also subtracted
            ' from Expected Cash in the tips_paycheck 'N' branch.
            If vDelFeesTotal <> 0 Then
                vDelFees = MakePrintString(42, "DELIVERY FEES (" & vDelFeesQty & ")", Format(vDelFeesTotal, "c")) & vbCrLf
            End If
        End If

        Dim vExpectedCash As Decimal
        'if reportable tips
        If mQuery.GetSetting("tips_paycheck", "settings_pos", False, "") = "N" Then 'exclude all tips from expected bank still if paying via payroll credit
            ' When tips_paycheck is 'N', expected cash is lowered by the credit, check and gift
            ' card tips and by the delivery fees, and raised by the starting bank. Example: cash
            ' 280, credit tips 48.50, no check or gift tips, a starting bank of 100 and fees of 10
            ' give 321.50.
            vExpectedCash = (vCash - v_cashierCredit - v_cashierCheck - v_cashierGift + vOnHandTotal - vDelFeesTotal)
        Else 'otherwise, let server write out cash tips from their actual cash
            ' In every other case only the starting bank is added, so tips and delivery fees stay
            ' inside the expected cash.
            vExpectedCash = (vCash + vOnHandTotal)
        End If
        ' Each tipped non-cash tender expects its payments plus its tips, and credit also adds
        ' back the v_nonCash share. Gift certificates and EBT expect only their paid totals.
        Dim vExpectedCredit As Decimal = (vCredit + v_cashierCredit + v_nonCash)
        Dim vExpectedCheck As Decimal = (vCheck + v_cashierCheck)
        Dim vExpectedGift As Decimal = (vGift + v_cashierGift)
        Dim vExpectedGiftCert As Decimal = vGiftCert
        Dim vExpectedEBT As Decimal = vEBT

        'get total coupons
        Dim vCoupons As Decimal
        Dim vCouponsQty As Integer
        ' Coupons, comps and removals are filtered by eod_status 'O' and the employee, not by till
        ' status, so the log update below leaves these figures unchanged.
        vSQL = "SELECT SUM(amount), COUNT(*) FROM orders_coupons WHERE eod_status = 'O' AND employee_id = '" & serverID & "'"
        vCoupons = mQuery.SelectDecimal(vSQL, 0)
        vCouponsQty = mQuery.SelectInteger(vSQL, 1)

        'get total comps
        Dim vComps As Decimal
        Dim vCompsQty As Integer
        vSQL = "SELECT SUM(comp), COUNT(*) FROM orders_comps WHERE eod_status = 'O' AND employee_id = '" & serverID & "'"
        vComps = mQuery.SelectDecimal(vSQL, 0)
        vCompsQty = mQuery.SelectInteger(vSQL, 1)

        'get sent removals
        Dim vPreSentRemovals As Decimal
        Dim vPreSentRemovalsQty As Integer
        ' Removal rows with printed 'N' are reported as Pre Send removals, and rows with printed
        ' 'Y' are reported as Post Send removals.
        vSQL = "SELECT SUM(price), COUNT(*) FROM orders_removals WHERE eod_status = 'O' AND employee_id = '" & serverID & "' AND " & _
               "printed = 'N'"
        vPreSentRemovals = mQuery.SelectDecimal(vSQL, 0)
        vPreSentRemovalsQty = mQuery.SelectInteger(vSQL, 1)

        'get filled removals
        Dim vNonPreSentRemovals As Decimal
        Dim vNonPreSentRemovalsQty As Integer
        vSQL = "SELECT SUM(price), COUNT(*) FROM orders_removals WHERE eod_status = 'O' AND employee_id = '" & serverID & "' AND " & _
               "printed = 'Y'"
        vNonPreSentRemovals = mQuery.SelectDecimal(vSQL, 0)
        vNonPreSentRemovalsQty = mQuery.SelectInteger(vSQL, 1)


        Dim vAvgTransTotal As Decimal
        If vTotalCashTrans + vTotalCheckTrans + vTotalCreditTrans + vTotalGiftTrans <> 0 Then
            vAvgTransTotal = (vCash + vCredit + vCheck + vGift) / (vTotalCashTrans + vTotalCheckTrans + vTotalCreditTrans + vTotalGiftTrans)
        End If

        Dim vReport As String
        ' The ESC-prefixed sequences are printer formatting codes. ESC |N is emitted before the
        ' body lines to return the output to the normal style.
        vReport = Chr(27) & "|cA" & Chr(27) & "|bC" & Chr(27) & "|3C" & "Server Bank Report" & vbCrLf & vSName & vbCrLf & vbCrLf

        ' The training banner is added whenever the connection string contains the text
        ' melratra_trainer.
        If InStr(mConnString, "melratra_trainer") Then
            vReport &= vbCrLf & Chr(27) & "|cA" & "*** TRAINING MODE ***" & vbCrLf & vbCrLf & Chr(27) & "|N"
        End If

        vReport &= Chr(27) & "|N" & vOnHand
        ' Each line is laid out by MakePrintString at a width of 42, and amounts use the "c"
        ' currency format of the current culture.
        vReport &= MakePrintString(42, "Cash Transactions (" & vTotalCashTrans & ")", Format(vCash, "c")) & vbCrLf
        vReport &= MakePrintString(42, "Credit Transactions (" & vTotalCreditTrans & ")", Format(vCredit, "c")) & vbCrLf
        vReport &= MakePrintString(42, "Check Transactions (" & vTotalCheckTrans & ")", Format(vCheck, "c")) & vbCrLf
        vReport &= MakePrintString(42, "Gift Card Transactions (" & vTotalGiftTrans & ")", Format(vGift, "c")) & vbCrLf
        vReport &= MakePrintString(42, "Gift Certificate Transactions (" & vTotalGiftCertTrans & ")", Format(vGiftCert, "c")) & vbCrLf
        vReport &= MakePrintString(42, "EBT Transactions (" & vTotalEBTTrans & ")", Format(vEBT, "c")) & vbCrLf & vbCrLf
        vReport &= MakePrintString(42, "Guests", vGuestCount) & vbCrLf & vbCrLf
        vReport &= MakePrintString(42, "Cash Tips", Format(v_cashierCash - v_cashierCashGrat, "c")) & vbCrLf
        vReport &= MakePrintString(42, "Cash Gratuity", Format(v_cashierCashGrat, "c")) & vbCrLf
        vReport &= MakePrintString(42, "Credit Tips", Format(v_cashierCredit - v_cashierCreditGrat, "c")) & vbCrLf
        vReport &= MakePrintString(42, "Credit Gratuity", Format(v_cashierCreditGrat, "c")) & vbCrLf
        vReport &= MakePrintString(42, "Check Tips", Format(v_cashierCheck - v_cashierCheckGrat, "c")) & vbCrLf
        vReport &= MakePrintString(42, "Check Gratuity", Format(v_cashierCheckGrat, "c")) & vbCrLf
        vReport &= MakePrintString(42, "Giftcard Tips", Format(v_cashierGift - v_cashierGiftGrat, "c")) & vbCrLf
        vReport &= MakePrintString(42, "Giftcard Gratuity", Format(v_cashierGiftGrat, "c")) & vbCrLf & vbCrLf & vDelFees & vbCrLf
        ' These expected amounts are written unchanged into both the read columns and the actual
        ' columns of the log row below.
        vReport &= MakePrintString(42, "Expected Cash", Format(vExpectedCash, "c")) & vbCrLf
        vReport &= MakePrintString(42, "Expected Credit", Format(vExpectedCredit, "c")) & vbCrLf
        vReport &= MakePrintString(42, "Expected Check", Format(vExpectedCheck, "c")) & vbCrLf
        vReport &= MakePrintString(42, "Expected Gift Card", Format(vExpectedGift, "c")) & vbCrLf
        vReport &= MakePrintString(42, "Expected Gift Certificate", Format(vExpectedGiftCert, "c")) & vbCrLf
        vReport &= MakePrintString(42, "Expected EBT", Format(vExpectedEBT, "c")) & vbCrLf & vbCrLf
        vReport &= MakePrintString(42, "Coupons (" & vCouponsQty & ")", Format(vCoupons, "c")) & vbCrLf
        vReport &= MakePrintString(42, "Comps (" & vCompsQty & ")", Format(vComps, "c")) & vbCrLf
        vReport &= MakePrintString(42, "Pre Send Removals (" & vPreSentRemovalsQty & ")", Format(vPreSentRemovals, "c")) & vbCrLf
        vReport &= MakePrintString(42, "Post Send Removals (" & vNonPreSentRemovalsQty & ")", Format(vNonPreSentRemovals, "c")) & vbCrLf & vbCrLf

        'dept sales
        'if dept sales shown on server bank reports is enabled
        If mQuery.GetSetting("bank_category_report", "settings_pos", False, "") = "Y" Then
            vSQL = "SELECT category_id, category_name FROM menu_report_category"
            Try
                mConn = New SqlClient.SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlClient.SqlCommand(vSQL, mConn)
                mReader = mCommand.ExecuteReader
                While mReader.Read
                    Dim vCatName As String
                    Dim vCatID As Integer
                    vCatName = mReader.GetString(1)
                    vCatID = CInt(mReader.GetValue(0))

                    vSQL = "SELECT SUM(price + options) FROM sales_items WHERE employee_id = '" & serverID & "' AND item_id IN " & _
                           "(SELECT item_id FROM menu_items WHERE report_category = '" & vCatID & "') AND eod_status = 'O'"

                    vReport &= MakePrintString(42, vCatName & " Sales", Format(mQuery.SelectDecimal(vSQL, 0), "c")) & vbCrLf

                End While
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, "")
                mConn.Dispose()
            End Try
        End If

        'print credit card transactions
        If mQuery.GetSetting("bank_show_all_credit", "settings_pos", False, "") = "Y" Then
            vReport &= vbCrLf & Chr(27) & "|cA" & Chr(27) & "|bC" & "Credit Transactions" & vbCrLf & Chr(27) & "|N"

            ' This lists every orders_credit row on the employee's open invoices, other than
            ' invoice_id 0, with voided ones included and marked.
            vSQL = "SELECT trans_id, date, amount, tip, approved FROM orders_credit WHERE invoice_id IN " & _
                   "(SELECT invoice_id FROM tills_employees WHERE employee_id = '" & serverID & _
                   "' AND status = 'O' AND invoice_id <> 0)"
            Try
                mConn = New SqlClient.SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlClient.SqlCommand(vSQL, mConn)
                mReader = mCommand.ExecuteReader
                While mReader.Read
                    ' Stored dates are yyyyMMddHHmmss text. Mid takes the year from positions 1-4,
                    ' month 5-6, day 7-8, hour 9-10, minute 11-12 and second 13-14, and rebuilds
                    ' them as MM/dd/yyyy HH:mm:ss.
                    Dim vDate As String = Mid(mReader.GetString(1), 5, 2) & "/" & Mid(mReader.GetString(1), 7, 2) & "/" & Mid(mReader.GetString(1), 1, 4) & " " & Mid(mReader.GetString(1), 9, 2) & ":" & Mid(mReader.GetString(1), 11, 2) & ":" & Mid(mReader.GetString(1), 13, 2)
                    Dim vVoid As String = ""
                    ' Any approved value other than 'A' adds the voided tag after the transaction
                    ' id. The subtotal, tip and total lines are still printed for that row.
                    If mReader.GetString(4) <> "A" Then vVoid = "***VOIDED***"
                    vReport &= MakePrintString(42, mReader.GetValue(0) & vVoid, vDate) & vbCrLf
                    vReport &= MakePrintString(42, "Subtotal", Format(mReader.GetDecimal(2), "c")) & vbCrLf
                    vReport &= MakePrintString(42, "Tip", Format(mReader.GetDecimal(3), "c")) & vbCrLf
                    vReport &= MakePrintString(42, "Total", Format(mReader.GetDecimal(2) + mReader.GetDecimal(3), "c")) & vbCrLf & vbCrLf
                End While
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, vSQL)
                mConn.Dispose()
            End Try
            vReport &= vbCrLf
        End If

        'print detailed cash transactions
        If mQuery.GetSetting("bank_show_all_cash", "settings_pos", False, "") = "Y" Then
            vReport &= vbCrLf & Chr(27) & "|cA" & Chr(27) & "|bC" & "Cash Transactions" & vbCrLf & Chr(27) & "|N"

            ' The cash detail takes every open row of the employee whose cash_paid is above zero.
            vSQL = "SELECT invoice_id, trans_date, cash_paid FROM tills_employees WHERE employee_id = '" & serverID & _
                   "' AND status = 'O' AND cash_paid > 0"
            Try
                mConn = New SqlClient.SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlClient.SqlCommand(vSQL, mConn)
                mReader = mCommand.ExecuteReader
                While mReader.Read
                    Dim vDate As String = Mid(mReader.GetString(1), 5, 2) & "/" & Mid(mReader.GetString(1), 7, 2) & "/" & Mid(mReader.GetString(1), 1, 4) & " " & Mid(mReader.GetString(1), 9, 2) & ":" & Mid(mReader.GetString(1), 11, 2) & ":" & Mid(mReader.GetString(1), 13, 2)

                    ' Each invoice is printed with its date, and on the next line the order_lookup
                    ' of its order is printed beside the cash amount.
                    vSQL = "SELECT order_lookup FROM orders WHERE invoice_id = " & mReader.GetValue(0)
                    Dim vOrderLookup As String = mQuery.SelectString(vSQL, 0)

                    vReport &= MakePrintString(42, mReader.GetValue(0), vDate) & vbCrLf
                    vReport &= MakePrintString(42, vOrderLookup, Format(mReader.GetDecimal(2), "c")) & vbCrLf & vbCrLf
                End While
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, vSQL)
                mConn.Dispose()
            End Try
            vReport &= vbCrLf
        End If

        '[begin fee groups temp]
        'for after eod form
        'need to get log_id to use in fee_groups_data
        Dim vLogNum As Integer
        Dim vCurTime As String
        ' The time uses the same yyyyMMddHHmmss layout as the stored dates. It is reused as the
        ' date of any tips paycheck record.
        vCurTime = Format(Now, "yyyyMMddHHmmss")
        ' The log row stores the expected cash, credit, check and gift card totals in both the
        ' read columns and the actual columns, with status 'L'. Gift certificate and EBT totals
        ' are not stored.
        vSQL = "INSERT INTO tills_employees_log (employee_id, date, cash_read, credit_read, check_read, giftcard_read, cash_act, credit_act, " & _
               "check_act, giftcard_act, status, starting_amount) VALUES ('" & _
               serverID & "','" & _
               vCurTime & "'," & _
               vExpectedCash & "," & _
               vExpectedCredit & "," & _
               vExpectedCheck & "," & _
               vExpectedGift & "," & _
               vExpectedCash & "," & _
               vExpectedCredit & "," & _
               vExpectedCheck & "," & _
               vExpectedGift & ",'L','" & _
               vOnHandTotal & "')"

        mQuery.NonQuery(vSQL)

        ' The highest log_id for this employee is taken as the id of the row just inserted.
        vSQL = "SELECT MAX(log_id) AS log_id FROM tills_employees_log WHERE employee_id = '" & serverID & "'"
        vLogNum = mQuery.SelectInteger(vSQL, 0)

        'set all orders +cash sales (which contains the splits with a server and cashier) to logged status
        vSQL = "UPDATE tills_employees SET status = 'L', log_id = '" & vLogNum & _
               "' WHERE employee_id = '" & serverID & _
               "' AND status = 'O'"
        mQuery.NonQuery(vSQL)

        'change all starting banks to closed status for the employee that has been logged
        vSQL = "UPDATE tills_employees_starting SET status = 'C' WHERE employee_id = '" & serverID & "'"
        mQuery.NonQuery(vSQL)

        'if fee groups used
        'track cash due by fee group
        If fee_group <> 0 Then
            Dim vFeeGroupName As String
            Dim vCashDue As Decimal = vExpectedCash

            'get fee_groups name
            vSQL = "SELECT group_name FROM fee_groups WHERE group_id = " & fee_group
            vFeeGroupName = mQuery.SelectString(vSQL, 0)

            vReport &= vbCrLf & Chr(27) & "|cA" & Chr(27) & "|bC" & "Fee Group" & vbCrLf & Chr(27) & "|cA" & Chr(27) & "|bC" & vFeeGroupName & vbCrLf & Chr(27) & "|N"

            ' These takeout and delivery fee totals are not filtered by fee group. They cover
            ' every order on invoices logged under vLogNum.
            vSQL = "SELECT SUM(price) FROM pending_order WHERE item_name = 'Takeout Fee' AND status = 'C' AND id IN " & _
                   "(SELECT order_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM tills_employees WHERE employee_id = " & serverID & _
                   " AND log_id = " & vLogNum & "))"

            Dim vTakeoutFees As Decimal = mQuery.SelectDecimal(vSQL, 0)

            vSQL = "SELECT SUM(price) FROM pending_order WHERE item_name = 'Delivery Fee' AND status = 'C' AND id IN " & _
                   "(SELECT order_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM tills_employees WHERE employee_id = " & serverID & _
                   " AND log_id = " & vLogNum & "))"

            Dim vDeliveryFees As Decimal = mQuery.SelectDecimal(vSQL, 0)

            ' Tips are split by invoice. Rows whose invoice_id is not 1 feed the tip amounts, and
            ' invoice_id 1 rows feed the amounts used by the gratuity split types.
            vSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_employees WHERE employee_id = " & serverID & " " & _
                   "AND log_id = " & vLogNum & " AND invoice_id <> 1"

            Dim vCashTips As Decimal = mQuery.SelectDecimal(vSQL, 0)
            Dim vCreditTips As Decimal = mQuery.SelectDecimal(vSQL, 1)
            Dim vCheckTips As Decimal = mQuery.SelectDecimal(vSQL, 2)
            Dim vGiftTips As Decimal = mQuery.SelectDecimal(vSQL, 3)

            vSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_employees WHERE employee_id = " & serverID & " " & _
                   "AND log_id = " & vLogNum & " AND invoice_id = 1"

            Dim vCashFoodTips As Decimal = mQuery.SelectDecimal(vSQL, 0)
            Dim vCreditFoodTips As Decimal = mQuery.SelectDecimal(vSQL, 1)
            Dim vCheckFoodTips As Decimal = mQuery.SelectDecimal(vSQL, 2)
            Dim vGiftFoodTips As Decimal = mQuery.SelectDecimal(vSQL, 3)

            'calculate percentages for revenue for each category while it considers it totally 100% of cash due
            vSQL = "SELECT cat_id, cat_name FROM fee_groups_cats ORDER BY cat_name"
            ' First pass: each category's revenue share, its percentage divided by 100 times
            ' v_totalCash, is subtracted from credit tips. vPercent is reset for each category,
            ' and only vCreditTips carries over from one category to the next.
            Try
                mConn = New SqlClient.SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlClient.SqlCommand(vSQL, mConn)
                mReader = mCommand.ExecuteReader
                While mReader.Read
                    Dim vCatID As Integer = CInt(mReader.GetValue(0))
                    Dim vCatName As String = mReader.GetString(1)
                    Dim vPercent As Decimal = 0.0

                    'this is the percentages for each category
                    vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'revenue' AND group_id = " & fee_group & " AND group_cat = " & vCatID
                    vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * v_totalCash

                    vCreditTips -= vPercent
                End While
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, vSQL)
                mConn.Dispose()
            End Try

            ' A shortfall is passed along a fixed chain: credit tips, credit gratuity, cash tips,
            ' cash gratuity, gift card tips, gift card gratuity. Check amounts are not part of the
            ' chain, and only the last link can stay negative. Example: v_totalCash 200 with
            ' revenue shares of 10% and 5% takes 30 from credit tips of 25, leaving -5; credit
            ' gratuity of 8 absorbs it and drops to 3, and credit tips become 0.
            If vCreditTips < 0 Then
                vCreditFoodTips += vCreditTips
                vCreditTips = 0
            End If
            If vCreditFoodTips < 0 Then
                vCashTips += vCreditFoodTips
                vCreditFoodTips = 0
            End If
            If vCashTips < 0 Then
                vCashFoodTips += vCashTips
                vCashTips = 0
            End If
            If vCashFoodTips < 0 Then
                vGiftTips += vCashFoodTips
                vCashFoodTips = 0
            End If
            If vGiftTips < 0 Then
                vGiftFoodTips += vGiftTips
                vGiftTips = 0
            End If

            vSQL = "SELECT cat_id, cat_name FROM fee_groups_cats ORDER BY cat_name"
            ' Second pass over the same categories: each category's amount is the sum, over every
            ' split type, of its percentage divided by 100 times its source amount, using the tips
            ' as adjusted by the chain. Example: revenue at 10% of 200 plus cash_tip at 50% of 40
            ' gives 40.
            Try
                mConn = New SqlClient.SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlClient.SqlCommand(vSQL, mConn)
                mReader = mCommand.ExecuteReader
                While mReader.Read
                    Dim vCatID As Integer = CInt(mReader.GetValue(0))
                    Dim vCatName As String = mReader.GetString(1)
                    Dim vPercent As Decimal = 0.0

                    'this is the percentages for each category
                    vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'revenue' AND group_id = " & fee_group & " AND group_cat = " & vCatID
                    vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * v_totalCash

                    'add delivery fee to paycheck
                    'pull each percent from entered into the settings page for the split type
                    'multiple in the cash to be used (takeout, delivery, cash tips, credit tips, cash grat, credit grat) and the percentages needed for that fee group in that category
                    'add them all together
                    vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'takeout_fee' AND group_id = " & fee_group & " AND group_cat = " & vCatID
                    vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vTakeoutFees

                    vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'delivery_fee' AND group_id = " & fee_group & " AND group_cat = " & vCatID
                    vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vDeliveryFees

                    vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'cash_tip' AND group_id = " & fee_group & " AND group_cat = " & vCatID
                    vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vCashTips

                    vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'credit_tip' AND group_id = " & fee_group & " AND group_cat = " & vCatID
                    vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vCreditTips

                    vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'check_tip' AND group_id = " & fee_group & " AND group_cat = " & vCatID
                    vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vCheckTips

                    vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'giftcard_tip' AND group_id = " & fee_group & " AND group_cat = " & vCatID
                    vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vGiftTips

                    vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'cash_gratuity' AND group_id = " & fee_group & " AND group_cat = " & vCatID
                    vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vCashFoodTips

                    vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'credit_gratuity' AND group_id = " & fee_group & " AND group_cat = " & vCatID
                    vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vCreditFoodTips

                    vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'check_gratuity' AND group_id = " & fee_group & " AND group_cat = " & vCatID
                    vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vCheckFoodTips

                    vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'giftcard_gratuity' AND group_id = " & fee_group & " AND group_cat = " & vCatID
                    vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vGiftFoodTips

                    vReport &= MakePrintString(42, vCatName, Format(vPercent, "c")) & vbCrLf

                    ' One fee_groups_data row per category is stored under vLogNum with till_type
                    ' 'E'.
                    vSQL = "INSERT INTO fee_groups_data (log_id, cat_id, total, date, till_type) VALUES (" & _
                           vLogNum & "," & _
                           vCatID & "," & _
                           vPercent & ",'" & _
                           Format(Now(), "yyyyMMddHHmmss") & "','" & _
                           "E')"
                    mQuery.NonQuery(vSQL)

                    ' vCashDue ends up as Expected Cash plus the sum of all category amounts.
                    vCashDue += vPercent
                End While
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, vSQL)
                mConn.Dispose()
            End Try

            vReport &= vbCrLf & Chr(27) & "|cA" & "Total Cash Due: " & Format(vCashDue, "c") & vbCrLf

            'check if server tip amount is negative. If it is, put this in the server paycheck record
            If mQuery.GetSetting("tips_paycheck_subzero", "settings_pos", False, "") = "Y" And vCashDue < 0 Then
                vSQL = "INSERT INTO employees_tips_paycheck (credit_trans, date, employee_id, tip_amount, fee_group) VALUES ('0','" & _
                       vCurTime & "','" & serverID & "','" & Math.Abs(vCashDue) & "','" & fee_group & "')"
                mQuery.NonQuery(vSQL)
            End If
        End If

        'for straight tips
        If mQuery.GetSetting("fee_group", "settings_pos", False, "") = "T" Then
            Dim vCashDue As Decimal = vExpectedCash

            ' The outer reader uses its own local connection and command because the inner passes
            ' reassign the shared mConn, mCommand and mReader fields while this reader is still
            ' open.
            Dim trans_conn As New SqlClient.SqlConnection(mConnString)
            Dim trans_sql As String = "SELECT fee_group FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & vLogNum & " GROUP BY fee_group"
            Dim trans_cmd As SqlClient.SqlCommand
            Dim trans_rdr As SqlClient.SqlDataReader

            Try
                trans_conn.Open()
                trans_cmd = New SqlClient.SqlCommand(trans_sql, trans_conn)
                trans_rdr = trans_cmd.ExecuteReader

                While trans_rdr.Read

                    ' The fee_group parameter is overwritten with this pass's group, and every row
                    ' filter below uses that value as read, 0 included.
                    fee_group = CInt(trans_rdr.GetValue(0))

                    '********************
                    '********************
                    'calculate percentages for revenue for each category for total cash due per fee group
                    'which means there will be mutliple records under each category if multiple fee groups worked by one barista on one day


                    Dim selected_fee_group As Object = fee_group

                    vSQL = "SELECT fee_group_default FROM settings_pos"
                    ' A group 0 pass takes its percentages from fee_group_default in settings_pos,
                    ' while the row filters still select fee_group 0.
                    If fee_group = 0 Then selected_fee_group = mQuery.SelectInteger(vSQL, 0)

                    ' Takeout and delivery fee totals are filtered by fee group, so each pass
                    ' reads only its own group's fees.
                    vSQL = "SELECT SUM(price) FROM pending_order WHERE item_name = 'Takeout Fee' AND status = 'C' AND id IN " & _
                           "(SELECT order_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM tills_employees WHERE employee_id = " & serverID & _
                           " AND log_id = " & vLogNum & " AND fee_group = " & fee_group & "))"

                    Dim vTakeoutFees As Decimal = mQuery.SelectDecimal(vSQL, 0)

                    vSQL = "SELECT SUM(price) FROM pending_order WHERE item_name = 'Delivery Fee' AND status = 'C' AND id IN " & _
                           "(SELECT order_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM tills_employees WHERE employee_id = " & serverID & _
                           " AND log_id = " & vLogNum & " AND fee_group = " & fee_group & "))"

                    Dim vDeliveryFees As Decimal = mQuery.SelectDecimal(vSQL, 0)

                    vSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_employees WHERE employee_id = " & serverID & " " & _
                           "AND log_id = " & vLogNum & " AND invoice_id <> 1 AND fee_group = " & fee_group

                    Dim vCashTips As Decimal = mQuery.SelectDecimal(vSQL, 0)
                    Dim vCreditTips As Decimal = mQuery.SelectDecimal(vSQL, 1)
                    Dim vCheckTips As Decimal = mQuery.SelectDecimal(vSQL, 2)
                    Dim vGiftTips As Decimal = mQuery.SelectDecimal(vSQL, 3)

                    vSQL = "SELECT SUM(cash_paid + credit_paid + check_paid + giftcard_paid) FROM tills_employees WHERE employee_id = " & serverID & " " & _
                       "AND log_id = " & vLogNum & " AND fee_group = " & fee_group

                    ' v_totalCash is replaced by this group's paid total over cash, credit, check
                    ' and gift card, without removing cashier tips. It keeps that value after the
                    ' loop ends.
                    v_totalCash = mQuery.SelectDecimal(vSQL, 0)

                    vSQL = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_employees WHERE employee_id = " & serverID & " " & _
                           "AND log_id = " & vLogNum & " AND invoice_id = 1 AND fee_group = " & fee_group

                    Dim vCashFoodTips As Decimal = mQuery.SelectDecimal(vSQL, 0)
                    Dim vCreditFoodTips As Decimal = mQuery.SelectDecimal(vSQL, 1)
                    Dim vCheckFoodTips As Decimal = mQuery.SelectDecimal(vSQL, 2)
                    Dim vGiftFoodTips As Decimal = mQuery.SelectDecimal(vSQL, 3)

                    'calculate percentages for revenue for each category while it considers it totally 100% of cash due
                    vSQL = "SELECT cat_id, cat_name FROM fee_groups_cats ORDER BY cat_name"
                    ' This uses the same two-pass method as the fee_group block. Revenue shares
                    ' come out of credit tips, the shortfall chain runs, and then each category's
                    ' amount is stored and added to vCashDue. vCashDue carries over across groups,
                    ' so it ends as Expected Cash plus the category amounts of every group.
                    Try
                        mConn = New SqlClient.SqlConnection(mConnString)
                        mConn.Open()
                        mCommand = New SqlClient.SqlCommand(vSQL, mConn)
                        mReader = mCommand.ExecuteReader
                        While mReader.Read
                            Dim vCatID As Integer = CInt(mReader.GetValue(0))
                            Dim vCatName As String = mReader.GetString(1)
                            Dim vPercent As Decimal = 0.0

                            'this is the percentages for each category
                            vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'revenue' AND group_id = " & selected_fee_group & " AND group_cat = " & vCatID
                            vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * v_totalCash

                            vCreditTips -= vPercent
                        End While
                        mReader.Close()
                        mCommand.Dispose()
                        mConn.Close()
                        mConn.Dispose()
                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, vSQL)
                        mConn.Dispose()
                    End Try

                    ' The same shortfall chain runs again, separately on each group's own figures.
                    If vCreditTips < 0 Then
                        vCreditFoodTips += vCreditTips
                        vCreditTips = 0
                    End If
                    If vCreditFoodTips < 0 Then
                        vCashTips += vCreditFoodTips
                        vCreditFoodTips = 0
                    End If
                    If vCashTips < 0 Then
                        vCashFoodTips += vCashTips
                        vCashTips = 0
                    End If
                    If vCashFoodTips < 0 Then
                        vGiftTips += vCashFoodTips
                        vCashFoodTips = 0
                    End If
                    If vGiftTips < 0 Then
                        vGiftFoodTips += vGiftTips
                        vGiftTips = 0
                    End If

                    vSQL = "SELECT cat_id, cat_name FROM fee_groups_cats ORDER BY cat_name"
                    ' In a group 0 pass, selected_fee_group also supplies the percentages for
                    ' every split type here.
                    Try
                        mConn = New SqlClient.SqlConnection(mConnString)
                        mConn.Open()
                        mCommand = New SqlClient.SqlCommand(vSQL, mConn)
                        mReader = mCommand.ExecuteReader
                        While mReader.Read
                            Dim vCatID As Integer = CInt(mReader.GetValue(0))
                            Dim vCatName As String = mReader.GetString(1)
                            Dim vPercent As Decimal = 0.0

                            'this is the percentages for each category
                            vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'revenue' AND group_id = " & selected_fee_group & " AND group_cat = " & vCatID
                            vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * v_totalCash

                            'add delivery fee to paycheck
                            'pull each percent from entered into the settings page for the split type
                            'multiple in the cash to be used (takeout, delivery, cash tips, credit tips, cash grat, credit grat) and the percentages needed for that fee group in that category
                            'add them all together
                            vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'takeout_fee' AND group_id = " & selected_fee_group & " AND group_cat = " & vCatID
                            vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vTakeoutFees

                            vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'delivery_fee' AND group_id = " & selected_fee_group & " AND group_cat = " & vCatID
                            vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vDeliveryFees

                            vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'cash_tip' AND group_id = " & selected_fee_group & " AND group_cat = " & vCatID
                            vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vCashTips

                            vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'credit_tip' AND group_id = " & selected_fee_group & " AND group_cat = " & vCatID
                            vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vCreditTips

                            vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'check_tip' AND group_id = " & selected_fee_group & " AND group_cat = " & vCatID
                            vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vCheckTips

                            vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'giftcard_tip' AND group_id = " & selected_fee_group & " AND group_cat = " & vCatID
                            vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vGiftTips

                            vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'cash_gratuity' AND group_id = " & selected_fee_group & " AND group_cat = " & vCatID
                            vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vCashFoodTips

                            vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'credit_gratuity' AND group_id = " & selected_fee_group & " AND group_cat = " & vCatID
                            vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vCreditFoodTips

                            vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'check_gratuity' AND group_id = " & selected_fee_group & " AND group_cat = " & vCatID
                            vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vCheckFoodTips

                            vSQL = "SELECT percentage FROM fee_groups_split WHERE split_type = 'giftcard_gratuity' AND group_id = " & selected_fee_group & " AND group_cat = " & vCatID
                            vPercent += (mQuery.SelectDecimal(vSQL, 0) / 100) * vGiftFoodTips

                            ' Each group inserts its own row per category under the same log_id,
                            ' so one category can have several rows for one log.
                            vSQL = "INSERT INTO fee_groups_data (log_id, cat_id, total, date, till_type) VALUES (" & _
                                   vLogNum & "," & _
                                   vCatID & "," & _
                                   vPercent & ",'" & _
                                   Format(Now(), "yyyyMMddHHmmss") & "','" & _
                                   "E')"
                            mQuery.NonQuery(vSQL)

                            vCashDue += vPercent
                        End While
                        mReader.Close()
                        mCommand.Dispose()
                        mConn.Close()
                        mConn.Dispose()
                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, vSQL)
                        mConn.Dispose()
                    End Try

                End While

                ' The local outer reader is closed only after all inner passes for every group
                ' have finished.
                trans_rdr.Close()
                trans_cmd.Dispose()
                trans_conn.Close()
                trans_conn.Dispose()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, trans_sql)
                trans_conn.Dispose()
            End Try

            vReport &= vbCrLf & Chr(27) & "|cA" & Chr(27) & "|bC" & "Fee Group" & vbCrLf & Chr(27) & "|N"

            ' The printout sums fee_groups_data by category for this log, so each line combines
            ' the rows of every group. Category names are looked up row by row, and with no ORDER
            ' BY the order of the lines is not fixed.
            vSQL = "SELECT SUM(total), cat_id FROM fee_groups_data WHERE log_id = " & vLogNum & " GROUP BY cat_id"
            Try
                mConn = New SqlClient.SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlClient.SqlCommand(vSQL, mConn)
                mReader = mCommand.ExecuteReader
                While mReader.Read
                    Dim vCatName As String
                    Dim vAmount As Decimal

                    vSQL = "SELECT cat_name FROM fee_groups_cats WHERE cat_id = " & mReader.GetValue(1)
                    vCatName = mQuery.SelectString(vSQL, 0)
                    vAmount = mReader.GetDecimal(0)

                    vReport &= MakePrintString(42, vCatName, Format(vAmount, "c")) & vbCrLf
                End While
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, vSQL)
                mConn.Dispose()
            End Try

            ' This total is the vCashDue accumulated over all groups in this block, not the sum of
            ' the lines printed above it.
            vReport &= vbCrLf & Chr(27) & "|cA" & "Total Cash Due: " & Format(vCashDue, "c") & vbCrLf
        End If
        '[end fee groups temp]

        vReport &= vbCrLf & Chr(27) & "|cA" & vReportTitle & vbCrLf & vbCrLf
        ' The signature lines follow the timestamp captured at the start of the method.
        vReport &= "EMP SIGN: _______________________________" & vbCrLf & vbCrLf
        vReport &= "MGR SIGN: _______________________________" & vbCrLf & vbCrLf
        ' The report ends with the ESC |fP printer code, and the whole text is returned as a
        ' single string.
        vReport &= Chr(27) & "|fP"

        Return vReport


    End Function
End Class
