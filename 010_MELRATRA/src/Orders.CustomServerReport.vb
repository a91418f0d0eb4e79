' Closes out one server's open till and returns the text of a printable bank report, with embedded
' ESC printer control sequences. CreateCustomServerReport first gathers totals from the server's
' open ('O') till rows and related order tables, and builds the report in that order. It then
' writes a log row, moves the open till rows onto that log, and closes the starting till. After
' that it may split revenue, fees and tips across fee group categories, recording each category
' total in fee_groups_data. All database work goes through the mQuery helper or through the shared
' mConn, mCommand and mReader fields, which are reopened for each reader loop.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Web.Script.Serialization
Partial Public Class Orders

	''' <summary>
	''' The caller supplies the tendered amounts, the tips and the expected amounts per tender; the
	''' method does not recompute them. fee_group, when nonzero, picks the group for the first split
	''' section. Each reader section catches its own exceptions, logs them through
	''' ErrorLog.AppEventLog and disposes mConn. The method then carries on, so a failing section
	''' leaves only its own part of the report short or missing.
	''' </summary>
	Public Function CreateCustomServerReport(ByVal serverID As Integer, ByVal fee_group As Integer, ByVal cash_paid As Decimal, ByVal credit_paid As Decimal, ByVal giftcard_paid As Decimal, ByVal check_paid As Decimal, ByVal cash_tips As Decimal, ByVal credit_tips As Decimal, ByVal check_tips As Decimal, ByVal giftcard_tips As Decimal, ByVal expCash As Decimal, ByVal expCredit As Decimal, ByVal expCheck As Decimal, ByVal expGiftcard As Decimal)
		If cash_tips <> 0 Then
			'here we remove cash tips from untilled cash and then on the cash drop, it will add those cash tips into the drops
			Dim tillsObj As New Tills(mConnString)

			' Any nonzero value passes the guard above, so a negative cash tip is also handed to
			' AddTipsUntilled.
			tillsObj.AddTipsUntilled(serverID, "ON CLOSE", cash_tips, 0, 0, 0, 0, False, 0)
		End If

		'get employee name for report
		Dim p As String = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM employees WHERE employee_id = '" & serverID & "'"
		' mLookup becomes the employee's full name, taken from column 0 of the single-row result,
		' and is printed under the report title.
		Dim mLookup As String = mQuery.SelectString(p, 0)

		' The time is captured here, before any work, and is printed at the foot of the report in
		' general date/time format.
		Dim mDate As String = Format(Now, "g")

		' total_sold is the base for every 'revenue' percentage in the first fee group section.
		' The till-based section recomputes it per group.
		Dim total_sold As Decimal = cash_paid + check_paid + credit_paid + giftcard_paid
		Dim total_trans As Decimal

		'find avg transaction
		p = "SELECT COUNT(*) AS trans FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND invoice_id <> 0 AND cash_paid > 0"
		' Counts open till rows that carry any cash, so a row with both cash and credit counts
		' once here and once under credit.
		Dim cash_trans As Integer = mQuery.SelectInteger(p, 0)

		' Credit is counted differently from the other tenders: each open invoice with credit is
		' looked up in orders_credit, and every credit row for it counts. Two card charges on one
		' invoice therefore count as two transactions.
		p = "SELECT invoice_id FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND invoice_id <> 0 AND credit_paid > 0"
		Dim credit_trans As Integer
		Try
			mConn = New SqlClient.SqlConnection(mConnString)
			mConn.Open()

			mCommand = New SqlClient.SqlCommand(p, mConn)
			mReader = mCommand.ExecuteReader

			While mReader.Read
				' The invoice id is appended unquoted, straight from the reader value.
				p = "SELECT COUNT(*) AS trans FROM orders_credit WHERE invoice_id = " & mReader.GetValue(0)
				credit_trans = credit_trans + mQuery.SelectInteger(p, 0)
			End While

			mReader.Close()
			mCommand.Dispose()

			mConn.Close()
			mConn.Dispose()
		Catch ex As Exception
			ErrorLog.AppEventLog(ex, p)
			mConn.Dispose()
		End Try

		p = "SELECT COUNT(*) AS trans FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND invoice_id <> 0 AND check_paid > 0"
		' Check and gift card counts follow the cash pattern: one count per open till row with a
		' positive amount of that tender.
		Dim check_trans As Integer = mQuery.SelectInteger(p, 0)

		p = "SELECT COUNT(*) AS trans FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND invoice_id <> 0 AND giftcard_paid > 0"
		Dim giftcard_trans As Integer = mQuery.SelectInteger(p, 0)

		Dim guests As Integer
		' The inner MAX takes each order's largest guest count, and the loop below sums those
		' maxima. For example, an order whose rows hold 2 and 4 guests adds 4.
		p = "SELECT MAX(numguests), order_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND invoice_id <> 0) GROUP BY order_id"
		Try
			mConn = New SqlClient.SqlConnection(mConnString)
			mConn.Open()

			mCommand = New SqlClient.SqlCommand(p, mConn)
			mReader = mCommand.ExecuteReader

			While mReader.Read
				guests += mReader.GetValue(0)
			End While

			mReader.Close()
			mCommand.Dispose()

			mConn.Close()
			mConn.Dispose()
		Catch ex As Exception
			ErrorLog.AppEventLog(ex, p)
			mConn.Dispose()
		End Try

		p = "SELECT SUM(amount), COUNT(*) FROM orders_coupons WHERE eod_status = 'O' AND employee_id = '" & serverID & "'"
		' The same query is run twice, once for column 0 (the summed amount) and once for column 1
		' (the row count).
		Dim coupons As Decimal = mQuery.SelectDecimal(p, 0)
		Dim coupons_trans As Integer = mQuery.SelectInteger(p, 1)

		p = "SELECT SUM(comp), COUNT(*) FROM orders_comps WHERE eod_status = 'O' AND employee_id = '" & serverID & "'"
		Dim comps As Decimal = mQuery.SelectDecimal(p, 0)
		Dim comps_trans As Integer = mQuery.SelectInteger(p, 1)

		' Item removals are split by the printed flag: 'N' rows are reported as pre-send removals
		' and 'Y' rows as post-send removals.
		p = "SELECT SUM(price), COUNT(*) FROM orders_removals WHERE eod_status = 'O' AND employee_id = '" & serverID & "' AND printed = 'N'"
		Dim pre_removals As Decimal = mQuery.SelectDecimal(p, 0)
		Dim pre_removals_trans As Integer = mQuery.SelectInteger(p, 1)

		p = "SELECT SUM(price), COUNT(*) FROM orders_removals WHERE eod_status = 'O' AND employee_id = '" & serverID & "' AND printed = 'Y'"
		Dim post_removals As Decimal = mQuery.SelectDecimal(p, 0)
		Dim post_removals_trans As Integer = mQuery.SelectInteger(p, 1)

		' The guard keeps the average from dividing by zero; with no transactions total_trans
		' stays 0. Example: 300.00 across 4 transactions gives 75.00.
		If (cash_trans + check_trans + credit_trans + giftcard_trans) <> 0 Then
			total_trans = (cash_paid + credit_paid + check_paid + giftcard_paid) / (cash_trans + check_trans + credit_trans + giftcard_trans)
		End If

		'now gather report info
		Dim outString As String = Chr(27) & "|cA" & Chr(27) & "|bC" & Chr(27) & "|3CServer Bank Report" & vbNewLine & mLookup & vbNewLine & vbNewLine

		' InStr returns a position greater than zero when the connection string names the trainer
		' database, and that nonzero value counts as True, which adds the training banner.
		If InStr(mConnString, "melratra_trainer") Then
			outString += vbNewLine & Chr(27) & "|cA*** TRAINING MODE ***" & vbNewLine & vbNewLine & Chr(27) & "|N"
		End If

		'add in 'totals'
		outString += Chr(27) & "|N" & MakePrintString(42, "Cash Transactions (" & cash_trans & ")", Format(cash_paid, "c")) & vbNewLine
		outString += MakePrintString(42, "Credit Transactions (" & credit_trans & ")", Format(credit_paid, "c")) & vbNewLine
		outString += MakePrintString(42, "Check Transactions (" & check_trans & ")", Format(check_paid, "c")) & vbNewLine
		outString += MakePrintString(42, "Giftcard Transactions (" & giftcard_trans & ")", Format(giftcard_paid, "c")) & vbNewLine
		' Guests are passed as a raw number, not as currency.
		outString += MakePrintString(42, "Guests", guests) & vbNewLine & vbNewLine

		outString += MakePrintString(42, "Cash Tips", Format(cash_tips, "c")) & vbNewLine
		outString += MakePrintString(42, "Credit Tips", Format(credit_tips, "c")) & vbNewLine
		outString += MakePrintString(42, "Check Tips", Format(check_tips, "c")) & vbNewLine
		outString += MakePrintString(42, "Giftcard Tips", Format(giftcard_tips, "c")) & vbNewLine & vbNewLine

		outString += MakePrintString(42, "Expected Cash", Format(expCash, "c")) & vbNewLine
		outString += MakePrintString(42, "Expected Credit", Format(expCredit, "c")) & vbNewLine
		outString += MakePrintString(42, "Expected Check", Format(expCheck, "c")) & vbNewLine
		outString += MakePrintString(42, "Expected Giftcard", Format(expGiftcard, "c")) & vbNewLine & vbNewLine

		outString += MakePrintString(42, "Coupons (" & coupons_trans & ")", Format(coupons, "c")) & vbNewLine
		outString += MakePrintString(42, "Comps (" & comps_trans & ")", Format(comps, "c")) & vbNewLine
		outString += MakePrintString(42, "Pre Send Removals (" & pre_removals_trans & ")", Format(pre_removals, "c")) & vbNewLine
		outString += MakePrintString(42, "Post Send Removals (" & post_removals_trans & ")", Format(post_removals, "c")) & vbNewLine & vbNewLine

		'add in amount sold for each report category
		'first get each report category
		p = "SELECT category_id, category_name FROM menu_report_category"
		Dim reportCatName As String
		Dim reportCatID As Integer
		Try
			mConn = New SqlClient.SqlConnection(mConnString)
			mConn.Open()

			mCommand = New SqlClient.SqlCommand(p, mConn)
			mReader = mCommand.ExecuteReader

			While mReader.Read
				reportCatName = mReader.GetString(1)
				reportCatID = mReader.GetValue(0)

				' Sales for one report category add price plus options of the server's sales items
				' whose menu item carries this category. They are limited to invoices still open
				' on this server's till.
				p = "SELECT SUM(price + options) FROM sales_items WHERE employee_id = '" & serverID & "' AND item_id IN (SELECT item_id FROM menu_items WHERE report_category = '" & reportCatID & "') AND invoice_id IN (SELECT invoice_id FROM tills_employees WHERE employee_id = " & serverID & " AND status = 'O')"

				' A category with no matching sales still gets a line; its value is whatever
				' SelectDecimal returns for an empty SUM.
				outString += MakePrintString(42, reportCatName & " Sales", Format(mQuery.SelectDecimal(p, 0), "c")) & vbNewLine
			End While

			mReader.Close()
			mCommand.Dispose()

			mConn.Close()
			mConn.Dispose()
		Catch ex As Exception
			ErrorLog.AppEventLog(ex, "")
			mConn.Dispose()
		End Try

		'check if we're showing a break down of all credit transactions
		If mQuery.GetSetting("bank_show_all_credit", "settings_pos", False, "") = "Y" Then
			outString += vbNewLine & Chr(27) & "|cA" & Chr(27) & "|bCCredit Transactions" & vbNewLine & Chr(27) & "|N"

			p = "SELECT trans_id, date, amount, tip, approved FROM orders_credit WHERE invoice_id IN (SELECT invoice_id FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND invoice_id <> 0) ORDER BY trans_id"
			Dim dateString As String
			Dim voidString As String
			Try
				mConn = New SqlClient.SqlConnection(mConnString)
				mConn.Open()

				mCommand = New SqlClient.SqlCommand(p, mConn)
				mReader = mCommand.ExecuteReader

				While mReader.Read
					' The stored date is read as a 14-character yyyyMMddHHmmss string. Characters
					' 5-6, 7-8 and 1-4 give month/day/year, and 9-14 give the time.
					dateString = Mid(mReader.GetString(1), 5, 2) & "/" & Mid(mReader.GetString(1), 7, 2) & "/" & Mid(mReader.GetString(1), 1, 4) & " " & Mid(mReader.GetString(1), 9, 2) & ":" & Mid(mReader.GetString(1), 11, 2) & ":" & Mid(mReader.GetString(1), 13, 2)
					voidString = ""
					' Any approved value other than "A" marks the charge as voided. The charge
					' still prints with its amounts.
					If mReader.GetString(4) <> "A" Then voidString = "***VOIDED***"

					outString += MakePrintString(42, mReader.GetValue(0) & voidString, dateString) & vbNewLine
					outString += MakePrintString(42, "Subtotal", Format(mReader.GetDecimal(2), "c")) & vbNewLine
					outString += MakePrintString(42, "Tip", Format(mReader.GetDecimal(3), "c")) & vbNewLine
					' The printed total for a charge is its amount plus its tip.
					outString += MakePrintString(42, "Total", Format(mReader.GetDecimal(2) + mReader.GetDecimal(3), "c")) & vbNewLine & vbNewLine
				End While

				mReader.Close()
				mCommand.Dispose()

				mConn.Close()
				mConn.Dispose()
			Catch ex As Exception
				ErrorLog.AppEventLog(ex, p)
				mConn.Dispose()
			End Try
			outString += vbNewLine
		End If

		'check if we're showing a break down of all cash transactions
		If mQuery.GetSetting("bank_show_all_cash", "settings_pos", False, "") = "Y" Then
			outString += vbNewLine & Chr(27) & "|cA" & Chr(27) & "|bCCash Transactions" & vbNewLine & Chr(27) & "|N"

			' The optional cash list reads the till rows directly, one entry per open invoice with
			' cash, in invoice order.
			p = "SELECT invoice_id, trans_date, cash_paid FROM tills_employees WHERE employee_id = '" & serverID & "' AND status = 'O' AND cash_paid > 0 ORDER BY invoice_id"
			Dim dateString As String
			Dim orderLookup As String
			Try
				mConn = New SqlClient.SqlConnection(mConnString)
				mConn.Open()

				mCommand = New SqlClient.SqlCommand(p, mConn)
				mReader = mCommand.ExecuteReader

				While mReader.Read
					dateString = Mid(mReader.GetString(1), 5, 2) & "/" & Mid(mReader.GetString(1), 7, 2) & "/" & Mid(mReader.GetString(1), 1, 4) & " " & Mid(mReader.GetString(1), 9, 2) & ":" & Mid(mReader.GetString(1), 11, 2) & ":" & Mid(mReader.GetString(1), 13, 2)

					p = "SELECT order_lookup FROM orders WHERE invoice_id = " & mReader.GetValue(0)
					' Each cash entry is paired with the order's order_lookup value, fetched with
					' a separate query while the reader stays open.
					orderLookup = mQuery.SelectString(p, 0)

					outString += MakePrintString(42, mReader.GetValue(0), dateString) & vbNewLine
					outString += MakePrintString(42, orderLookup, Format(mReader.GetDecimal(2), "c")) & vbNewLine & vbNewLine
				End While

				mReader.Close()
				mCommand.Dispose()

				mConn.Close()
				mConn.Dispose()
			Catch ex As Exception
				ErrorLog.AppEventLog(ex, p)
				mConn.Dispose()
			End Try
			outString += vbNewLine
		End If

		'now to close the server banks
		Dim logDate As String = Format(Now, "yyyyMMddHHmmss")

		' The log row records the expected amounts in both the read and the actual columns, with
		' status 'L' and a starting amount of 0.
		p = "INSERT INTO tills_employees_log (employee_id, date, cash_read, credit_read, check_read, giftcard_read, cash_act, credit_act, check_act, giftcard_act, status, starting_amount) VALUES ('" & serverID & "','" & logDate & "'," & expCash & "," & expCredit & "," & expCheck & "," & expGiftcard & "," & expCash & "," & expCredit & "," & expCheck & "," & expGiftcard & ",'L','" & 0 & "')"
		mQuery.NonQuery(p)

		p = "SELECT MAX(log_id) AS log_id FROM tills_employees_log WHERE employee_id = '" & serverID & "'"
		' The new log row's id is taken as the highest log_id for this employee, so this lookup
		' must follow the insert above.
		Dim logID As Integer = mQuery.SelectInteger(p, 0)
		' Moving the open rows to status 'L' under this log_id must come before the fee group
		' sections. Their fee and tip queries select rows by log_id, not by status 'O'.
		p = "UPDATE tills_employees SET status = 'L', log_id = '" & logID & "' WHERE employee_id = '" & serverID & "' AND status = 'O'"
		mQuery.NonQuery(p)

		'update server starting till to closed
		p = "UPDATE tills_employees_starting SET status = 'C' WHERE employee_id = '" & serverID & "'"
		mQuery.NonQuery(p)

		' This section runs only when the caller names a fee group. It is independent of the
		' till-based section below, and both can run in the same call.
		If fee_group <> 0 Then
			' expTotalcash starts at the expected cash, and each category's split total is added
			' to it. Example: 150.00 expected, with categories of 20.00 and -40.00, gives 130.00
			' due.
			Dim expTotalcash As Decimal = expCash

			p = "SELECT group_name FROM fee_groups WHERE group_id = " & fee_group
			Dim groupName As String = mQuery.SelectString(p, 0)
			outString += vbNewLine & Chr(27) & "|cA" & Chr(27) & "|bCFee Group" & vbNewLine & Chr(27) & "|cA" & Chr(27) & "|bC" & groupName & vbNewLine & Chr(27) & "|N"

			'do the fees first, so we can subtract out from the tips
			Dim takeoutFee As Decimal
			Dim deliveryFee As Decimal


			' Takeout and delivery fees are summed from completed ('C') pending order lines. Only
			' lines on orders whose invoices belong to this server's new log are counted.
			p = "SELECT SUM(price) FROM pending_order WHERE item_name = 'Takeout Fee' AND status = 'C' AND id IN (SELECT order_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & logID & "))"
			takeoutFee = mQuery.SelectDecimal(p, 0)

			p = "SELECT SUM(price) FROM pending_order WHERE item_name = 'Delivery Fee' AND status = 'C' AND id IN (SELECT order_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & logID & "))"
			deliveryFee = mQuery.SelectDecimal(p, 0)

			' Till rows with invoice_id 1 are kept apart from normal invoices. Their tips feed the
			' gratuity split types, while the tips on every other row feed the tip split types.
			p = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & logID & " AND invoice_id <> 1"
			Dim cashTips As Decimal = mQuery.SelectDecimal(p, 0)
			Dim creditTips As Decimal = mQuery.SelectDecimal(p, 1)
			Dim checkTips As Decimal = mQuery.SelectDecimal(p, 2)
			Dim giftcardTips As Decimal = mQuery.SelectDecimal(p, 3)

			p = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & logID & " AND invoice_id = 1"
			Dim cash_tips_untilled As Decimal = mQuery.SelectDecimal(p, 0)
			Dim credit_tips_untilled As Decimal = mQuery.SelectDecimal(p, 1)
			Dim check_tips_untilled As Decimal = mQuery.SelectDecimal(p, 2)
			Dim giftcard_tips_untilled As Decimal = mQuery.SelectDecimal(p, 3)

			p = "SELECT cat_id, cat_name FROM fee_groups_cats ORDER BY cat_name"
			Dim catID As Integer
			Dim catName As String
			Dim rev_total As Decimal
			'here we are adding up the percentages for each report so we can subtract that from the value of time
			Try
				mConn = New SqlClient.SqlConnection(mConnString)
				mConn.Open()

				mCommand = New SqlClient.SqlCommand(p, mConn)
				mReader = mCommand.ExecuteReader

				While mReader.Read
					catID = mReader.GetValue(0)
					catName = mReader.GetString(1)

					rev_total = 0

					p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'revenue' AND group_id = " & fee_group & " AND group_cat = " & catID
					' Each category's revenue share is its percentage of total_sold. It is
					' subtracted from the credit tips, so the deductions build up across
					' categories. Example: 10% of 500.00 takes 50.00 off creditTips.
					rev_total = rev_total + (mQuery.SelectDecimal(p, 0) / 100) * total_sold
					creditTips = creditTips - rev_total
				End While

				mReader.Close()
				mCommand.Dispose()

				mConn.Close()
				mConn.Dispose()
			Catch ex As Exception
				ErrorLog.AppEventLog(ex, p)
				mConn.Dispose()
			End Try

			'now subtract percents from leftovers
			If creditTips < 0 Then credit_tips_untilled = credit_tips_untilled + creditTips : creditTips = 0
			If credit_tips_untilled < 0 Then cashTips = cashTips + credit_tips_untilled : credit_tips_untilled = 0
			If cashTips < 0 Then cash_tips_untilled = cash_tips_untilled + cashTips : cashTips = 0
			If cash_tips_untilled < 0 Then giftcardTips = giftcardTips + cash_tips_untilled : cash_tips_untilled = 0
			If giftcardTips < 0 Then giftcard_tips_untilled = giftcard_tips_untilled + giftcardTips : giftcardTips = 0


			' A second pass over the same categories now computes each category's full total from
			' the adjusted tip amounts.
			p = "SELECT cat_id, cat_name FROM fee_groups_cats ORDER BY cat_name"
			Dim total As Decimal
			Try
				mConn = New SqlClient.SqlConnection(mConnString)
				mConn.Open()

				mCommand = New SqlClient.SqlCommand(p, mConn)
				mReader = mCommand.ExecuteReader

				While mReader.Read
					catID = mReader.GetValue(0)
					catName = mReader.GetString(1)

					total = 0

					p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'revenue' AND group_id = " & fee_group & " AND group_cat = " & catID
					' A category's total is the sum over eleven split types of its percentage
					' times that type's base. A split type with no row for the category adds
					' whatever SelectDecimal returns for no result. Example: 2% revenue of 500.00
					' plus 50% of 40.00 credit tips gives 30.00.
					total = total + (mQuery.SelectDecimal(p, 0) / 100) * total_sold

					p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'takeout_fee' AND group_id = " & fee_group & " AND group_cat = " & catID
					total = total + (mQuery.SelectDecimal(p, 0) / 100) * takeoutFee

					p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'delivery_fee' AND group_id = " & fee_group & " AND group_cat = " & catID
					total = total + (mQuery.SelectDecimal(p, 0) / 100) * deliveryFee

					p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'cash_tip' AND group_id = " & fee_group & " AND group_cat = " & catID
					total = total + (mQuery.SelectDecimal(p, 0) / 100) * cashTips

					p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'credit_tip' AND group_id = " & fee_group & " AND group_cat = " & catID
					total = total + (mQuery.SelectDecimal(p, 0) / 100) * creditTips

					p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'check_tip' AND group_id = " & fee_group & " AND group_cat = " & catID
					total = total + (mQuery.SelectDecimal(p, 0) / 100) * checkTips

					p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'giftcard_tip' AND group_id = " & fee_group & " AND group_cat = " & catID
					total = total + (mQuery.SelectDecimal(p, 0) / 100) * giftcardTips

					'Now for the gratuities
					p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'cash_gratuity' AND group_id = " & fee_group & " AND group_cat = " & catID
					total = total + (mQuery.SelectDecimal(p, 0) / 100) * cash_tips_untilled
					p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'credit_gratuity' AND group_id = " & fee_group & " AND group_cat = " & catID
					total = total + (mQuery.SelectDecimal(p, 0) / 100) * credit_tips_untilled
					p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'check_gratuity' AND group_id = " & fee_group & " AND group_cat = " & catID
					total = total + (mQuery.SelectDecimal(p, 0) / 100) * check_tips_untilled
					p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'giftcard_gratuity' AND group_id = " & fee_group & " AND group_cat = " & catID
					total = total + (mQuery.SelectDecimal(p, 0) / 100) * giftcard_tips_untilled

					outString += MakePrintString(42, catName, Format(total, "c")) & vbNewLine

					'insert into fee_groups_data
					p = "INSERT INTO fee_groups_data (log_id, cat_id, total, date, till_type) VALUES (" & logID & "," & catID & "," & total & ",'" & Format(Now, "yyyyMMddHHmmss") & "','E')"
					mQuery.NonQuery(p)

					expTotalcash = expTotalcash + total
				End While

				mReader.Close()
				mCommand.Dispose()

				mConn.Close()
				mConn.Dispose()
			Catch ex As Exception
				ErrorLog.AppEventLog(ex, p)
				mConn.Dispose()
			End Try

			' The cash due printed here is expected cash plus every category total from this
			' section.
			outString += vbNewLine & Chr(27) & "|cATotal Cash Due: " & Format(expTotalcash, "c") & vbNewLine

			'Here we check if emplyee owes us money in the form of 'tips' aka money they got paid off or used to make change
			If mQuery.GetSetting("tips_paycheck_subzero", "settings_pos", False, "") = "Y" And expTotalcash < 0 Then
				p = "INSERT INTO employees_tips_paycheck (credit_trans, date, employee_id, tip_amount, fee_group) VALUES ('0','" & logDate & "','" & serverID & "','" & Math.Abs(expTotalcash) & "','" & fee_group & "')"
				mQuery.NonQuery(p)
			End If
		End If

		'incase we're using fee group default on till, then lets do that out now
		If mQuery.GetSetting("fee_group", "settings_pos", False, "") = "T" Then
			' This expTotalcash starts again from the expected cash and collects category totals
			' across every group in the loop.
			Dim expTotalcash As Decimal = expCash

			Dim sqlConnection1 As New SqlClient.SqlConnection(mConnString)
			Dim Str As String = "SELECT fee_group FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & logID & " GROUP BY fee_group"
			Dim cmd As SqlClient.SqlCommand
			Dim reader As SqlClient.SqlDataReader
			Try
				sqlConnection1.Open()

				cmd = New SqlClient.SqlCommand(Str, sqlConnection1)
				reader = cmd.ExecuteReader


				Dim feeGroupToUse As Object
				Dim takeoutFee As Decimal
				Dim deliveryFee As Decimal



				Dim cashTips As Decimal
				Dim creditTips As Decimal
				Dim checkTips As Decimal
				Dim giftcardTips As Decimal

				Dim cash_tips_untilled As Decimal
				Dim credit_tips_untilled As Decimal
				Dim check_tips_untilled As Decimal
				Dim giftcard_tips_untilled As Decimal

				While reader.Read

					' The fee_group argument is overwritten with each group read. Once the loop
					' ends, it holds the last group, which the paycheck insert below records.
					fee_group = reader.GetValue(0)


					feeGroupToUse = fee_group


					p = "SELECT fee_group_default FROM settings_pos"
					If fee_group = 0 Then
						' Rows with fee group 0 still select their own rows by fee_group = 0, but
						' take their split percentages from the default group in settings_pos.
						feeGroupToUse = mQuery.SelectInteger(p, 0)
					End If

					' Takeout and delivery fees are filtered by group, so each group's pass
					' applies only its own fee amounts.
					p = "SELECT SUM(price) FROM pending_order WHERE item_name = 'Takeout Fee' AND status = 'C' AND id IN (SELECT order_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & logID & " AND fee_group = " & fee_group & "))"
					' The fee, tip and sales queries in this loop also filter on fee_group, so
					' each pass works only on that group's till rows and orders.
					takeoutFee = mQuery.SelectDecimal(p, 0)

					p = "SELECT SUM(price) FROM pending_order WHERE item_name = 'Delivery Fee' AND status = 'C' AND id IN (SELECT order_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & logID & " AND fee_group = " & fee_group & "))"
					deliveryFee = mQuery.SelectDecimal(p, 0)

					p = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & logID & " AND invoice_id <> 1 AND fee_group = " & fee_group
					cashTips = mQuery.SelectDecimal(p, 0)
					creditTips = mQuery.SelectDecimal(p, 1)
					checkTips = mQuery.SelectDecimal(p, 2)
					giftcardTips = mQuery.SelectDecimal(p, 3)

					p = "SELECT SUM(cash_paid + credit_paid + check_paid + giftcard_paid) FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & logID & " AND fee_group = " & fee_group
					' total_sold is replaced by this group's tendered total for the new log, so
					' its revenue shares use the group's own sales, not the caller's amounts.
					total_sold = mQuery.SelectDecimal(p, 0)

					p = "SELECT SUM(cash_tips), SUM(credit_tips), SUM(check_tips), SUM(giftcard_tips) FROM tills_employees WHERE employee_id = " & serverID & " AND log_id = " & logID & " AND invoice_id = 1 AND fee_group = " & fee_group
					cash_tips_untilled = mQuery.SelectDecimal(p, 0)
					credit_tips_untilled = mQuery.SelectDecimal(p, 1)
					check_tips_untilled = mQuery.SelectDecimal(p, 2)
					giftcard_tips_untilled = mQuery.SelectDecimal(p, 3)

					p = "SELECT cat_id, cat_name FROM fee_groups_cats ORDER BY cat_name"
					Dim catName As String
					Dim catID As Integer
					Dim rev_total As Decimal
					'here we are adding up the percentages for each report so we can subtract that from the value of time
					Try
						mConn = New SqlClient.SqlConnection(mConnString)
						mConn.Open()

						mCommand = New SqlClient.SqlCommand(p, mConn)
						mReader = mCommand.ExecuteReader

						While mReader.Read
							catID = mReader.GetValue(0)
							catName = mReader.GetString(1)

							rev_total = 0

							p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'revenue' AND group_id = " & feeGroupToUse & " AND group_cat = " & catID
							rev_total = rev_total + (mQuery.SelectDecimal(p, 0) / 100) * total_sold
							' As in the section above, every category's revenue share is taken off
							' the credit tips before the cascade below moves any shortfall on.
							creditTips = creditTips - rev_total
						End While

						mReader.Close()
						mCommand.Dispose()

						mConn.Close()
						mConn.Dispose()
					Catch ex As Exception
						ErrorLog.AppEventLog(ex, p)
						mConn.Dispose()
					End Try

					'now subtract percents from leftovers
					If creditTips < 0 Then credit_tips_untilled = credit_tips_untilled + creditTips : creditTips = 0
					If credit_tips_untilled < 0 Then cashTips = cashTips + credit_tips_untilled : credit_tips_untilled = 0
					If cashTips < 0 Then cash_tips_untilled = cash_tips_untilled + cashTips : cashTips = 0
					If cash_tips_untilled < 0 Then giftcardTips = giftcardTips + cash_tips_untilled : cash_tips_untilled = 0
					If giftcardTips < 0 Then giftcard_tips_untilled = giftcard_tips_untilled + giftcardTips : giftcardTips = 0


					p = "SELECT cat_id, cat_name FROM fee_groups_cats ORDER BY cat_name"
					Dim total As Decimal
					Try
						mConn = New SqlClient.SqlConnection(mConnString)
						mConn.Open()

						mCommand = New SqlClient.SqlCommand(p, mConn)
						mReader = mCommand.ExecuteReader

						While mReader.Read
							catID = mReader.GetValue(0)
							catName = mReader.GetString(1)

							total = 0

							' The percentages in this loop come from feeGroupToUse, while the
							' amounts they scale come from the rows of fee_group.
							p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'revenue' AND group_id = " & feeGroupToUse & " AND group_cat = " & catID
							total = total + (mQuery.SelectDecimal(p, 0) / 100) * total_sold

							p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'takeout_fee' AND group_id = " & feeGroupToUse & " AND group_cat = " & catID
							total = total + (mQuery.SelectDecimal(p, 0) / 100) * takeoutFee

							p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'delivery_fee' AND group_id = " & feeGroupToUse & " AND group_cat = " & catID
							total = total + (mQuery.SelectDecimal(p, 0) / 100) * deliveryFee

							p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'cash_tip' AND group_id = " & feeGroupToUse & " AND group_cat = " & catID
							total = total + (mQuery.SelectDecimal(p, 0) / 100) * cashTips

							p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'credit_tip' AND group_id = " & feeGroupToUse & " AND group_cat = " & catID
							total = total + (mQuery.SelectDecimal(p, 0) / 100) * creditTips

							p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'check_tip' AND group_id = " & feeGroupToUse & " AND group_cat = " & catID
							total = total + (mQuery.SelectDecimal(p, 0) / 100) * checkTips

							p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'giftcard_tip' AND group_id = " & feeGroupToUse & " AND group_cat = " & catID
							total = total + (mQuery.SelectDecimal(p, 0) / 100) * giftcardTips

							'Now for the gratuities
							p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'cash_gratuity' AND group_id = " & feeGroupToUse & " AND group_cat = " & catID
							total = total + (mQuery.SelectDecimal(p, 0) / 100) * cash_tips_untilled
							p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'credit_gratuity' AND group_id = " & feeGroupToUse & " AND group_cat = " & catID
							total = total + (mQuery.SelectDecimal(p, 0) / 100) * credit_tips_untilled
							p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'check_gratuity' AND group_id = " & feeGroupToUse & " AND group_cat = " & catID
							total = total + (mQuery.SelectDecimal(p, 0) / 100) * check_tips_untilled
							p = "SELECT percentage FROM fee_groups_split WHERE split_type = 'giftcard_gratuity' AND group_id = " & feeGroupToUse & " AND group_cat = " & catID
							total = total + (mQuery.SelectDecimal(p, 0) / 100) * giftcard_tips_untilled

							'insert into fee_groups_data
							p = "INSERT INTO fee_groups_data (log_id, cat_id, total, date, till_type) VALUES (" & logID & "," & catID & "," & total & ",'" & Format(Now, "yyyyMMddHHmmss") & "','E')"
							' Rows written here share logID with any rows written by the section
							' above. Both sets are therefore counted in the category sums printed
							' below.
							mQuery.NonQuery(p)

							expTotalcash = expTotalcash + total
						End While

						mReader.Close()
						mCommand.Dispose()

						mConn.Close()
						mConn.Dispose()
					Catch ex As Exception
						ErrorLog.AppEventLog(ex, p)
						mConn.Dispose()
					End Try

				End While


				reader.Close()
				cmd.Dispose()

				sqlConnection1.Close()
				sqlConnection1.Dispose()


			Catch ex As Exception
				ErrorLog.AppEventLog(ex, Str)
				sqlConnection1.Dispose()
			End Try

			outString += vbNewLine & Chr(27) & "|cA" & Chr(27) & "|bCFee Group" & vbNewLine & Chr(27) & "|N"

			' The printed fee group lines come from the stored rows, summed per category across
			' all groups for this log, rather than from the running totals.
			p = "SELECT SUM(total), cat_id FROM fee_groups_data WHERE log_id = " & logID & " GROUP BY cat_id"
			Try
				mConn = New SqlClient.SqlConnection(mConnString)
				mConn.Open()

				mCommand = New SqlClient.SqlCommand(p, mConn)
				mReader = mCommand.ExecuteReader

				Dim catNames As String
				Dim total As Decimal
				While mReader.Read
					' Category names are looked up one at a time by id, because the summing query
					' groups only by cat_id.
					p = "SELECT cat_name FROM fee_groups_cats WHERE cat_id = " & mReader.GetValue(1)
					catNames = mQuery.SelectString(p, 0)

					total = mReader.GetDecimal(0)

					outString += MakePrintString(42, catNames, Format(total, "c")) & vbNewLine
				End While

				mReader.Close()
				mCommand.Dispose()

				mConn.Close()
				mConn.Dispose()
			Catch ex As Exception
				ErrorLog.AppEventLog(ex, p)
				mConn.Dispose()
			End Try

			' The cash due here can differ from the sum of the printed lines when the first fee
			' group section also ran. The lines include that section's stored rows, but this
			' expTotalcash does not.
			outString += vbNewLine & Chr(27) & "|cATotal Cash Due: " & Format(expTotalcash, "c") & vbNewLine

			'Here we check if emplyee owes us money in the form of 'tips' aka money they got paid off or used to make change
			If mQuery.GetSetting("tips_paycheck_subzero", "settings_pos", False, "") = "Y" And expTotalcash < 0 Then
				p = "INSERT INTO employees_tips_paycheck (credit_trans, date, employee_id, tip_amount, fee_group) VALUES ('0','" & logDate & "','" & serverID & "','" & Math.Abs(expTotalcash) & "','" & fee_group & "')"
				mQuery.NonQuery(p)
			End If
		End If

		' The time captured at the start, not the time of printing, is printed above the signature
		' lines.
		outString += vbNewLine & Chr(27) & "|cA" & mDate & vbNewLine & vbNewLine


		'adds empty spaces for signatures
		outString += "EMP SIGN: _______________________________" & vbNewLine & vbNewLine
		outString += "MGR SIGN: _______________________________" & vbNewLine & vbNewLine

		' The report ends with one more ESC control sequence after the signature lines.
		outString += Chr(27) & "|fP"

		' The finished report string is only returned. All database changes above have already
		' been written by this point.
		Return outString
	End Function
End Class
