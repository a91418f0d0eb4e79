' Builds the text of one kitchen station's ticket for an order. The text mixes plain lines with
' printer control sequences, each opened by ESC (Chr(27)) and a "|" code. The function reads the
' order's type, customer, table and payment details to form a header. It then lists the station's
' pending_order rows, either merged per seat or in appetizer/entree order, with each row's options
' beneath it. While listing, it writes printed = 'Y' back to rows whose highest-numbered routed
' printer is this station. It shares the class fields red, mConn, mCommand and mReader, and an
' empty result means nothing to print.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class Orders

    ''' <summary>
    ''' Returns the ticket text as an untyped (Object) result. It returns "" when no row matches
    ''' this station, when a seat pass yields no rows, or when the station is inactive. method picks
    ''' the title layout. sendKitchen narrows which printed states are picked up, classify adds a
    ''' large centered line, and fired is written into every row that gets marked. totalItems is
    ''' printed as given, beside the count this method sums itself.
    ''' </summary>
    Function CreateKitchenReceiptBySeat(ByVal restaurantName As String, ByVal chars As Integer, ByVal orderID As Integer, _
                            ByVal method As String, ByVal stationID As Integer, ByVal stationName As String, ByVal employeeID As Integer, _
                            ByVal terminal As String, ByVal kitchenID As Integer, ByVal totalItems As Integer, Optional ByVal invoiceID As String = "0", _
                            Optional ByVal tableID As Integer = 0, Optional ByVal sendKitchen As Boolean = False, Optional ByVal classify As String = "", _
                            Optional ByVal fired As String = "N")
        ' Taken once at the start in the general date/short time pattern and printed in the
        ' footer.
        Dim date1 As String = Format(Now, "g")
        Dim orderTitle As String = ""
        Dim total_items As Integer = 0
        ' q accumulates the whole ticket; every section below appends to it.
        Dim q As String
        Dim itemQTY As Integer
        Dim itemName As String
        Dim cashier As String
        Dim modifier As String
        Dim optPrice As String
        Dim optionName As String
        Dim itemPrice As String
        Dim itemBarcode As String
        Dim tQuery As String
        Dim custName As String
        Dim custPhone As String
        ' padding holds, in turn, the formatted ready time, the table block, and the spacing after
        ' each quantity.
        Dim padding As String = ""
        Dim orderTicket As String = ""
        Dim temp As String
        Dim EOL As String
        ' Starts at 0, so a first seat numbered 0 gets no seat header; any other first seat does.
        Dim prevSeat As Integer = 0
        ' Unique ID of the last pending_order row whose options were printed within the current
        ' merged item; 0 means none yet.
        Dim lastUID As Integer

        Dim stationItemQuery As String

        temp = "SELECT receipt_size FROM settings_pos"

        ' The same receipt_size query runs again for each ElseIf until one matches. Values 1 to 4
        ' pick the size code used for item lines. Any other value leaves EOL as Nothing, which
        ' concatenates as an empty string, so those lines print without a size change.
        If (SelectInteger(temp, 0) = 1) Then
            EOL = "|1C"
        ElseIf (SelectInteger(temp, 0) = 2) Then
            EOL = "|2C"
        ElseIf (SelectInteger(temp, 0) = 3) Then
            EOL = "|3C"
        ElseIf (SelectInteger(temp, 0) = 4) Then
            EOL = "|4C"
        End If

        ' Holds the ESC character that opens every control sequence below; only its Value is read.
        Dim chr27 As New FixedLengthString(1)
        chr27.Value = Chr(27)

        temp = "SELECT kitchen_red FROM settings_pos"

        ' red is not local. It is set here to ESC|rC when kitchen_red is "Y", or "" otherwise, and
        ' is prefixed to titles and option lines throughout.
        If (SelectString(temp, 0) = "Y") Then red = chr27.Value & "|rC" Else red = ""

        ' Only the first name is decrypted with SQL Server's DECRYPTBYPASSPHRASE; it prints as
        ' Server or Employee in the header.
        temp = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS name FROM employees WHERE employee_id = '" & employeeID & "'"
        cashier = SelectString(temp, 0)

        ' Set from the ready time in the takeout and delivery cases, or later from
        ' orders_pending.scheduled; nothing resets it to False once set.
        Dim scheduled As Boolean = False


        ' Each case builds orderTitle. An unlisted method leaves it empty, so the header just
        ' lacks a title line.
        Select Case method
            Case "D"
                orderTitle = red & chr27.Value & "|4CDine In Order" & chr27.Value & "|N"

            Case "T"
                ' Column 1, ready_date, is treated as a yyyyMMddHHmm string and cut apart by
                ' position.
                temp = "SELECT customer_id, ready_date FROM orders_pending WHERE id = " & orderID
                Dim customer_id As Integer = SelectInteger(temp, 0)
                ' Rebuilds ready_date as MM/dd/yyyy HH:mm. Characters 5–6 give the month, 7–8 the
                ' day, 1–4 the year, 9–10 the hour and 11–12 the minute.
                padding = Mid(SelectString(temp, 1), 5, 2) & "/" & Mid(SelectString(temp, 1), 7, 2) & "/" & Mid(SelectString(temp, 1), 1, 4) & " " & Mid(SelectString(temp, 1), 9, 2) & ":" & Mid(SelectString(temp, 1), 11, 2)

                temp = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) FROM customers WHERE customer_id = " & customer_id

                custName = SelectString(temp, 0)
                custPhone = SelectString(temp, 1)

                ' The customer query returns the full name in column 0 and the phone in column 1,
                ' and both are printed on separate lines.
                orderTitle = red & chr27.Value & "|4CTakeout Order" & chr27.Value & "|N" & vbCrLf & chr27.Value & "|N" & custName & vbCrLf & custPhone & vbCrLf & vbCrLf & "Order should be ready at: " & padding

                ' Reassembles padding into yyyyMMddHHmm and compares it as text with the current
                ' time plus one hour. Both sides are fixed-width digits, so text order equals time
                ' order. A ready time more than an hour ahead marks the ticket as scheduled.
                If (Mid(padding, 7, 4) & Mid(padding, 1, 2) & Mid(padding, 4, 2) & Mid(padding, 12, 2) & Mid(padding, 15, 2)) > Format(Now.AddHours(1), "yyyyMMddHHmm") Then
                    scheduled = True
                End If

            ' Same title and scheduled test as "T"; it differs only in the order-number prefix
            ' below, where "TP" gets none.
            Case "TP"
                temp = "SELECT customer_id, ready_date FROM orders_pending WHERE id = " & orderID
                Dim customer_id As Integer = SelectInteger(temp, 0)
                padding = Mid(SelectString(temp, 1), 5, 2) & "/" & Mid(SelectString(temp, 1), 7, 2) & "/" & Mid(SelectString(temp, 1), 1, 4) & " " & Mid(SelectString(temp, 1), 9, 2) & ":" & Mid(SelectString(temp, 1), 11, 2)

                temp = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) FROM customers WHERE customer_id = " & customer_id

                custName = SelectString(temp, 0)
                custPhone = SelectString(temp, 1)

                orderTitle = red & chr27.Value & "|4CTakeout Order" & chr27.Value & "|N" & vbCrLf & chr27.Value & "|N" & custName & vbCrLf & custPhone & vbCrLf & vbCrLf & "Order should be ready at: " & padding

                If (Mid(padding, 7, 4) & Mid(padding, 1, 2) & Mid(padding, 4, 2) & Mid(padding, 12, 2) & Mid(padding, 15, 2)) > Format(Now.AddHours(1), "yyyyMMddHHmm") Then
                    scheduled = True
                End If
            Case "V"

                ' Column 2, address_id, selects the delivery address printed under the phone
                ' number.
                temp = "SELECT customer_id, ready_date, address_id FROM orders_pending WHERE id = " & orderID
                Dim customer_id As Integer = SelectInteger(temp, 0)
                Dim address_id As Integer = SelectInteger(temp, 2)
                padding = Mid(SelectString(temp, 1), 5, 2) & "/" & Mid(SelectString(temp, 1), 7, 2) & "/" & Mid(SelectString(temp, 1), 1, 4) & " " & Mid(SelectString(temp, 1), 9, 2) & ":" & Mid(SelectString(temp, 1), 11, 2)

                temp = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) FROM customers WHERE customer_id = " & customer_id
                custName = SelectString(temp, 0)
                custPhone = SelectString(temp, 1)

                ' Yields two lines: street (address1 and address2 joined by a space) and "city,
                ' state zip", with the zip cut to five characters.
                temp = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) FROM customers_addresses WHERE address_id = " & address_id

                Dim address As String = SelectString(temp, 0) & vbCrLf & SelectString(temp, 1)

                orderTitle = red & chr27.Value & "|4CDelivery Order" & chr27.Value & "|N" & vbCrLf & chr27.Value & "|N" & custName & vbCrLf & custPhone & vbCrLf & address & vbCrLf & "Order should be ready at: " & padding

                If (Mid(padding, 7, 4) & Mid(padding, 1, 2) & Mid(padding, 4, 2) & Mid(padding, 12, 2) & Mid(padding, 15, 2)) > Format(Now.AddHours(1), "yyyyMMddHHmm") Then
                    scheduled = True
                End If

            ' Mirrors "V"; like "TP", it gets no order-number prefix below.
            Case "VP"
                temp = "SELECT customer_id, ready_date, address_id FROM orders_pending WHERE id = " & orderID
                Dim customer_id As Integer = SelectInteger(temp, 0)
                Dim address_id As Integer = SelectInteger(temp, 2)
                padding = Mid(SelectString(temp, 1), 5, 2) & "/" & Mid(SelectString(temp, 1), 7, 2) & "/" & Mid(SelectString(temp, 1), 1, 4) & " " & Mid(SelectString(temp, 1), 9, 2) & ":" & Mid(SelectString(temp, 1), 11, 2)

                temp = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) FROM customers WHERE customer_id = " & customer_id
                custName = SelectString(temp, 0)
                custPhone = SelectString(temp, 1)

                temp = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) FROM customers_addresses WHERE address_id = " & address_id

                Dim address As String = SelectString(temp, 0) & vbCrLf & SelectString(temp, 1)

                orderTitle = red & chr27.Value & "|4CDelivery Order" & chr27.Value & "|N" & vbCrLf & chr27.Value & "|N" & custName & vbCrLf & custPhone & vbCrLf & address & vbCrLf & "Order should be ready at: " & padding

                If (Mid(padding, 7, 4) & Mid(padding, 1, 2) & Mid(padding, 4, 2) & Mid(padding, 12, 2) & Mid(padding, 15, 2)) > Format(Now.AddHours(1), "yyyyMMddHHmm") Then
                    scheduled = True
                End If
            Case "L"
                ' Uses the receipt_size code EOL rather than the fixed double size (|4C) used by
                ' the other titles.
                orderTitle = red & chr27.Value & EOL & "Table Service" & chr27.Value & "|N"


            Case "B"
                ' Bar orders show the tab's first name from orders_tabs under the title.
                temp = "SELECT customer_fname FROM orders_tabs WHERE order_id = " & orderID
                orderTitle = red & chr27.Value & "|4CBar Order" & chr27.Value & "|N" & vbCrLf & chr27.Value & "|N" & SelectString(temp, 0)

            Case "F"

                'FOR HERE
                temp = "SELECT customer_id FROM orders_pending WHERE id = " & orderID

                ' Only customer_id values above 3 get a name lookup. For 3 and below custName stays
                ' unset and the title line ends after the size code.
                If SelectInteger(temp, 0) > 3 Then
                    ' The right-hand side is built before temp is reassigned, so
                    ' SelectInteger(temp, 0) still reads customer_id from the orders_pending
                    ' query.
                    temp = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = " & SelectInteger(temp, 0)
                    custName = SelectString(temp, 0) & " " & SelectString(temp, 1)
                End If

                ' When custName was never assigned it concatenates as empty, leaving a bare size
                ' code on the second line.
                orderTitle = red & chr27.Value & "|4CFor Here" & chr27.Value & "|N" & vbCrLf & chr27.Value & "|4C" & custName


            Case "G"

                'TO GO
                temp = "SELECT customer_id FROM orders_pending WHERE id = " & orderID

                If SelectInteger(temp, 0) > 3 Then
                    temp = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = " & SelectInteger(temp, 0)
                    custName = SelectString(temp, 0) & " " & SelectString(temp, 1)
                End If

                orderTitle = red & chr27.Value & "|4CTo Go" & chr27.Value & "|N" & vbCrLf & chr27.Value & "|4C" & custName

            Case "U"
                orderTitle = red & chr27.Value & "|4CDrive Thru" & chr27.Value & "|N"
        End Select

        Dim paidStatus As String = ""

        ' PAID prints only when the order has at least one orders_tickets row and none of them has
        ' paid = 'N'. An order with no tickets prints nothing here.
        temp = "SELECT null FROM orders_tickets WHERE order_id = " & orderID

        If NumRows(temp) > 0 Then
            temp = "SELECT null FROM orders_tickets WHERE order_id = " & orderID & " AND paid = 'N'"

            If NumRows(temp) = 0 Then paidStatus = chr27.Value & "|cA*** PAID ***" & vbCrLf & chr27.Value & "|N"
        End If

        Dim barcodeText As String = ""
        Dim displayOrderNum As String = ""

        temp = "SELECT order_num FROM orders_pending WHERE id = " & orderID

        ' orders_pending.order_num is used when present. When it is empty, the last two digits of
        ' orderID are used instead; for example, orderID 1234 gives "34".
        If SelectString(temp, 0) <> "" Then

            displayOrderNum = SelectString(temp, 0)
        Else
            displayOrderNum = Right(orderID, 2)
        End If



        ' The prefix letter depends on method: dine-in and for-here get F, takeout and to-go T,
        ' table service S, bar B, delivery D. TP, VP and U keep the bare number; for example,
        ' "T34" for "T" but "34" for "TP".
        Select Case method
            Case "D", "F"
                displayOrderNum = "F" & displayOrderNum
            Case "T", "G"
                displayOrderNum = "T" & displayOrderNum
            Case "L"
                displayOrderNum = "S" & displayOrderNum
            Case "B"
                displayOrderNum = "B" & displayOrderNum
            Case "V"
                displayOrderNum = "D" & displayOrderNum

        End Select

            ' displayOrderNum now becomes the whole labelled, double-size line with its own line
            ' break.
            displayOrderNum = "Order Number: " & chr27.Value & "|4C" & displayOrderNum & chr27.Value & "|N" & vbCrLf

            ' Table details print only for table service with a table set; everything else lists
            ' the employee. orderTicket starts empty, so = and += give the same result.
            If tableID <> 0 And method = "L" Then
                Dim NumOfGuests As String = ""
                ' With the numGuests setting at "Y" a guest-count line is added; otherwise
                ' NumOfGuests stays "".
                If GetSetting("numGuests", "settings_pos", False, "") = "Y" Then
                    temp = "SELECT numGuests FROM tables_info WHERE table_id = '" & tableID & "'"
                    NumOfGuests = "Number of Guests: " & chr27.Value & "|3C" & SelectInteger(temp, 0) & vbCrLf
                End If
                temp = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
                padding = chr27.Value & "|NTable #: " & chr27.Value & EOL & chr27.Value & "|bC" & SelectString(temp, 0) & vbCrLf & vbCrLf & chr27.Value & "|NServer: " & chr27.Value & EOL & cashier & vbCrLf & NumOfGuests & vbCrLf
                orderTicket = padding
            Else
                orderTicket += chr27.Value & "|NEmployee: " & cashier & vbCrLf & vbCrLf
            End If

            ' A stored scheduled = 'Y' also marks the ticket, in addition to the ready-time test
            ' above.
            temp = "SELECT scheduled FROM orders_pending WHERE id = " & orderID

            If SelectString(temp, 0) = "Y" Then scheduled = True

            Dim scheduledOrder As Object = ""
            If scheduled = True Then scheduledOrder = chr27.Value & "|cA" & chr27.Value & "|4C***** SCHEDULED ORDER *****" & vbCrLf

            Dim orderIn As String = "ORDER IN - FIRE"

            If fired = "Y" Then
                orderIn += " - PICK UP"
            End If


            ' Header order: centered bold station name, order ID, scheduled banner, PAID banner,
            ' order number, title, then the table or employee block.
            q = chr27.Value & "|cA" & chr27.Value & "|bC" & chr27.Value & EOL & stationName & vbCrLf & chr27.Value & "|4C" & "Order ID: " & DisplayOrderID(orderID) & vbCrLf & vbCrLf & scheduledOrder & chr27.Value & "|N" & paidStatus & displayOrderNum & orderTitle & vbCrLf & orderTicket

            ' Training tickets are recognized only by this text appearing inside the connection
            ' string.
            If InStr(mConnString, "melratra_trainer") <> 0 Then
                q = q & vbCrLf & chr27.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & chr27.Value & "|N"
            End If

            ' stat4 is a SQL fragment placed into every pending_order query below, so the seat
            ' list, merged items, underlying rows and plain listing all select the same printed
            ' states.
            Dim stat4 As String

            ' With sendKitchen, only rows in W or X state are picked up; otherwise N and E rows
            ' are included too. Rows already marked Y match neither filter.
            If sendKitchen = True Then
                stat4 = "(printed = 'W' OR printed = 'X')"
            Else
                stat4 = "(printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X')"
            End If


            ' classify, when given, prints as a centered double-size line just before the items.
            If classify <> "" Then
                q = q & chr27.Value & "|cA" & chr27.Value & "|4C" & classify
            End If


            total_items = 0
            ' With kitchen_group at "Y", items are listed per seat, and the same item within a
            ' seat merges into one line. Otherwise each row prints on its own, appetizers first.
            If GetSetting("kitchen_group", "settings_pos", False, "") = "Y" Then
                'loop thru seat
                temp = "SELECT seat FROM pending_order WHERE id = '" & orderID & "' AND " & stat4 & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "' OR printer3 = '" & stationID & "') GROUP BY seat ORDER BY seat"
                Dim sqlConnection1 As New SqlConnection(mConnString)
                Dim sqlQuery As SqlCommand
                Dim sqlReader As SqlDataReader
                Try
                    sqlConnection1.Open()
                    sqlQuery = New SqlCommand(temp, sqlConnection1)
                    sqlReader = sqlQuery.ExecuteReader()
                    ' No matching seats means nothing for this station, so no ticket is produced.
                    If Not sqlReader.HasRows() Then
                        sqlReader.Close()
                        sqlConnection1.Dispose()
                        Return ""
                    End If


                    While sqlReader.Read()
                        ' Merges the rows of one item within the seat, summing quantities and
                        ' ordering by the lowest print_priority. Column 5 maps E and X to E before
                        ' MIN, so a group with any edited row reports E, since E sorts before N
                        ' and W; for example, rows N and X give E. Columns 7, 8 and 11 take the
                        ' group's highest printer IDs.
                        temp = "SELECT null, SUM(quantity), MAX(item_name), MAX(price), itemID, MIN(CASE WHEN printed = 'E' OR printed = 'X' THEN 'E' ELSE printed END), MIN(print_priority), MAX(printer1), MAX(printer2), MAX(special_id), seat, MAX(printer3) FROM pending_order WHERE id = '" & orderID & "' AND " & stat4 & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "' OR printer3 = '" & stationID & "') AND seat = " & sqlReader.GetValue(0) & " GROUP BY itemID, seat ORDER BY MIN(print_priority)"

                        Try
                            ' mConn, mCommand and mReader are class fields. They are replaced on
                            ' every seat pass and also used by the non-grouped branch.
                            mConn = New SqlConnection(mConnString)
                            mConn.Open()

                            mCommand = New SqlCommand(temp, mConn)
                            mReader = mCommand.ExecuteReader()
                            ' If a seat yields no rows here, the whole method returns "" and the
                            ' header and earlier seats are dropped.
                            If Not mReader.HasRows() Then
                                q = ""
                                mReader.Close()
                                mConn.Close()
                                mConn.Dispose()
                                Return q
                            End If

                            While mReader.Read()
                                itemQTY = mReader.GetValue(1)

                                ' Two spaces follow a one-digit quantity and one follows two
                                ' digits, so names line up: 5 gives "5  " and 12 gives "12 ".
                                If itemQTY > 9 Then
                                    padding = " "
                                Else
                                    padding = "  "
                                End If

                                itemBarcode = ""
                                itemPrice = ""

                                ' itemID 0 marks a custom item, which gets the "CI - " prefix and
                                ' its price in local currency format.
                                If mReader.GetValue(4) = 0 Then
                                    itemBarcode = "CI - "
                                    itemPrice = Format(mReader.GetDecimal(3), "c")
                                End If

                                ' A non-empty item_abb from menu_items replaces the stored item
                                ' name; the query runs twice when it is used.
                                temp = "SELECT item_abb FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"

                                If SelectString(temp, 0) <> "" Then
                                    itemName = itemBarcode & itemQTY & padding & SelectString(temp, 0) & " " & itemPrice
                                Else
                                    itemName = itemBarcode & itemQTY & padding & mReader.GetString(2) & " " & itemPrice
                                End If

                                ' Each seat pass lists one seat only, so this header prints once
                                ' per seat, seat 0 excepted.
                                If mReader.GetValue(10) <> prevSeat Then q &= "-------- SEAT #" & mReader.GetValue(10) & " --------" & vbCrLf

                                prevSeat = mReader.GetValue(10)

                                If mReader.GetString(5) = "E" Or mReader.GetString(5) = "X" Then q += " ***** EDITED ITEM ***** " & vbCrLf


                                q = q & vbCrLf & chr27.Value & "|N" & chr27.Value & EOL & chr27.Value & "|bC" & itemName & chr27.Value & "|N" & vbCrLf
                                ' Adds to the station count printed as Station Items in the
                                ' footer.
                                total_items = total_items + itemQTY


                                Dim sqlConnection3 As New SqlConnection(mConnString)
                                Dim sqlCommand3 As SqlCommand
                                Dim reader3 As SqlDataReader
                                ' Reset for each merged item, so the quantity prefix below only
                                ' compares rows of that item.
                                lastUID = 0

                                ' Fetches the individual rows behind the merged line, so each
                                ' row's own options and printed status are handled separately.
                                temp = "SELECT unique_id, quantity FROM pending_order WHERE id = " & orderID & " AND " & stat4 & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "' OR printer3 = '" & stationID & "') AND itemID = '" & mReader.GetValue(4) & "' AND seat = " & mReader.GetValue(10)

                                Try
                                    sqlConnection3.Open()
                                    sqlCommand3 = New SqlCommand(temp, sqlConnection3)
                                    reader3 = sqlCommand3.ExecuteReader()
                                    'for each item in seat
                                    While reader3.Read()

                                        Dim tempoptions As String = ""
                                        Dim tempHead As String = red & "        " & chr27.Value & EOL

                                        Dim tempRows As Integer = 0
                                        Dim tempComma As String = ""

                                        Dim sqlConnection2 As New SqlConnection(mConnString)
                                        Dim sqlCommand2 As SqlCommand
                                        Dim reader2 As SqlDataReader


                                        temp = "SELECT option_name, modifier, optionID, qty_mod, optionID, price FROM pending_options WHERE unique_id = '" & reader3.GetValue(0) & "' ORDER BY print_priority, timestamp"

                                        Try
                                            sqlConnection2.Open()
                                            sqlCommand2 = New SqlCommand(temp, sqlConnection2)
                                            reader2 = sqlCommand2.ExecuteReader()

                                            While reader2.Read()

                                                ' When a second row of the same merged item begins
                                                ' its options, that row's own quantity is written
                                                ' first, which separates the option sets. For
                                                ' example, rows of quantity 1 and 2 print the second
                                                ' set after "2 ". Only rows with at least one option
                                                ' update lastUID.
                                                If reader3.GetValue(0) <> lastUID And lastUID <> 0 Then q &= reader3.GetValue(1) & " "
                                                lastUID = CInt(reader3.GetValue(0))

                                                ' Column 1 (modifier) is wrapped in dashes and
                                                ' printed ahead of column 0; for example, NO prints
                                                ' as "-NO-". A non-zero qty_mod follows it with a
                                                ' space.
                                                optionName = reader2.GetString(1)

                                                If optionName <> "" Then
                                                    optionName = "-" & optionName & "-"
                                                End If

                                                If reader2.GetValue(3) <> 0 Then optionName = optionName & reader2.GetValue(3) & " "


                                                ' An optionID of 0, read at column 2 and again at
                                                ' column 4, marks a custom option, which gets the
                                                ' "CO " prefix and its price.
                                                If reader2.GetValue(2) = 0 Then
                                                    modifier = "CO "
                                                Else
                                                    modifier = ""
                                                End If

                                                optPrice = ""


                                                If reader2.GetValue(4) = 0 Then optPrice = Format(reader2.GetDecimal(5), "c")
                                                ' tempRows is raised here and again after the
                                                ' branch, so it grows by two per option. The first
                                                ' option still sees 1 and gets the indent head;
                                                ' every later one sees more than 1 and gets a comma.
                                                tempRows = tempRows + 1

                                                If GetSetting("print_options_comma", "settings_pos", False, "") = "Y" Then
                                                    If tempRows > 1 Then
                                                        tempoptions += ","
                                                        tempComma += ","
                                                    Else
                                                        tempoptions += tempHead
                                                    End If
                                                    tempComma += modifier & optionName & reader2.GetString(0) & optPrice

                                                    ' In comma mode tempComma tracks the text on the
                                                    ' current line, each option once. Once it passes 24
                                                    ' characters a new indented line starts with it.
                                                    If tempComma.Length > 24 Then
                                                        ' For example, with pieces of 8, 12 and 10
                                                        ' characters, tempComma reaches 8, then 21 including
                                                        ' the comma, then 32 on the third, passing 24. A
                                                        ' comma ends the first line, the third piece opens
                                                        ' the second, and tempComma restarts at 10.
                                                        tempoptions += vbCrLf & tempHead
                                                        ' Zero here, plus the increment after the branch,
                                                        ' makes the next option see 2 and take a comma.
                                                        tempRows = 0
                                                        tempComma = modifier & optionName & reader2.GetString(0) & optPrice
                                                    End If

                                                    tempoptions += modifier & optionName & reader2.GetString(0) & optPrice
                                                Else
                                                    ' Without comma mode, each option gets its own
                                                    ' indented, red, sized line ending in CrLf.
                                                    tempoptions += tempHead & modifier & optionName & reader2.GetString(0) & optPrice & vbCrLf
                                                End If
                                                tempRows = tempRows + 1
                                            End While

                                            reader2.Close()
                                            sqlConnection2.Close()
                                            sqlConnection2.Dispose()
                                        Catch ex As Exception
                                            sqlConnection2.Dispose()
                                            AppEventLog(ex, "")
                                        End Try

                                        If GetSetting("print_options_comma", "settings_pos", False, "") = "Y" Then
                                            ' Comma-mode text lacks a final line break, so one is
                                            ' added after each row's options.
                                            q += tempoptions & vbCrLf
                                        Else
                                            q += tempoptions
                                        End If

                                        ' The row is marked printed only when none of printer1,
                                        ' printer2 or printer3 is above this station, so this
                                        ' station is the highest one the item routes to. For
                                        ' example, with printers 2 and 5, station 2 prints the row
                                        ' but leaves its status, so station 5 still matches it and
                                        ' marks it Y. In this branch the compared values are the
                                        ' group's maxima.
                                        If mReader.GetValue(7) <= stationID And mReader.GetValue(8) <= stationID And mReader.GetValue(11) <= stationID Then
                                            temp = "UPDATE pending_order SET printed = 'Y', kitchen_id = " & kitchenID & ", datetime_printed = CURRENT_TIMESTAMP, fired = '" & Replace(fired, "'", "''") & "' WHERE unique_id = '" & reader3.GetValue(0) & "'"
                                            NonQuery(temp)
                                        End If
                                    End While
                                    reader3.Close()
                                    sqlCommand3.Dispose()
                                    sqlConnection3.Close()
                                    sqlConnection3.Dispose()

                                Catch ex As Exception
                                    ' A failure while reading one item's rows is logged, and
                                    ' listing continues with the next merged item.
                                    AppEventLog(ex, "")
                                    sqlConnection3.Dispose()
                                End Try

                            End While
                            mReader.Close()
                            mConn.Close()
                            mConn.Dispose()

                        Catch ex As SqlException
                            mConn.Dispose()
                            AppEventLog(ex, "")
                        End Try

                    End While
                    sqlReader.Close()
                    sqlQuery.Dispose()
                    sqlConnection1.Close()
                    sqlConnection1.Dispose()
                Catch ex As Exception
                    sqlConnection1.Dispose()
                    AppEventLog(ex, "")
                End Try

            Else
                ' "Q" is a sentinel meaning no row has been seen yet. Afterwards it holds the
                ' previous row's isApp value.
                Dim entreeType As String = "Q"

                ' isApp DESC puts "Y" rows ahead of "N" and "" rows; within each section, rows
                ' follow seat order.
                stationItemQuery = "SELECT unique_id, quantity, item_name, price, itemid, printed, print_priority, printer1, printer2, special_id, seat, isApp, printer3 FROM pending_order WHERE id = '" & orderID & "' AND " & stat4 & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "' OR printer3 = '" & stationID & "') ORDER BY isApp DESC, seat"
                Try
                    mConn = New SqlConnection(mConnString)
                    mConn.Open()
                    mCommand = New SqlCommand(stationItemQuery, mConn)
                    mReader = mCommand.ExecuteReader()

                    ' No rows for this station means no ticket.
                    If mReader.HasRows <> True Then
                        q = ""
                        mReader.Close()
                        mConn.Close()
                        mConn.Dispose()
                        Return q
                    End If

                    While mReader.Read
                        ' Quantity is read as a Double, so it prints in Double's default text form
                        ' and is converted on the way into the Integer total below.
                        Dim qty As Double = mReader.GetValue(1)

                        If qty > 9 Then
                            padding = " "
                        Else
                            padding = "  "
                        End If

                        itemBarcode = ""
                        itemPrice = ""

                        If mReader.GetValue(4) = 0 Then
                            itemBarcode = "CI - "
                            itemPrice = Format(mReader.GetDecimal(3), "c")
                        End If

                        tQuery = "SELECT item_abb FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"

                        If SelectString(tQuery, 0) <> "" Then
                            itemName = itemBarcode & qty & padding & SelectString(tQuery, 0) & " " & itemPrice
                        Else
                            itemName = itemBarcode & qty & padding & mReader.GetString(2) & " " & itemPrice
                        End If

                        ' Section headers appear only at a switch. APPETIZERS prints before the
                        ' first row when that row is "Y", and ENTREES prints when a non-"Y" row
                        ' follows a "Y" row. An order with no appetizers gets neither header.
                        If mReader.GetString(11) = "Y" And entreeType = "Q" Then q = q & vbCrLf & chr27.Value & "|N" & vbCrLf & chr27.Value & EOL & chr27.Value & "|bC----------APPETIZERS-----------" & vbCrLf & chr27.Value & "|N" & vbCrLf

                        If (mReader.GetString(11) = "" Or mReader.GetString(11) = "N") And entreeType = "Y" Then q = q & vbCrLf & chr27.Value & "|N" & vbCrLf & chr27.Value & EOL & chr27.Value & "|bC-----------ENTREES-------------" & vbCrLf & chr27.Value & "|N" & vbCrLf

                        entreeType = mReader.GetString(11)

                        ' prevSeat carries across the section boundary. With appetizers at seats 1
                        ' and 2 and entrees at seats 1 and 2, every seat gets a header in both
                        ' sections. With appetizers only at seat 1 and entrees starting at seat 1,
                        ' no seat header follows ENTREES.
                        If mReader.GetValue(10) <> prevSeat Then q &= vbCrLf & chr27.Value & "|N" & vbCrLf & chr27.Value & EOL & chr27.Value & "|bC" & "-------- SEAT #" & mReader.GetValue(10) & " --------" & vbCrLf & chr27.Value & "|N" & vbCrLf

                        prevSeat = mReader.GetValue(10)

                        If mReader.GetString(5) = "E" Or mReader.GetString(5) = "X" Then q += " ***** EDITED ITEM ***** " & vbCrLf


                        q = q & chr27.Value & "|N" & chr27.Value & EOL & chr27.Value & "|bC" & itemName & chr27.Value & "|N" & vbCrLf



                        total_items = total_items + qty

                        ' Same highest-station rule as the grouped branch, tested per row, with
                        ' printer3 at column 12. Here the update runs before the row's options are
                        ' read.
                        If mReader.GetValue(7) <= stationID And mReader.GetValue(8) <= stationID And mReader.GetValue(12) <= stationID Then
                            temp = "UPDATE pending_order SET printed = 'Y', kitchen_id = " & kitchenID & ", datetime_printed = CURRENT_TIMESTAMP, fired = '" & Replace(fired, "'", "''") & "' WHERE unique_id = '" & mReader.GetValue(0) & "'"

                            NonQuery(temp)
                        End If

                        Dim sqlConnection2 As New SqlConnection(mConnString)
                        Dim sqlCommand2 As SqlCommand
                        Dim sqlReader2 As SqlDataReader

                        ' Options come in print_priority, then timestamp order, each on its own
                        ' red line below the item.
                        temp = "SELECT option_name, modifier, optionID, qty_mod, optionID, price FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "' ORDER BY print_priority, timestamp"

                        Try
                            sqlConnection2.Open()
                            sqlCommand2 = New SqlCommand(temp, sqlConnection2)
                            sqlReader2 = sqlCommand2.ExecuteReader()

                            While sqlReader2.Read()
                                optionName = sqlReader2.GetString(1)

                                If optionName <> "" Then
                                    optionName = "-" & optionName & "-"
                                End If

                                If sqlReader2.GetValue(3) <> 0 Then optionName = optionName & sqlReader2.GetValue(3) & " "


                                If sqlReader2.GetValue(2) = 0 Then
                                    modifier = "CO "
                                Else
                                    modifier = ""
                                End If

                                optPrice = ""


                                If sqlReader2.GetValue(4) = 0 Then optPrice = Format(sqlReader2.GetDecimal(5), "c")

                                q = q & red & chr27.Value & EOL & modifier & optionName & " " & sqlReader2.GetString(0) & " " & optPrice & vbCrLf
                            End While
                            sqlReader2.Close()
                            sqlConnection2.Close()
                            sqlConnection2.Dispose()
                        Catch ex As SqlException
                            sqlConnection2.Dispose()
                            AppEventLog(ex, "")
                        End Try
                    End While

                    mReader.Close()
                    mConn.Close()
                    mConn.Dispose()

                Catch ex As SqlException
                    mConn.Dispose()
                    AppEventLog(ex, "")
                End Try


            End If

            ' Station Items is the count summed above. Total Items is the totalItems argument,
            ' printed in red, followed by the terminal and the time captured at the start.
            q = q & chr27.Value & "|N" & vbCrLf & vbCrLf & "Station Items: " & chr27.Value & "|bC" & CStr(total_items) & chr27.Value & "|N" & vbCrLf & "Total Items: " & chr27.Value & "|bC" & red & CStr(totalItems) & chr27.Value & "|N" & vbCrLf & vbCrLf & "Term: " & terminal & vbCrLf & date1

            ' Notes are read from orders, not orders_pending, and print only when non-empty.
            temp = "SELECT notes FROM orders WHERE order_id = " & orderID

            If SelectString(temp, 0) <> "" Then
                q = q & vbCrLf & vbCrLf & "Order Notes: " & vbCrLf & SelectString(temp, 0)
            End If

            ' kitchen_cut sends the paper-cut sequence ESC|fP; without it, ten blank lines are fed
            ' instead.
            If My.Settings.kitchen_cut = True Then
                q = q & vbCrLf & chr27.Value & "|fP"
            Else
                q = q & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
            End If

            ' This test runs after the printed-status updates above have been written, so for an
            ' inactive station those rows are already Y when "" is returned.
            If Not StationActive(stationID) Then
                Return ""
            End If

            ' Assigning to the function name sets the return value.
            CreateKitchenReceiptBySeat = q
    End Function

End Class
