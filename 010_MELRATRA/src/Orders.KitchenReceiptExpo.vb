Imports System.Data.SqlClient

Partial Public Class Orders

    ''' <summary>
    ''' Builds one expo ticket as plain text with printer escape codes. It has a header, then each
    ''' pending item routed to any printer flagged send_expo = 'Y', each followed by its options,
    ''' then a footer. It returns an empty string when no item matches or the item query fails.
    ''' </summary>
    Public Function CreateKitchenReceiptExpo(ByVal restaurantName As String, ByVal chars As Integer, ByVal orderID As Integer, ByVal method As String, ByVal stationName As String, ByVal employeeID As Integer, ByVal terminal As String, ByVal kitchenID As Integer, ByVal totalItems As Integer, Optional ByVal invoiceID As String = "0", Optional ByVal tableID As Integer = 0, Optional ByVal sendKitchen As Boolean = False, Optional ByVal classify As String = "", Optional ByVal useless As String = "") As Object
		Dim showOrder As String

		' Holds the single ESC character (set below as Chr(27)). Each "|..." code in this function
		' is appended after it to form a POS printer escape sequence, such as |N for normal, |bC
		' for bold, |cA for centred and |fP for a paper cut.
		Dim esc As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
		' The timestamp is taken once at the start and printed as the last footer line, so it
		' records when building began.
		Dim datestamp As String = Format(Now, "g")
		Dim sql As String
		Dim totalReceipt As String = ""
		Dim showTable As String = ""
		Dim header As String = ""
		Dim stationItems As Integer = 0

		Dim server As String
		Dim servername As String = ""
		Dim esc_chars As String
		Dim custPhone As String

		Dim custName As String

		Dim custAddress As String
		Dim custAddID As Integer
		Dim custID As Integer
		Dim deliveryTime As String

		Dim daNum As String
		sql = "SELECT receipt_size FROM settings_pos"
		' The same receipt_size query can run up to four times. For any value outside 1-4,
		' esc_chars stays Nothing, which concatenates as an empty string, so item lines, the table
		' number and the station name get no size code.
		If mQuery.SelectInteger(sql, 0) = 1 Then
			esc_chars = "|1C"
		ElseIf mQuery.SelectInteger(sql, 0) = 2 Then
			esc_chars = "|2C"
		ElseIf mQuery.SelectInteger(sql, 0) = 3 Then
			esc_chars = "|3C"
		ElseIf mQuery.SelectInteger(sql, 0) = 4 Then
			esc_chars = "|4C"
		End If

		esc.Value = Chr(27)

		sql = "SELECT kitchen_red FROM settings_pos"
		If mQuery.SelectString(sql, 0) = "Y" Then
			' red is not a local here. Once set, it prefixes the order-type line, each seat
			' header, each option indent and the Total Items figure.
			red = esc.Value & "|rC"
		Else
			red = ""
		End If


		'get server info
		sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM employees WHERE employee_id = '" & employeeID & "'"

		' The decrypted employee name is printed as "Server" on table-service tickets and as
		' "Employee" on all others.
		server = mQuery.SelectString(sql, 0)

		Select Case method
			Case "D"
				'Line 1
				totalReceipt = red & esc.Value & "|4CDine In Order" & esc.Value & "|N"
			Case "T"
				'Line 1
				sql = "SELECT customer_id, ready_date FROM orders_pending WHERE id = " & orderID
				' For takeout the customer's name and phone are looked up through
				' orders_pending.customer_id and printed under the order type together with the
				' ready time.
				custID = mQuery.SelectInteger(sql, 0)

				' ready_date is cut as a digit string: characters 5-6, 7-8 and 1-4 become
				' month/day/year, and 9-10 and 11-12 become hour:minute.
				deliveryTime = Mid(mQuery.SelectString(sql, 1), 5, 2) & "/" & Mid(mQuery.SelectString(sql, 1), 7, 2) & "/" & Mid(mQuery.SelectString(sql, 1), 1, 4) & " " & Mid(mQuery.SelectString(sql, 1), 9, 2) & ":" & Mid(mQuery.SelectString(sql, 1), 11, 2)

				sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) FROM customers WHERE customer_id = " & custID
				custName = mQuery.SelectString(sql, 0)
				custPhone = mQuery.SelectString(sql, 1)
				totalReceipt = red & esc.Value & "|4CTakeout Order" & esc.Value & "|N" & vbNewLine & esc.Value & "|N" & custName & vbNewLine & custPhone & vbNewLine & vbNewLine & "Order should be ready at: " & deliveryTime
			Case "V"
				'Line 1
				sql = "SELECT customer_id, ready_date, address_id FROM orders_pending WHERE id = " & orderID
				custID = mQuery.SelectInteger(sql, 0)
				custAddID = mQuery.SelectInteger(sql, 2)

				deliveryTime = Mid(mQuery.SelectString(sql, 1), 5, 2) & "/" & Mid(mQuery.SelectString(sql, 1), 7, 2) & "/" & Mid(mQuery.SelectString(sql, 1), 1, 4) & " " & Mid(mQuery.SelectString(sql, 1), 9, 2) & ":" & Mid(mQuery.SelectString(sql, 1), 11, 2)

				'Line 2
				sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) FROM customers WHERE customer_id = " & custID

				custName = mQuery.SelectString(sql, 0)
				custPhone = mQuery.SelectString(sql, 1)

				'Line 3
				sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) FROM customers_addresses WHERE address_id = " & custAddID

				custAddress = mQuery.SelectString(sql, 0) & vbNewLine & mQuery.SelectString(sql, 1)

				totalReceipt = red & esc.Value & "|4CDelivery Order" & esc.Value & "|N" & vbNewLine & esc.Value & "|N" & custName & vbNewLine & custPhone & vbNewLine & custAddress & vbNewLine & "Order should be ready at: " & deliveryTime
			Case "L"

				totalReceipt = red & esc.Value & "|4CTable Service" & esc.Value & "|N"
			Case "B"
				totalReceipt = red & esc.Value & "|4CBar Order" & esc.Value & "|N"
			Case "F"
				sql = "SELECT customer_id FROM orders_pending WHERE id = " & orderID
				' A customer_id of 3 or less leaves servername empty, so only "For Here" prints.
				' Despite its name, servername carries the customer's name in this case.
				If mQuery.SelectInteger(sql, 0) > 3 Then
					sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = " & mQuery.SelectInteger(sql, 0)
					servername = mQuery.SelectString(sql, 0) & " " & mQuery.SelectString(sql, 1)
				End If
				totalReceipt = red & esc.Value & "|4CFor Here" & esc.Value & "|N" & vbNewLine & esc.Value & "|4C" & servername
			Case "G"
				sql = "SELECT customer_id FROM orders_pending WHERE id = " & orderID
				If mQuery.SelectInteger(sql, 0) > 3 Then
					sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = " & mQuery.SelectInteger(sql, 0)
					servername = mQuery.SelectString(sql, 0) & " " & mQuery.SelectString(sql, 1)
				End If
				totalReceipt = red & esc.Value & "|4CTo Go" & esc.Value & "|N" & vbNewLine & esc.Value & "|4C" & servername
			Case "U"

				totalReceipt = red & esc.Value & "|4CDrive Thru" & esc.Value & "|N"
		End Select
		Dim paidTicket As String = ""
		sql = "SELECT null FROM orders_tickets WHERE order_id = " & orderID
		' The PAID banner needs at least one ticket row for the order and no row with paid = 'N'.
		' An order without tickets prints no banner.
		If mQuery.NumRows(sql) > 0 Then
			sql = "SELECT null FROM orders_tickets WHERE order_id = " & orderID & " AND paid = 'N'"
			If mQuery.NumRows(sql) = 0 Then
				paidTicket = esc.Value & "|cA*** PAID ***" & vbNewLine & esc.Value & "|N"
			End If
		End If

		'print orderID
		showOrder = "Order ID: " & orderID


		Dim showOrderNum As String = ""
		sql = "SELECT order_num FROM orders_pending WHERE id = " & orderID
		' A blank order_num omits the Order Number line entirely, with no fallback to the internal
		' ID.
		If mQuery.SelectString(sql, 0) <> "" Then
			showOrderNum = "Order Number: " & esc.Value & "|4C" & mQuery.SelectString(sql, 0) & esc.Value & "|N" & vbNewLine
		End If

		'#### If Inv is present use that instead of the default
		If tableID <> 0 And method = "L" Then
			Dim guests As String = ""
			' The guest count line appears only when the numGuests setting is "Y".
			If mQuery.GetSetting("numGuests", "settings_pos", False, "") = "Y" Then
				sql = "SELECT numGuests FROM tables_info WHERE table_id = '" & tableID & "'"
				guests = "Number of Guests: " & esc.Value & "|3C" & mQuery.SelectInteger(sql, 0) & vbNewLine
			End If
			sql = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
			showTable = esc.Value & "|NTable #: " & esc.Value & esc_chars & esc.Value & "|bC" & mQuery.SelectString(sql, 0) & vbNewLine & vbNewLine & esc.Value & "|NServer: " & server & vbNewLine & guests & vbNewLine
		Else
			' With the default invoiceID "0" the invoice lines are skipped, and only the employee
			' line is added.
			If invoiceID <> 0 Then
				'Line 1
				sql = "SELECT orderNum FROM orders WHERE invoice_id = " & invoiceID
				If mQuery.SelectString(sql, 0) <> "" Then
					daNum = mQuery.SelectString(sql, 0)
				Else
					' When orders.orderNum is blank, the last two characters of the invoice number
					' serve as the order number. For example, invoice "10457" prints "57".
					daNum = Right(invoiceID, 2)
				End If
				showTable = esc.Value & "|NInvoice #: " & invoiceID & vbNewLine & esc.Value & "|NOrder #: " & esc.Value & "|bC" & esc.Value & "|4C" & daNum & esc.Value & "|N" & vbNewLine & vbNewLine
			End If

			'add employee line to header
			showTable = showTable & esc.Value & "|NEmployee: " & server & vbNewLine & vbNewLine
		End If
		'#### end


		'add header
		header = esc.Value & "|cA" & esc.Value & "|bC" & esc.Value & esc_chars & stationName & vbNewLine & esc.Value & "|4C" & "Order ID: " & DisplayOrderID(orderID) & vbNewLine & vbNewLine & esc.Value & "|N" & paidTicket & showOrder & vbNewLine & showOrderNum & totalReceipt & vbNewLine & showTable

		'Warning --------------------------------------------------------------------------------------------------
		If InStr(mConnString, "melratra_trainer") Then
			' Training mode is detected purely from the connection string, so the banner follows
			' whichever database is configured.
			header = header & vbNewLine & esc.Value & "|cA*** TRAINING MODE ***" & vbNewLine & vbNewLine & esc.Value & "|N"
		End If
		'---------------------------------------------------------------------------------------------------------
		Dim printCode As String
		'Select printed only W(waiting to print)
		If sendKitchen Then
			' When sending to the kitchen, only rows waiting to print (W, X) are picked up.
			' Otherwise N and E rows are also included. E and X rows later get the EDITED banner.
			printCode = "(printed = 'W' OR printed = 'X')"
		Else
			printCode = "(printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X')"
		End If
		'Warning --------------------------------------------------------------------------------------------------
		If classify <> "" Then
			' classify is printed centred at double size right after the header, and is not
			' followed by a line break.
			header = header & esc.Value & "|cA" & esc.Value & "|4C" & classify
		End If
		Dim sqlPrinterExp As String = ""
		sql = "SELECT kitchen_id FROM printers WHERE send_expo = 'Y'"
		Try
			mConn = New SqlConnection(mConnString)
			mConn.Open()
			mCommand = New SqlCommand(sql, mConn)
			mReader = mCommand.ExecuteReader()
			Do While mReader.Read
				' One OR clause is added per expo printer. For kitchen_ids 2 and 5 this gives two
				' clauses testing printer1-3 against '2' and '5'. They follow the always-false
				' "1=2" in the item query, so with no expo printers the query matches nothing and
				' the function returns "".
				sqlPrinterExp = sqlPrinterExp & " OR (printer1 = '" & mReader.GetValue(0) & "' OR printer2 = '" & mReader.GetValue(0) & "' OR printer3 = '" & mReader.GetValue(0) & "') "
			Loop
			mReader.Close()
			mCommand.Dispose()
			mConn.Close()
			mConn.Dispose()

		Catch ex As Exception
			' On failure the clauses gathered so far are kept, and the item query runs with them.
			mConn.Dispose()
			ErrorLog.AppEventLog(ex, "")
		End Try
		Dim seat As Integer = 0
		Dim special As Integer = 0

		'find all items in order for kitchen
		sql = "SELECT unique_id, quantity, item_name, price, itemid, printed, seat, printer1, printer2, special_id, printer3 FROM pending_order WHERE id = '" & orderID & "' AND " & printCode & " AND (printer1 != '0' OR printer2 != '0' OR printer3 != '0') AND (1=2 " & sqlPrinterExp & ") ORDER BY seat, special_id, print_priority"
		Try
			'=========search orders pending===============================================
			mConn = New SqlConnection(mConnString)
			mConn.Open()
			mCommand = New SqlCommand(sql, mConn)
			mReader = mCommand.ExecuteReader()
			' No matching rows means nothing to print, so "" returns before the footer and notes
			' are added.
			If Not mReader.HasRows Then
				header = ""
				mReader.Close()
				mConn.Close()
				mConn.Dispose()
				Return header
			Else
				Do While mReader.Read
					Dim itemQuan As Integer = mReader.GetValue(1)
					'Warning not sure if needs to be removed it might break number charge code
					Dim spacing As String
					' Quantities above 9 get one fewer space, so names line up: "9    Soup" and
					' "12   Soup".
					If itemQuan > 9 Then
						spacing = "   "
					Else
						spacing = "    "
					End If
					Dim sqlItemAbb As String
					Dim itemLine As String
					Dim itemprice As String
					'Call Item from item table
					itemLine = ""
					' An itemid of 0 marks a custom item. It gets the "CI - " prefix here and its
					' price below, since no menu item describes it.
					If mReader.GetValue(4) = 0 Then
						itemLine = "CI - "
					End If

					itemprice = ""
					If mReader.GetValue(4) = 0 Then
						itemprice = Format(mReader.GetDecimal(3), "c")
					End If

					sqlItemAbb = "SELECT item_abb FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"

					' The menu's short name is preferred. The stored item_name is used when
					' item_abb is blank or the item is not found.
					If Not mQuery.SelectString(sqlItemAbb, 0) = "" Then
						itemLine = itemLine & itemQuan & spacing & mQuery.SelectString(sqlItemAbb, 0) & " " & itemprice

					Else
						itemLine = itemLine & itemQuan & spacing & mReader.GetString(2) & " " & itemprice
					End If

					'Kill any item lines longer than 32
					If itemLine.Length > 32 Then
						' The cut applies to the whole line including prefix and price. A
						' 40-character line loses its last 8 characters, which can drop the price.
						itemLine = itemLine.Substring(0, 32)
					End If

					' seat starts at 0, so items at seat 0 get no seat header. Rows are ordered by
					' seat, so each seat's header prints once.
					If mReader.GetValue(6) <> seat Then

						'Add new seat header-------------------------------------
						header = header & vbNewLine & esc.Value & "|N" & red & esc.Value & "|cA" & "---------- SEAT #" & mReader.GetValue(6) & "------------" & vbNewLine
					End If
					seat = mReader.GetValue(6)
					' A new special title prints when special_id changes to a nonzero value. A
					' blank line separates it from a previous special, but not before the first
					' one.
					If mReader.GetValue(9) <> 0 And mReader.GetValue(9) <> special Then
						'Add new special header-------------------------------------
						If Not special = 0 Then
							header = header & vbNewLine
						End If
						sql = "SELECT special_id FROM orders_special_id WHERE special_uid = '" & mReader.GetValue(9) & "'"
						Dim sidNum As Integer = mQuery.SelectInteger(sql, 0)
						sql = "SELECT menu_name FROM menu_menus WHERE menu_id = '" & sidNum & "'"
						Dim sidName As String = mQuery.SelectString(sql, 0)
						sql = "SELECT SUM(price) FROM pending_order WHERE special_id = '" & mReader.GetValue(6) & "'"

						header = header & esc.Value & "|bC" & sidName & vbNewLine & esc.Value & "|N"

					End If
					special = mReader.GetValue(9)
					' E and X rows were edited after an earlier send, so the kitchen is told
					' explicitly.
					If mReader.GetString(5) = "E" Or mReader.GetString(5) = "X" Then
						header = header & esc.Value & "|N ***** EDITED ITEM ***** " & vbNewLine
					End If

					header = header & vbNewLine & esc.Value & "|N" & esc.Value & esc_chars & esc.Value & "|bC" & itemLine & esc.Value & "|N" & vbNewLine

					' Station Items sums quantities, not rows. For example, rows of 2 and 3 give
					' 5.
					stationItems = stationItems + itemQuan

					Dim op_Add As String = ""
					'***************added Option CO code before options*****************
					Dim op_tabs As String = red & "        " & esc.Value & esc_chars
					Dim op_char As Integer = 0
					Dim sqlOerr As String = ""
					' A separate connection is needed because mReader still holds mConn open, and
					' a plain SqlConnection cannot run a second reader at the same time.
					Dim mCon As New SqlConnection(mConnString)
					sql = "SELECT option_name, modifier, optionID, qty_mod, optionID, price FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "' ORDER BY print_priority, timestamp"
					Try
						mCon.Open()
						Dim mComm As New SqlCommand(sql, mCon)
						Dim mRead As SqlDataReader
						mRead = mComm.ExecuteReader()

						Do While mRead.Read
							Dim chgmod As String = mRead.GetString(1)
							If Not chgmod = "" Then
								chgmod = "-" & chgmod & "- "
							End If
							' qty_mod may be NULL. The null check comes first, so a NULL skips the
							' quantity instead of being compared.
							If Not mRead.IsDBNull(3) AndAlso Not mRead.GetValue(3) = 0 Then
								chgmod = chgmod & mRead.GetValue(3) & " "
							End If
							Dim chgComp As String
							' optionID is read twice, as columns 2 and 4. An option ID of 0 gets
							' both the "CO " prefix and its price.
							If mRead.GetValue(2) = 0 Then
								chgComp = "CO "
							Else
								chgComp = ""
							End If
							Dim upchrg As String = ""
							If mRead.GetValue(4) = 0 Then
								upchrg = " " & Format(mRead.GetDecimal(5), "c")
							End If
							' op_char is also incremented at the end of the loop, so it exceeds 1
							' for every option after the first, including the first one after a
							' wrap. Each of those gets a leading comma.
							op_char = op_char + 1
							'Comma seperate modifiers on one line
							If mQuery.GetSetting("print_options_comma", "settings_pos", False, "") = "Y" Then
								If op_char > 1 Then
									op_Add = op_Add + ","
									sqlOerr = sqlOerr + ","
								Else
									op_Add = op_Add & op_tabs
								End If

								' sqlOerr mirrors the text on the current output line. If "No
								' Onion," (9 characters) is followed by a 20-character option, the
								' total of 29 exceeds 24, so a new indented line starts. The comma
								' already added stays at the end of the previous line.
								If (sqlOerr & chgComp & chgmod & mRead.GetString(0) & upchrg).Length > 24 Then
									op_Add = op_Add & vbNewLine & op_tabs
									op_char = 0
									sqlOerr = ""
								End If


								op_Add = op_Add & chgComp & chgmod & mRead.GetString(0) & upchrg

								sqlOerr = sqlOerr & chgComp & chgmod & mRead.GetString(0) & upchrg


							Else

								' Without comma mode each option gets its own indented line,
								' ending in a line break.
								op_Add = op_Add & op_tabs & chgComp & chgmod & mRead.GetString(0) & upchrg & vbNewLine

							End If

							op_char = op_char + 1

						Loop
						mRead.Close()
						mCon.Close()
						mCon.Dispose()
					Catch ex As Exception
						' On error, options gathered before the failure are still printed below.
						mCon.Dispose()
						ErrorLog.AppEventLog(ex, "")
					End Try
					If mQuery.GetSetting("print_options_comma", "settings_pos", False, "") = "Y" Then
						' In comma mode options do not end in a line break, so one is added after
						' the item's options.
						header = header & op_Add & vbNewLine
					Else
						header = header & op_Add
					End If

				Loop    'end loop for items

				mReader.Close()
				mConn.Close()
				mConn.Dispose()
			End If
		Catch ex As Exception
			mConn.Dispose()
			ErrorLog.AppEventLog(ex, "")
			' Any failure in the item loop discards the whole ticket and returns "".
			Return ""
		End Try

		' Station Items counts only what this ticket lists. Total Items is the caller's figure,
		' printed in red when kitchen_red is "Y".
		header = header & esc.Value & "|N" & vbNewLine & vbNewLine & "Station Items: " & esc.Value & "|bC" & stationItems & esc.Value & "|N" & vbNewLine & "Total Items: " & esc.Value & "|bC" & red & totalItems & esc.Value & "|N" & vbNewLine & vbNewLine & "Term: " & terminal _
		& vbNewLine & datestamp
		sql = "SELECT notes FROM orders WHERE order_id = " & orderID

		' Order notes come from orders.notes and are appended as raw text after the footer.
		If Not mQuery.SelectString(sql, 0) = "" Then
			header = header & vbNewLine & vbNewLine & "Order Notes: " & vbNewLine & mQuery.SelectString(sql, 0)
		End If

		' With kitchen_cut the paper is cut right after the content. Otherwise ten blank lines
		' feed it past the tear bar.
		If My.Settings.kitchen_cut Then
			header = header & vbNewLine & esc.Value & "|fP"
		Else
			header = header & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine
		End If

		Return header
	End Function

End Class
