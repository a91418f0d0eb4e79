' Builds the text of one kitchen ticket for one order and one printer station, as a single string
' of ESC-prefixed printer codes and lines, and marks the pending_order rows it lists as printed.
' Header pieces are looked up first and joined in a fixed order: print settings, employee name,
' order-type title, paid banner, order number and table or employee line. Two item passes follow:
' open items row by row, then menu items merged per itemID, each with its modifier lines. A
' footer, notes and the paper ending come last. The method overwrites the class fields mSQL,
' mConn, mCommand, mReader and red as it goes, and returns "" when the station has nothing to
' print.
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class Orders
    'Create receipt for kitchen based on quantity
    Public Function CreateKitchenReceiptByQty(ByVal restaurantName As String, ByVal chars As Integer, ByVal orderID As Integer, _
                                ByVal method As String, ByVal stationID As Integer, ByVal stationName As String, _
                                ByVal employeeID As Integer, ByVal terminal As String, ByVal kitchenID As Integer, _
                                ByVal totalItems As Integer, Optional ByVal invoiceID As String = "0", Optional ByVal tableID As Integer = 0, _
                                Optional ByVal sendKitchen As Boolean = False, Optional ByVal classify As String = "")

        'printer commands
        Dim char_size As String
        ' Holds one character, set to Chr(27) before any header is built; every printer code below
        ' is that character followed by a "|" code.
        Dim printCMD As New VB6.FixedLengthString(1)

        ' Captured once at entry, so the footer shows when building began, in the culture's
        ' general short date and time pattern.
        Dim timeNow As String = Format(Now, "g")
        Dim employeeName As String
        Dim status As String
        Dim order_header As String = ""
        Dim table_info As String = ""
        Dim order_section As String
        Dim footer As String = ""
        Dim bill_header As String
        Dim notes As String
        Dim orderNum As String
        Dim orderNumLine As String
        Dim tempString As String
        Dim highPriority As Integer
        ' Sums item quantities across both passes; the second pass reads it to tell whether the
        ' first pass printed anything.
        Dim itemCount As Integer = 0
        Dim tempPrice As String

        Dim customerID As Integer
        Dim customerName As String = ""
        Dim address As String = ""
        Dim phone As String = ""
        Dim addressID As Integer
        Dim deliveryTime As String
        Dim temp As String
        Dim tempMod As String
        Dim quantity As Integer
        Dim temp_num_space As String
        '
        'Printer settings
        '
        mSQL = "SELECT receipt_size FROM settings_pos"
        ' A receipt_size of 1 to 4 picks "|1C" to "|4C"; any other value leaves char_size Nothing,
        ' which concatenates as an empty string, so no size code is sent. Each ElseIf reruns the
        ' query, so this can take up to four round trips.
        If mQuery.SelectInteger(mSQL, 0) = 1 Then
            char_size = "|1C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 2 Then
            char_size = "|2C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 3 Then
            char_size = "|3C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 4 Then
            char_size = "|4C"
        End If
        ' This must be set before red and every header are built, since they all embed
        ' printCMD.Value.
        printCMD.Value = Chr(27)
        mSQL = "SELECT kitchen_red FROM settings_pos"
        If mQuery.SelectString(mSQL, 0) = "Y" Then
            ' red is assigned on both branches on every call, so a value from an earlier call
            ' never carries over; it prefixes the title, separators, modifier lines and the total.
            red = printCMD.Value & "|rC"
        Else
            red = ""
        End If

        ' MySQL decrypts first and last name with the configured key and joins them with a space;
        ' the result prints as Server or Employee.
        mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ',AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) " & _
               "AS name FROM employees WHERE employee_id = '" & employeeID & "'"
        employeeName = mQuery.SelectString(mSQL, 0)

        ' A method code not listed here leaves order_header empty, so the ticket has no order-type
        ' title.
        Select Case method
            Case "D" 'Dinein
                order_header = red & printCMD.Value & char_size & "Dine In Order" & printCMD.Value & "|N"
            Case "T" 'Takeout
                mSQL = "SELECT customer_id, ready_date FROM orders_pending WHERE id = " & orderID
                customerID = mQuery.SelectInteger(mSQL, 0)
                ' ready_date is read as fixed-position text: characters 5-6, 7-8, 1-4, 9-10 and
                ' 11-12 are rearranged, so "ABCDEFGHIJKL" prints as "EF/GH/ABCD IJ:KL". The query
                ' runs once per Mid call.
                deliveryTime = Mid(mQuery.SelectString(mSQL, 1), 5, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 7, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 1, 4) & " " & Mid(mQuery.SelectString(mSQL, 1), 9, 2) & ":" & Mid(mQuery.SelectString(mSQL, 1), 11, 2)
                mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'),' ',AES_DECRYPT(lname,'" & My.Settings.aesKey & "')), AES_DECRYPT(phone,'" & My.Settings.aesKey & "') " & _
                       "FROM customers WHERE customer_id = " & customerID
                customerName = mQuery.SelectString(mSQL, 0)
                phone = mQuery.SelectString(mSQL, 1)
                order_header = red & printCMD.Value & char_size & "Takeout Order" & printCMD.Value & "|N" & vbCrLf & _
                               printCMD.Value & "|N" & customerName & vbCrLf & phone & vbCrLf & _
                               vbCrLf & "Order should be ready at: " & deliveryTime
            Case "V" 'Delivery
                mSQL = "SELECT customer_id, ready_date, address_id FROM orders_pending WHERE id = " & orderID
                customerID = mQuery.SelectInteger(mSQL, 0)
                ' address_id is the third column of the same row and keys the address lookup
                ' below.
                addressID = mQuery.SelectInteger(mSQL, 2)
                deliveryTime = Mid(mQuery.SelectString(mSQL, 1), 5, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 7, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 1, 4) & " " & Mid(mQuery.SelectString(mSQL, 1), 9, 2) & ":" & Mid(mQuery.SelectString(mSQL, 1), 11, 2)
                mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'),' ',AES_DECRYPT(lname,'" & My.Settings.aesKey & "')), AES_DECRYPT(phone,'" & My.Settings.aesKey & "') " & _
                       "FROM customers WHERE customer_id = " & customerID
                customerName = mQuery.SelectString(mSQL, 0)
                phone = mQuery.SelectString(mSQL, 1)
                mSQL = "SELECT CONCAT(AES_DECRYPT(address1,'" & My.Settings.aesKey & "'),' ',AES_DECRYPT(address2,'" & My.Settings.aesKey & "')), " & _
                       "CONCAT(city,', ',state,' ',zipcode) " & _
                       "FROM customers_addresses WHERE address_id = " & addressID
                ' The two address lines print one above the other: the joined street lines, then
                ' city, state and zip.
                address = mQuery.SelectString(mSQL, 0) & vbCrLf & mQuery.SelectString(mSQL, 1)
                order_header = red & printCMD.Value & char_size & "Delivery Order" & printCMD.Value & "|N" & vbCrLf & _
                               printCMD.Value & "|N" & customerName & vbCrLf & phone & vbCrLf & address & vbCrLf & _
                               "Order should be ready at: " & deliveryTime
            Case "L" 'Table Service
                order_header = red & printCMD.Value & char_size & "Table Service Order" & printCMD.Value & "|N"
            Case "B" 'Bar
                order_header = red & printCMD.Value & char_size & "Bar Order" & printCMD.Value & "|N"
            Case "F" 'Forhere
                order_header = red & printCMD.Value & char_size & "For Here" & printCMD.Value & "|N"
            Case "G" 'ToGo
                order_header = red & printCMD.Value & char_size & "To Go" & printCMD.Value & "|N"
            Case "U" 'Drive thru
                order_header = red & printCMD.Value & char_size & "Drive Thru" & printCMD.Value & "|N"
        End Select
        '
        'Check if order is paid
        '
        bill_header = ""
        ' The banner needs at least one ticket and no unpaid ticket; an order with no tickets gets
        ' no banner.
        mSQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID
        If mQuery.NumRows(mSQL) > 0 Then
            mSQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID & " AND paid = 'N'"
            If mQuery.NumRows(mSQL) = 0 Then
                bill_header = printCMD.Value & "|cA" & "*** PAID ***" & vbCrLf & printCMD.Value & "|N"
            End If
        End If
        '
        'Set Order number
        '
        notes = ""
        orderNumLine = ""
        mSQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
        ' order_num is used when set; otherwise the last two digits of orderID are used, so 1234
        ' gives "34" and 7 gives "7".
        If mQuery.SelectString(mSQL, 0) <> "" Then
            orderNum = mQuery.SelectString(mSQL, 0)
        Else
            orderNum = Right(orderID, 2)
        End If
        ' Prefix letters: D and F give F, T and G give T, L gives S, B gives B, V gives D; U and
        ' unknown codes get no letter, so takeout "34" becomes "T34".
        Select Case method
            Case "D", "F"
                orderNum = "F" & orderNum
            Case "T", "G"
                orderNum = "T" & orderNum
            Case "L"
                orderNum = "S" & orderNum
            Case "B"
                orderNum = "B" & orderNum
            Case "V"
                orderNum = "D" & orderNum
        End Select
        orderNumLine = "Order Number: " & printCMD.Value & "|4C" & orderNum & printCMD.Value & "|N" & vbCrLf
        '
        'Table and server information
        '
        If Not tableID = 0 And method = "L" Then
            Dim numGuests As String
            numGuests = ""
            ' The guest count line is added only when the numGuests setting is "Y"; otherwise
            ' numGuests stays empty.
            If mQuery.GetSetting("numGuests") = "Y" Then
                mSQL = "SELECT numGuests FROM tables_info WHERE table_id = '" & tableID & "'"
                numGuests = "Number of Guests: " & printCMD.Value & "|3C" & mQuery.SelectInteger(mSQL, 0) & vbCrLf
            End If
            mSQL = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
            table_info = printCMD.Value & "|NTable #: " & printCMD.Value & char_size & printCMD.Value & "|bC" & mQuery.SelectString(mSQL, 0) & vbCrLf & vbCrLf & _
                         printCMD.Value & "|NServer: " & employeeName & vbCrLf & numGuests & vbCrLf
        Else
            table_info = table_info & printCMD.Value & "|NEmployee: " & employeeName & vbCrLf & vbCrLf
        End If

        ' Top-to-bottom order on the ticket: station name, kitchenID, paid banner, order number,
        ' order-type header, then table or employee lines.
        order_section = printCMD.Value & "|cA" & printCMD.Value & "|bCStation: " & stationName & vbCrLf & _
                        printCMD.Value & "|4C#" & kitchenID & vbCrLf & vbCrLf & printCMD.Value & "|N" & _
                        bill_header & orderNumLine & order_header & vbCrLf & table_info

        ' The training banner is chosen by matching text in the connection string, not by any
        ' setting or argument.
        If InStr(mConnString, "melratra_trainer") <> 0 Then
            order_section = order_section & vbCrLf & printCMD.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & printCMD.Value & "|N"
        End If
        '
        'Check if order has already been edited
        '
        'sendKitchen boolean is used only when reprinting kitchen tickets from the kitchen ticket control screen
        If sendKitchen = True Then
            ' status is an SQL fragment inserted into every pending_order query below, so it
            ' limits both item lines and the rows whose modifiers print. Rows already set to 'Y'
            ' never match, which is how marking stops a reprint.
            status = "(printed = 'W' OR printed = 'X')"
        Else
            status = "(printed = 'N' OR printed = 'E' or printed = 'W' OR printed = 'X')"
        End If
        '
        'Print classify
        '
        If classify <> "" Then
            ' classify is appended with no line break after it; the next item line begins with its
            ' own vbCrLf.
            order_section = order_section & printCMD.Value & "|cA" & printCMD.Value & "|4C" & classify
        End If
        '
        'Print Order
        '
        highPriority = 0
        ' The first pass lists open items, grouped by unique_id so each pending row gets its own
        ' line. With no ORDER BY, priority separators follow the order in which rows come back.
        mSQL = "SELECT SUM(quantity), item_name, itemID, printed, print_priority, printer1, printer2, price, unique_id " & _
               "FROM pending_order " & _
               "WHERE id = '" & orderID & "' AND " & status & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "') AND item_id = 0 GROUP BY unique_id"
        Try
            ' mConn, mCommand and mReader are class fields; they are replaced here and again in
            ' the second pass.
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader
            ' When neither open nor regular items match, an empty string is returned at once and
            ' the header built so far is discarded.
            If mReader.HasRows = False And mQuery.NumRows("SELECT null FROM pending_order WHERE id = '" & orderID & "' AND " & status & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "') AND itemID <> 0") = 0 Then
                'No items in order
                order_section = ""
                mReader.Close()
                mConn.Close()
                mConn.Dispose()
                'Send receipt back to printer
                CreateKitchenReceiptByQty = order_section
                Exit Function
            End If
            ' Each row gets its padding, optional "CI - " prefix and price, a name, a length cap,
            ' a priority separator, an edited flag, the line itself, a count, printed marking,
            ' then modifiers. The second pass repeats this body.
            Do While mReader.Read

                'temp will add spaces to line up item description
                quantity = CInt(mReader.GetValue(0))
                ' Padding keeps names lined up for one- and two-digit quantities: 2 becomes "2"
                ' plus four spaces, and 12 becomes "12" plus three spaces.
                If mReader.GetValue(0) > 9 Then
                    temp_num_space = "   "
                Else
                    temp_num_space = "    "
                End If
                tempString = ""
                'Check if open item
                If mReader.GetValue(2) = 0 Then
                    ' The "CI - " prefix and the price below apply only when itemID is 0.
                    tempString = "CI - "
                End If

                'Check if price is there
                tempPrice = ""
                If mReader.GetValue(2) = 0 Then
                    tempPrice = Format(mReader.GetDecimal(7), "c")
                End If

                ' The menu abbreviation is preferred; the stored item_name is used when item_abb
                ' is empty.
                temp = "SELECT item_abb FROM menu_items WHERE item_id = '" & MySqlHelper.EscapeString(mReader.GetValue(2).ToString()) & "'"
                If mQuery.SelectString(temp, 0) <> "" Then
                    tempString = tempString & mReader.GetValue(0) & temp_num_space & mQuery.SelectString(temp, 0) & " " & tempPrice
                Else
                    tempString = tempString & mReader.GetValue(0) & temp_num_space & mReader.GetString(1) & " " & tempPrice
                End If
                ' A line over 32 characters is cut to its first 31; one of exactly 32 is kept
                ' whole.
                If tempString.Length > 32 Then
                    tempString = tempString.Substring(0, 31)
                End If
                'Separate out first priority
                If mReader.GetValue(4) <> highPriority And highPriority <> 0 Then
                    ' A dashed line goes in when print_priority changes from an earlier nonzero
                    ' value, so priorities 1, 1, 2 give one separator before the third line; the
                    ' first row never gets one because highPriority starts at 0.
                    order_section = order_section & vbCrLf & printCMD.Value & "|N" & red & printCMD.Value & "|cA" & "------------------------------" & vbCrLf
                End If
                ' Remembers this row's priority so the next row can be compared with it.
                highPriority = mReader.GetValue(4)
                If mReader.GetString(3) = "E" Or mReader.GetString(3) = "X" Then
                    ' Rows whose printed flag is 'E' or 'X' get this marker above their line.
                    order_section = order_section & printCMD.Value & "|N" & " ***** EDITED ITEM ***** " & vbCrLf
                End If
                order_section = order_section & vbCrLf & printCMD.Value & "|N" & printCMD.Value & char_size & printCMD.Value & "|bC" & tempString & printCMD.Value & "|N" & vbCrLf
                ' quantity is the summed value for the line, so the station total counts portions,
                ' not lines.
                itemCount = itemCount + quantity

                'Mark as being printed
                If mReader.GetValue(5) = 0 Or mReader.GetValue(6) = 0 Then
                    'Mark as printed on first station of two because this item belongs to both
                    mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & mReader.GetValue(8) & "'"
                    ' When either printer column is 0, the row is set to 'Y' at once. Otherwise it
                    ' is set only when both printer IDs are at most stationID. With printer1 = 2
                    ' and printer2 = 5, station 2 leaves it unprinted so station 5 still matches
                    ' it, and station 5 then sets 'Y'.
                    mQuery.NonQuery(mSQL)
                ElseIf mReader.GetValue(5) <= stationID And mReader.GetValue(6) <= stationID Then
                    'Mark as printed on second of the two stations 
                    mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & mReader.GetValue(8) & "'"
                    mQuery.NonQuery(mSQL)
                End If

                ' This fetches the pending row of this open item for this station, so its
                ' modifiers print under its line.
                mSQL = "SELECT unique_id, quantity FROM pending_order WHERE id = '" & orderID & "' AND " & status & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "') AND unique_id = '" & mReader.GetValue(8) & "'"
                ' A second connection is needed because mReader still holds mConn open, and a
                ' MySqlConnection allows only one open reader at a time.
                Dim tConn As New MySqlConnection(mConnString)
                Try
                    tConn.Open()
                    Dim tCMD As New MySqlCommand(mSQL, tConn)
                    Dim tRD As MySqlDataReader
                    tRD = tCMD.ExecuteReader
                    ' Each matched pending row is marked with the same two-station rule as the
                    ' outer row, then its modifiers are listed.
                    Do While tRD.Read

                        'Update kitchen so items don't print again
                        If mReader.GetValue(5) = 0 Or mReader.GetValue(6) = 0 Then
                            'Mark as printed on first station of two because this item belongs to both
                            mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & tRD.GetValue(0) & "'"
                            mQuery.NonQuery(mSQL)
                        ElseIf mReader.GetValue(5) <= stationID And mReader.GetValue(6) <= stationID Then
                            'Mark as printed on second of the two stations 
                            mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & tRD.GetValue(0) & "'"
                            mQuery.NonQuery(mSQL)
                        End If

                        ' A third connection is opened per row for the same reason, because tRD is
                        ' still open on tConn.
                        Dim cConn As MySqlConnection
                        cConn = New MySqlConnection(mConnString)
                        mSQL = "SELECT option_name, modifier, qty_mod, optionID, price FROM pending_options WHERE unique_id = '" & tRD.GetValue(0) & "' ORDER BY option_name, modifier DESC"
                        ' itemNum1 is this row's quantity; it prints on the first modifier line
                        ' only and is then cleared.
                        Dim itemNum1 = tRD.GetValue(1)
                        Dim tR As MySqlDataReader
                        Try
                            cConn.Open()
                            Dim tC As New MySqlCommand(mSQL, cConn)
                            tR = tC.ExecuteReader
                            Do While tR.Read

                                'tempMod is the modifier used
                                tempMod = tR.GetString(1)
                                ' Non-empty modifiers are wrapped in dashes, so "NO" prints as
                                ' "-NO-".
                                If tempMod <> "" Then
                                    tempMod = "-" & tempMod & "-"
                                End If
                                ' A nonzero qty_mod is added after the modifier text, followed by
                                ' a space.
                                If tR.GetValue(2) <> 0 Then
                                    tempMod = tempMod & tR.GetString(2) & " "
                                End If

                                'Check if price is there
                                tempPrice = ""
                                ' A price is shown only for options whose optionID is 0.
                                If tR.GetValue(3) = 0 Then
                                    tempPrice = Format(tR.GetDecimal(4), "c")
                                End If

                                ' Len is taken on the quantity's text: "12" gets two spaces, "3"
                                ' gets three, and the cleared value on later lines also gets
                                ' three.
                                If Len(itemNum1) > 1 Then
                                    temp_num_space = "  "
                                ElseIf Len(itemNum1) = 1 Then
                                    temp_num_space = "   "
                                ElseIf Len(itemNum1) = 0 Then
                                    temp_num_space = "   "
                                End If
                                ' With quantity 3, modifier "NO" and option "Onion", the first
                                ' line reads four spaces, "3", three spaces, "-NO- Onion ", around
                                ' the size codes; later options of the row print blanks where the
                                ' quantity was.
                                order_section = order_section & red & "    " & printCMD.Value & char_size & itemNum1 & temp_num_space & _
                                        printCMD.Value & char_size & tempMod & " " & tR.GetString(0) & " " & tempPrice & vbCrLf
                                itemNum1 = ""
                            Loop
                            tR.Close()
                            cConn.Close()
                            cConn.Dispose()
                        Catch myerror As MySqlException
                            cConn.Dispose()
                            ' A failure here is logged and skips only this row's remaining
                            ' modifiers; the outer loops continue.
                            ErrorLog.AppEventLog(myerror, "")
                        End Try
                    Loop
                    tRD.Close()
                    tCMD.Dispose()
                    tConn.Close()
                    tConn.Dispose()
                Catch myerror As MySqlException
                    tConn.Dispose()
                    ' A failure here is logged, and only the modifiers of the current item line
                    ' are lost.
                    ErrorLog.AppEventLog(myerror, "")
                End Try
            Loop
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch myerror As MySqlException
            mConn.Dispose()
            ' A failure in the first pass is logged, and building continues into the second pass
            ' with whatever text was already added.
            ErrorLog.AppEventLog(myerror, "")
        End Try

        '
        'Print all items that need to be cut
        '
        highPriority = 0
        ' The second pass merges menu items by itemID and sorts them by print_priority, so rows of
        ' the same item with quantities 1 and 2 print as one line with 3.
        mSQL = "SELECT SUM(quantity), item_name, itemID, printed, print_priority, printer1, printer2, price, unique_id " & _
               "FROM pending_order " & _
               "WHERE id = '" & orderID & "' AND " & status & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "') AND itemID <> 0 " & _
               "GROUP BY itemID ORDER BY print_priority"
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader
            ' The ticket is dropped only when this pass is empty and the first pass added no
            ' quantity, so a station with only open items still prints.
            If mReader.HasRows = False And itemCount = 0 Then
                'No items in order
                order_section = ""
                mReader.Close()
                mConn.Close()
                mConn.Dispose()
                'Send receipt back to printer
                CreateKitchenReceiptByQty = order_section
                Exit Function
            End If
            Do While mReader.Read

                'temp will add spaces to line up item description
                quantity = CInt(mReader.GetValue(0))
                If mReader.GetValue(0) > 9 Then
                    temp_num_space = "   "
                Else
                    temp_num_space = "    "
                End If
                tempString = ""
                'Check if open item
                If mReader.GetValue(2) = 0 Then
                    tempString = "CI - "
                End If

                'Check if price is there
                tempPrice = ""
                If mReader.GetValue(2) = 0 Then
                    tempPrice = Format(mReader.GetDecimal(7), "c")
                End If

                temp = "SELECT item_abb FROM menu_items WHERE item_id = '" & MySqlHelper.EscapeString(mReader.GetValue(2).ToString()) & "'"
                If mQuery.SelectString(temp, 0) <> "" Then
                    tempString = tempString & mReader.GetValue(0) & temp_num_space & mQuery.SelectString(temp, 0) & " " & tempPrice
                Else
                    tempString = tempString & mReader.GetValue(0) & temp_num_space & mReader.GetString(1) & " " & tempPrice
                End If
                If tempString.Length > 32 Then
                    tempString = tempString.Substring(0, 31)
                End If
                'Separate out first priority
                If mReader.GetValue(4) <> highPriority And highPriority <> 0 Then
                    order_section = order_section & vbCrLf & printCMD.Value & "|N" & red & printCMD.Value & "|cA" & "------------------------------" & vbCrLf
                End If
                highPriority = mReader.GetValue(4)
                If mReader.GetString(3) = "E" Or mReader.GetString(3) = "X" Then
                    order_section = order_section & printCMD.Value & "|N" & " ***** EDITED ITEM ***** " & vbCrLf
                End If
                order_section = order_section & vbCrLf & printCMD.Value & "|N" & printCMD.Value & char_size & printCMD.Value & "|bC" & tempString & printCMD.Value & "|N" & vbCrLf
                itemCount = itemCount + quantity

                'Mark as being printed
                If mReader.GetValue(5) = 0 Or mReader.GetValue(6) = 0 Then
                    'Mark as printed on first station of two because this item belongs to both
                    mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & mReader.GetValue(8) & "'"
                    mQuery.NonQuery(mSQL)
                ElseIf mReader.GetValue(5) <= stationID And mReader.GetValue(6) <= stationID Then
                    'Mark as printed on second of the two stations 
                    mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & mReader.GetValue(8) & "'"
                    mQuery.NonQuery(mSQL)
                End If

                ' This fetches every matching row of the merged menu item, so each row's modifiers
                ' print under the one merged line, each set led by that row's own quantity.
                mSQL = "SELECT unique_id, quantity FROM pending_order WHERE id = '" & orderID & "' AND " & status & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "') AND itemID = '" & mReader.GetValue(2) & "'"
                Dim tConn As New MySqlConnection(mConnString)
                Try
                    tConn.Open()
                    Dim tCMD As New MySqlCommand(mSQL, tConn)
                    Dim tRD As MySqlDataReader
                    tRD = tCMD.ExecuteReader
                    Do While tRD.Read

                        'Update kitchen so items don't print again
                        If mReader.GetValue(5) = 0 Or mReader.GetValue(6) = 0 Then
                            'Mark as printed on first station of two because this item belongs to both
                            mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & tRD.GetValue(0) & "'"
                            mQuery.NonQuery(mSQL)
                        ElseIf mReader.GetValue(5) <= stationID And mReader.GetValue(6) <= stationID Then
                            'Mark as printed on second of the two stations 
                            mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & tRD.GetValue(0) & "'"
                            mQuery.NonQuery(mSQL)
                        End If

                        Dim cConn As MySqlConnection
                        cConn = New MySqlConnection(mConnString)
                        mSQL = "SELECT option_name, modifier, qty_mod, optionID, price FROM pending_options WHERE unique_id = '" & tRD.GetValue(0) & "' ORDER BY option_name, modifier DESC"
                        Dim itemNum1 = tRD.GetValue(1)
                        Dim tR As MySqlDataReader
                        Try
                            cConn.Open()
                            Dim tC As New MySqlCommand(mSQL, cConn)
                            tR = tC.ExecuteReader
                            Do While tR.Read

                                'tempMod is the modifier used
                                tempMod = tR.GetString(1)
                                If tempMod <> "" Then
                                    tempMod = "-" & tempMod & "-"
                                End If
                                If tR.GetValue(2) <> 0 Then
                                    tempMod = tempMod & tR.GetString(2) & " "
                                End If

                                'Check if price is there
                                tempPrice = ""
                                If tR.GetValue(3) = 0 Then
                                    tempPrice = Format(tR.GetDecimal(4), "c")
                                End If

                                If Len(itemNum1) > 1 Then
                                    temp_num_space = "  "
                                ElseIf Len(itemNum1) = 1 Then
                                    temp_num_space = "   "
                                ElseIf Len(itemNum1) = 0 Then
                                    temp_num_space = "   "
                                End If
                                order_section = order_section & red & "    " & printCMD.Value & char_size & itemNum1 & temp_num_space & _
                                        printCMD.Value & char_size & tempMod & " " & tR.GetString(0) & " " & tempPrice & vbCrLf
                                itemNum1 = ""
                            Loop
                            tR.Close()
                            cConn.Close()
                            cConn.Dispose()
                        Catch myerror As MySqlException
                            cConn.Dispose()
                            ErrorLog.AppEventLog(myerror, "")
                        End Try
                    Loop
                    tRD.Close()
                    tCMD.Dispose()
                    tConn.Close()
                    tConn.Dispose()
                Catch myerror As MySqlException
                    tConn.Dispose()
                    ErrorLog.AppEventLog(myerror, "")
                End Try
            Loop
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch myerror As MySqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(myerror, "")
        End Try

        ' Station Items is the count gathered in both passes; Total Items is the caller's
        ' totalItems and is not computed here.
        order_section = order_section & printCMD.Value & "|N" & vbCrLf & vbCrLf & _
                        "Station Items: " & printCMD.Value & "|bC" & itemCount & printCMD.Value & "|N" & vbCrLf & _
                        "Total Items: " & printCMD.Value & "|bC" & red & totalItems & printCMD.Value & "|N" & vbCrLf & vbCrLf & _
                        "Term: " & terminal & vbCrLf & timeNow

        ' Order notes come from the orders table and are added only when non-empty.
        mSQL = "SELECT notes FROM orders WHERE order_id = " & orderID
        If mQuery.SelectString(mSQL, 0) <> "" Then
            order_section = order_section & vbCrLf & vbCrLf & "Order Notes: " & vbCrLf & mQuery.SelectString(mSQL, 0)
        End If

        ' When kitchen_cut is True the ticket ends with the "|fP" code; otherwise it ends with ten
        ' line breaks.
        If My.Settings.kitchen_cut = True Then
            order_section = order_section & vbCrLf & printCMD.Value & "|fP"
        Else
            order_section = order_section & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
        End If

        'Send receipt back to printer
        CreateKitchenReceiptByQty = order_section
        ' The finished string goes back to the caller, which sends it to the printer.
        Exit Function
    End Function

End Class
