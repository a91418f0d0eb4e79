' Builds the text of one kitchen-station ticket for an order as a single string of printer control
' sequences and plain text. It reads settings, employee, customer, table and item rows through the
' shared query helper and readers. The header comes first: station, paid banner, order number,
' order-type title, then table or employee details. Item lines follow in one of two layouts chosen
' by the kitchen_group setting: grouped by seat with summed quantities, or one row at a time with
' appetiser and entree headings. As pending_order rows are emitted their printed flag may be set
' to 'Y', so a later call for the same station finds fewer rows. The shared members mSQL, mConn,
' mReader, mCommand and red are overwritten along the way, and the function returns an empty
' string when the item query finds nothing to print.
Imports Microsoft.VisualBasic.Compatibility
Imports MySql.Data.MySqlClient

Partial Public Class Orders
    ''' <summary>
    ''' Returns the finished ticket text rather than printing it; method is a one-letter order-type
    ''' code, sendKitchen narrows which printed states are picked up, classify adds a centred
    ''' heading above the items, and kitchenID is printed after a '#' under the station name.
    ''' </summary>
    Public Function CreateKitchenReceiptBySeat(restaurantName As String, chars As Integer, orderID As Integer, method As String, stationID As Integer, stationName As String, _
                                               employeeID As Integer, terminal As String, kitchenID As Integer, totalItems As Integer, Optional invoiceID As String = "0", _
                                               Optional tableID As Integer = 0, Optional sendKitchen As Boolean = False, Optional classify As String = "")
        Dim columnWidth As String
        Dim name As String
        Dim esc As New VB6.FixedLengthString(1)
        Dim kitchenTitle As String
        Dim vOrderNum As String
        Dim seatNum As String
        Dim tempSeat As Integer
        Dim strCreated As String = ""
        Dim finalString As String
        Dim iteminfo As String
        Dim printChk As String
        Dim itemAuthor As String
        Dim abbSQL As String
        ' Captured once at the start, using the "g" format (short date and short time for the
        ' current culture), and printed at the foot of the ticket.
        Dim kitchenClass As String = Format(Now, "g")
        Dim itemCount As Integer
        Dim nSpace As String
        Dim qtyText As Integer
        Dim descText As String

        kitchenTitle = ""
        finalString = ""
        itemCount = 0

        'setup receipt size
        mSQL = "SELECT receipt_size FROM settings_pos"
        ' The setting is queried again for each branch; a receipt_size of 3, for example, gives
        ' "|3C", which is later placed after ESC before the title and each item line.
        If mQuery.SelectInteger(mSQL, 0) = 1 Then
            columnWidth = "|1C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 2 Then
            columnWidth = "|2C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 3 Then
            columnWidth = "|3C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 4 Then
            columnWidth = "|4C"
        End If

        ' Every control sequence in the ticket starts with this ESC character (code 27) followed
        ' by a pipe code.
        esc.Value = Chr(27)
        mSQL = "SELECT kitchen_red FROM settings_pos"
        ' red is a shared class member; when the kitchen_red setting is 'Y' it is put before the
        ' title, every option line and the total item count, otherwise it adds nothing.
        If mQuery.SelectString(mSQL, 0) = "Y" Then
            red = esc.Value & "|rC"
        Else
            red = ""
        End If

        'get employee name
        mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ',AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM employees WHERE employee_id = '" & _
               employeeID & "'"
        ' The name is decrypted with AES_DECRYPT using the key from application settings, and is
        ' printed as "Server" for table service or as "Employee" otherwise.
        name = mQuery.SelectString(mSQL, 0)

        'setup order tag per type
        Select Case method
            ' Each order-type code picks its title; a code not listed here leaves kitchenTitle
            ' empty, so the ticket simply has no type heading.
            Case "D"
                kitchenTitle = red & esc.Value & columnWidth & "Dine In Order" & esc.Value & "|N"
            Case "T"
                mSQL = "SELECT customer_id, ready_date FROM orders_pending WHERE id = " & orderID
                Dim custID As Integer = mQuery.SelectInteger(mSQL, 0)
                ' ready_date is cut by character position: 1–4 are used as the year, 5–6 as month,
                ' 7–8 as day, 9–10 as hour and 11–12 as minute, then rebuilt as month/day/year
                ' hour:minute.
                Dim strreadyDate As String = Mid(mQuery.SelectString(mSQL, 1), 5, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 7, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 1, 4) & " " & _
                            Mid(mQuery.SelectString(mSQL, 1), 9, 2) & ":" & Mid(mQuery.SelectString(mSQL, 1), 11, 2)
                mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'),' ',AES_DECRYPT(lname,'" & My.Settings.aesKey & "')), AES_DECRYPT(phone,'" & My.Settings.aesKey & _
                                "') FROM customers WHERE customer_id = " & custID
                Dim custName As String = mQuery.SelectString(mSQL, 0)
                Dim phone As String = mQuery.SelectString(mSQL, 1)

                ' A takeout title adds the customer name, phone and the ready time on their own
                ' lines below the heading.
                kitchenTitle = red & esc.Value & columnWidth & "Takeout Order" & esc.Value & "|N" & vbNewLine & esc.Value & "|N" & custName & vbNewLine & phone & vbNewLine & vbNewLine & _
                               "Order should be ready at: " & strreadyDate
            Case "V"
                mSQL = "SELECT customer_id, ready_date, address_id FROM orders_pending WHERE id = " & orderID
                Dim custID As Integer = mQuery.SelectInteger(mSQL, 0)
                Dim addressID As Integer = mQuery.SelectInteger(mSQL, 2)
                Dim strreadyDate As String = Mid(mQuery.SelectString(mSQL, 1), 5, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 7, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 1, 4) & " " & _
                            Mid(mQuery.SelectString(mSQL, 1), 9, 2) & ":" & Mid(mQuery.SelectString(mSQL, 1), 11, 2)
                mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'),' ',AES_DECRYPT(lname,'" & My.Settings.aesKey & "')), AES_DECRYPT(phone,'" & My.Settings.aesKey & _
                                "') FROM customers WHERE customer_id = " & custID
                Dim custName As String = mQuery.SelectString(mSQL, 0)
                Dim phone As String = mQuery.SelectString(mSQL, 1)
                mSQL = "SELECT CONCAT(AES_DECRYPT(address1,'" & My.Settings.aesKey & "'),' ',AES_DECRYPT(address2,'" & My.Settings.aesKey & _
                                "')), CONCAT(city,', ',state,' ',zipcode) FROM customers_addresses WHERE address_id = " & addressID
                ' Delivery shows two address lines: the decrypted address1 and address2 joined by
                ' a space, then city, state and zip.
                Dim address As String = mQuery.SelectString(mSQL, 0) & vbNewLine & mQuery.SelectString(mSQL, 1)

                kitchenTitle = red & esc.Value & columnWidth & "Delivery Order" & esc.Value & "|N" & vbNewLine & esc.Value & "|N" & custName & vbNewLine & phone & vbNewLine & address & _
                                vbNewLine & "Order should be ready at: " & strreadyDate
            Case "L"
                kitchenTitle = red & esc.Value & columnWidth & "Table Service Order" & esc.Value & "|N"
            Case "B"
                kitchenTitle = red & esc.Value & columnWidth & "Bar Order" & esc.Value & "|N"
            Case "F"
                kitchenTitle = red & esc.Value & columnWidth & "For Here" & esc.Value & "|N"
            Case "G"
                kitchenTitle = red & esc.Value & columnWidth & "To Go" & esc.Value & "|N"
            Case "U"
                kitchenTitle = red & esc.Value & columnWidth & "Drive Thru" & esc.Value & "|N"
        End Select

        'check if order paid
        printChk = ""
        mSQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID
        ' The banner needs at least one ticket and no unpaid ones: an order with no tickets gets
        ' no banner, and one with two tickets where one is still 'N' gets none either.
        If mQuery.NumRows(mSQL) > 0 Then
            mSQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID & " AND paid = 'N'"
            If mQuery.NumRows(mSQL) = 0 Then
                printChk = esc.Value & "|cA*** PAID ***" & vbNewLine & esc.Value & "|N"
            End If
        End If

        vOrderNum = ""
        seatNum = ""
        'Order Number
        mSQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
        ' When order_num is empty the last two digits of the ID are used, so order 1234 becomes
        ' "34", and with method "T" it becomes "T34".
        If Not mQuery.SelectString(mSQL, 0) = "" Then
            vOrderNum = mQuery.SelectString(mSQL, 0)
        Else
            vOrderNum = Right(CStr(orderID), 2)
        End If

        'order number prefix per type
        Select Case method
            ' D and F share the "F" prefix, T and G share "T", and V gets "D"; "U" has no case
            ' here and keeps the bare number.
            Case "D", "F"
                vOrderNum = "F" & vOrderNum
            Case "T", "G"
                vOrderNum = "T" & vOrderNum
            Case "L"
                vOrderNum = "S" & vOrderNum
            Case "B"
                vOrderNum = "B" & vOrderNum
            Case "V"
                vOrderNum = "D" & vOrderNum
        End Select
        ' Despite its name, seatNum holds the order-number line printed near the top of the
        ' ticket.
        seatNum = "Order Number: " & esc.Value & "|4C" & vOrderNum & esc.Value & "|N" & vbNewLine

        'table service
        If tableID <> 0 And method = "L" Then
            Dim seatertxt As String = ""
            ' The guest-count line is added only when the numGuests setting is 'Y'; otherwise
            ' seatertxt stays empty and only the blank line follows the server.
            If mQuery.GetSetting("numGuests") = "Y" Then
                mSQL = "SELECT numGuests FROM tables_info WHERE table_id = '" & tableID & "'"
                seatertxt = "Number of Guests: " & esc.Value & "|3C" & CStr(mQuery.SelectInteger(mSQL, 0)) & vbNewLine
            End If
            mSQL = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
            strCreated = esc.Value & "|NTable #: " & esc.Value & columnWidth & esc.Value & "|bC" & mQuery.SelectString(mSQL, 0) & vbNewLine & vbNewLine & _
                   esc.Value & "|NServer: " & name & vbNewLine & seatertxt & vbNewLine
        Else
            strCreated &= esc.Value & "|NEmployee: " & name & vbNewLine & vbNewLine
        End If

        ' Fixes the header order: station name, kitchen number, paid banner, order number,
        ' order-type title, then the table or employee block.
        finalString = esc.Value & "|cA" & esc.Value & "|bCStation: " & stationName & vbNewLine & _
                 esc.Value & "|4C#" & CStr(kitchenID) & vbNewLine & vbNewLine & _
                 esc.Value & "|N" & printChk & seatNum & kitchenTitle & vbNewLine & strCreated

        'check if in training mode
        If InStr(mConnString, "melratra_trainer") <> 0 Then
            Dim train As String = vbNewLine & esc.Value & "|cA*** TRAINING MODE ***" & vbNewLine & vbNewLine & _
                                  esc.Value & "|N"
            finalString = finalString & train
        End If

        Dim myString As String = ""
        ' With sendKitchen only rows flagged 'W' or 'X' are picked up; otherwise 'N' and 'E' rows
        ' are included too. Rows already set to 'Y' are never selected.
        If sendKitchen Then
            myString = "(printed = 'W' OR printed = 'X')"
        Else
            myString = "(printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X')"
        End If

        'prints classification
        If Not classify = "" Then
            finalString = finalString & esc.Value & "|cA" & esc.Value & "|4C" & classify
        End If

        itemCount = 0
        tempSeat = 0

        ' Grouped layout: one query lists the distinct seats holding this station's items, then
        ' each seat's items are read with quantities summed per item.
        If mQuery.GetSetting("kitchen_group") = "Y" Then
            mSQL = "SELECT seat FROM pending_order WHERE id = '" & orderID.ToString & "' AND " & myString & " AND (printer1 = '" & stationID.ToString & _
                    "' OR printer2 = '" & stationID.ToString & " ') GROUP BY seat ORDER BY seat"
            Dim seatCom As MySqlCommand
            ' The seat list, the per-seat items, the unique rows and their options are each read
            ' on their own open reader, so each nested query gets its own connection while the
            ' outer reader stays open.
            Dim seatConn As New MySqlConnection(mConnString)
            Dim seatReader As MySqlDataReader
            Try
                seatConn.Open()
                seatCom = New MySqlCommand(mSQL, seatConn)
                seatReader = seatCom.ExecuteReader

                ' No seats means nothing for this station, so the connection is released and an
                ' empty ticket returned before any item text is built.
                If Not seatReader.HasRows Then
                    seatReader.Close()
                    seatCom.Dispose()
                    seatConn.Close()
                    seatConn.Dispose()
                    CreateKitchenReceiptBySeat = ""
                    Exit Function
                End If

                Do While seatReader.Read
                    ' Grouping by itemID with SUM(quantity) prints an item ordered several times
                    ' on one seat as a single line; column 0 is a placeholder null and the seat
                    ' value comes from the outer reader.
                    mSQL = "SELECT null, SUM(quantity), item_name, price, itemID, printed, print_priority, printer1, printer2, special_id, seat FROM pending_order WHERE id = '" & orderID & _
                    "' AND " & myString & " AND (printer1 = '" & stationID.ToString & "' OR printer2 = '" & stationID.ToString & "') AND seat = " & seatReader.GetValue(0) & " GROUP BY itemID ORDER BY print_priority"

                    Try
                        mConn.Open()
                        mCommand = New MySqlCommand(mSQL, mConn)
                        mReader = mCommand.ExecuteReader

                        ' Every seat comes from the same filter, but if a seat query still returns
                        ' no rows, that seat is skipped. The ticket is dropped and an empty string
                        ' returned only when no item has been added to it yet.
                        If Not mReader.HasRows Then
                            mReader.Close()
                            mConn.Close()
                            mConn.Dispose()
                            If itemCount = 0 Then
                                finalString = ""
                                seatReader.Close()
                                seatCom.Dispose()
                                seatConn.Close()
                                seatConn.Dispose()
                                CreateKitchenReceiptBySeat = finalString
                                Exit Function
                            End If
                            Continue Do
                        End If

                        Do While mReader.Read
                            ' In this layout qtyText is the summed quantity for the item on this
                            ' seat.
                            qtyText = mReader.GetValue(1)
                            ' The gap keeps names aligned: quantity 12 gives "12 " and quantity 3
                            ' gives "3  ", so both names start in the same column.
                            If qtyText > 9 Then
                                nSpace = " "
                            Else
                                nSpace = "  "
                            End If

                            iteminfo = ""

                            'change item desc to custom if custom item
                            If mReader.GetValue(4) = 0 Then
                                iteminfo = "CI - "
                            End If

                            'get item price
                            descText = ""
                            If mReader.GetValue(4) = 0 Then
                                descText = Format(mReader.GetDecimal(3), "c")
                            End If
                            'get item abb, use instead of the full name
                            abbSQL = "SELECT item_abb FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"
                            ' A non-empty abbreviation from menu_items replaces the item name; the
                            ' lookup runs twice when it is found.
                            If Not mQuery.SelectString(abbSQL, 0) = "" Then
                                iteminfo &= mReader.GetValue(1) & nSpace & mQuery.SelectString(abbSQL, 0) & " " & descText
                            Else
                                iteminfo &= mReader.GetValue(1) & nSpace & mReader.GetString(2) & " " & descText
                            End If

                            ' tempSeat starts at 0, so seat 0 items get no heading, while the
                            ' first item on seat 3 prints "SEAT #3" once.
                            If mReader.GetValue(10) <> tempSeat Then
                                finalString &= "-------- SEAT #" & mReader.GetValue(10) & " --------" & vbNewLine
                            End If
                            tempSeat = mReader.GetValue(10)

                            'if edited print edited item tag
                            If mReader.GetString(5) = "E" Or mReader.GetString(5) = "X" Then
                                finalString &= " ***** EDITED ITEM ***** " & vbNewLine
                            End If

                            'print items
                            finalString &= vbNewLine & _
                              esc.Value & "|N" & esc.Value & columnWidth & esc.Value & "|bC" & iteminfo & esc.Value & "|N" & vbNewLine

                            ' Station Items in the footer is the sum of printed quantities, not
                            ' the number of lines.
                            itemCount = itemCount + qtyText

                            Dim optionReader As MySqlDataReader
                            Dim optionCom As MySqlCommand
                            Dim optionConn As New MySqlConnection(mConnString)
                            Dim tempUniqueID As Integer = 0

                            ' Reads back the individual rows behind the grouped line, so each
                            ' row's options can be printed and each row marked as printed.
                            mSQL = "SELECT unique_id, quantity FROM pending_order WHERE id = " & orderID & " AND " & myString & " AND " & _
                                   "(printer1 = '" & stationID.ToString & "' OR printer2 = '" & stationID.ToString & "') AND itemID = '" & mReader.GetValue(4) & "' AND seat = " & mReader.GetValue(10)
                            Try
                                optionConn.Open()
                                optionCom = New MySqlCommand(mSQL, optionConn)
                                optionReader = optionCom.ExecuteReader
                                Do While optionReader.Read
                                    Dim oConnection As New MySqlConnection(mConnString)
                                    ' Options for one underlying row, sorted by option name and
                                    ' then modifier in descending order.
                                    mSQL = "SELECT option_name, modifier, optionID, qty_mod, optionID, price FROM pending_options WHERE unique_id = '" & optionReader.GetValue(0) & "' ORDER BY option_name, modifier DESC"
                                    Try
                                        oConnection.Open()
                                        Dim optionReader2 As MySqlDataReader
                                        Dim optionCom2 As MySqlCommand
                                        optionCom2 = New MySqlCommand(mSQL, oConnection)
                                        optionReader2 = optionCom2.ExecuteReader
                                        Do While optionReader2.Read

                                            'option modifier
                                            If optionReader.GetValue(0) <> tempUniqueID And Not tempUniqueID = 0 Then
                                                finalString &= optionReader.GetValue(1) & " "
                                            End If
                                            tempUniqueID = optionReader.GetValue(0)

                                            Dim optionname As String
                                            ' The modifier, when present, is wrapped in dashes and
                                            ' a nonzero qty_mod is appended, so modifier "Extra"
                                            ' with qty_mod 2 becomes "-Extra-2 ", followed by the
                                            ' option name.
                                            optionname = optionReader2.GetString(1)
                                            If Not optionname = "" Then
                                                optionname = "-" & optionname & "-"
                                            End If
                                            If Not optionReader2.GetValue(3) = 0 Then
                                                optionname &= optionReader2.GetString(3) & " "
                                            End If
                                            If optionReader2.GetValue(2) = 0 Then
                                                ' optionID 0 marks a custom option, which gets a "CO
                                                ' " prefix, and its price is shown because column 4
                                                ' repeats optionID.
                                                itemAuthor = "CO "
                                            Else
                                                itemAuthor = ""
                                            End If

                                            'get extra option price
                                            Dim extraText As String = ""
                                            If optionReader2.GetValue(4) = 0 Then
                                                extraText = Format(optionReader2.GetDecimal(5), "c")
                                            End If

                                            finalString = _
                                            finalString & red & itemAuthor & optionname & " " & optionReader2.GetString(0) & " " & extraText & vbNewLine
                                        Loop
                                        optionReader2.Close()
                                        oConnection.Close()
                                        oConnection.Dispose()
                                    Catch ex As Exception
                                        oConnection.Dispose()
                                        AppEventLog(ex, "")
                                    End Try

                                    'print when ready to print
                                    If (mReader.GetValue(7) = 0 Or mReader.GetValue(8) = 0) Then
                                        mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & optionReader.GetValue(0) & "'"
                                        mQuery.NonQuery(mSQL)
                                    ElseIf (mReader.GetValue(7) <= stationID And mReader.GetValue(8) <= stationID) Then
                                        mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & optionReader.GetValue(0) & "'"
                                        mQuery.NonQuery(mSQL)
                                    End If
                                Loop
                                optionReader.Close()
                                optionCom.Dispose()
                                optionConn.Close()
                                optionConn.Dispose()
                            Catch ex As Exception
                                AppEventLog(ex, "")
                                optionConn.Dispose()
                            End Try
                        Loop
                        mReader.Close()
                        mConn.Close()
                        mConn.Dispose()

                    Catch ex As MySqlException
                        ' Only MySqlException is caught per seat; any other error leaves the seat
                        ' loop and is handled by the outer Catch, ending the item section early.
                        mConn.Dispose()
                        AppEventLog(ex, "")
                    End Try
                Loop
                seatReader.Close()
                seatCom.Dispose()
                seatConn.Close()
                seatConn.Dispose()

            Catch ex As Exception
                seatConn.Dispose()
                AppEventLog(ex, "")
            End Try
        Else
            ' "Q" matches neither "Y" nor "N", so the first row alone decides whether an appetiser
            ' heading starts the list.
            Dim lastType As String = "Q"
            ' Ungrouped layout: one row per pending_order entry, with isApp 'Y' rows first and
            ' seats ordered within each group.
            mSQL = "SELECT unique_id, quantity, item_name, price, itemid, printed, print_priority, printer1, printer2, special_id, seat, isApp FROM pending_order WHERE id = '" & orderID.ToString & "' AND " & myString & " AND (printer1 = '" & stationID.ToString & "' OR printer2 = '" & stationID.ToString & "') ORDER BY isApp DESC, seat"
            Try
                mConn.Open()
                mCommand = New MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader

                ' No matching rows means nothing for this station, so the function returns an
                ' empty string and prints no header.
                If Not mReader.HasRows Then
                    finalString = ""
                    mReader.Close()
                    mConn.Close()
                    mConn.Dispose()
                    CreateKitchenReceiptBySeat = finalString
                    Exit Function
                End If

                Do While mReader.Read
                    qtyText = mReader.GetValue(1)
                    If qtyText > 9 Then
                        nSpace = " "
                    Else
                        nSpace = "  "
                    End If

                    iteminfo = ""

                    'change item desc to custom if custom item
                    If mReader.GetValue(4) = 0 Then
                        iteminfo = "CI - "
                    End If

                    'get item price
                    descText = ""
                    If mReader.GetValue(4) = 0 Then
                        descText = Format(mReader.GetDecimal(3), "c")
                    End If
                    'get item abb, use instead of the full name
                    abbSQL = "SELECT item_abb FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"
                    If Not mQuery.SelectString(abbSQL, 0) = "" Then
                        iteminfo &= mReader.GetValue(1) & nSpace & mQuery.SelectString(abbSQL, 0) & " " & descText
                    Else
                        iteminfo &= mReader.GetValue(1) & nSpace & mReader.GetString(2) & " " & descText
                    End If

                    'print classification
                    If mReader.GetString(11) = "Y" And lastType = "Q" Then
                        finalString = finalString & esc.Value & "|bC" & "----------APPETISERS-----------" & vbNewLine
                    End If

                    ' The entree heading appears only on the switch from appetiser rows to
                    ' non-appetiser rows; a list with no appetisers gets no heading at all.
                    If (mReader.GetString(11) = "" Or mReader.GetString(11) = "N") And lastType = "Y" Then
                        finalString = finalString & esc.Value & "|bC" & "-----------ENTREES-------------" & vbNewLine
                    End If

                    lastType = mReader.GetString(11)

                    ' Seats are sorted inside each group, so a seat heading can repeat after the
                    ' entree heading, for example seat 2 as an appetiser and again as an entree.
                    If mReader.GetValue(10) <> tempSeat Then
                        finalString &= "-------- SEAT #" & mReader.GetValue(10) & " --------" & vbNewLine
                    End If
                    tempSeat = mReader.GetValue(10)

                    'if edited print edited item tag
                    If mReader.GetString(5) = "E" Or mReader.GetString(5) = "X" Then
                        finalString &= " ***** EDITED ITEM ***** " & vbNewLine
                    End If

                    'print items
                    finalString &= vbNewLine & _
                      esc.Value & "|N" & esc.Value & columnWidth & esc.Value & "|bC" & iteminfo & esc.Value & "|N" & vbNewLine

                    itemCount = itemCount + qtyText

                    'print when ready to print
                    If mReader.GetValue(7) = 0 Or mReader.GetValue(8) = 0 Then
                        mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & mReader.GetValue(0) & "'"
                        mQuery.NonQuery(mSQL)
                    ElseIf mReader.GetValue(7) <= stationID And mReader.GetValue(8) <= stationID Then
                        mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & mReader.GetValue(0) & "'"
                        mQuery.NonQuery(mSQL)
                    End If

                    ' Options are read on a separate connection because mReader is still open on
                    ' mConn.
                    Dim oConn As New MySqlConnection(mConnString)
                    mSQL = "SELECT option_name, modifier, optionID, qty_mod, optionID, price FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "' ORDER BY option_name, modifier DESC"
                    Try
                        oConn.Open()
                        Dim optionReader As MySqlDataReader
                        Dim optionCom As MySqlCommand
                        optionCom = New MySqlCommand(mSQL, oConn)
                        optionReader = optionCom.ExecuteReader
                        Do While optionReader.Read
                            Dim optionname As String
                            optionname = optionReader.GetString(1)
                            If Not optionname = "" Then
                                optionname = "-" & optionname & "-"
                            End If
                            If Not optionReader.GetValue(3) = 0 Then
                                optionname &= optionReader.GetString(3) & " "
                            End If
                            If optionReader.GetValue(2) = 0 Then
                                itemAuthor = "CO "
                            Else
                                itemAuthor = ""
                            End If

                            'get extra option price
                            Dim extraText As String = ""
                            If optionReader.GetValue(4) = 0 Then
                                extraText = Format(optionReader.GetDecimal(5), "c")
                            End If

                            finalString = _
                            finalString & red & itemAuthor & optionname & " " & optionReader.GetString(0) & " " & extraText & vbNewLine
                        Loop
                        optionReader.Close()
                        oConn.Close()
                        oConn.Dispose()
                    Catch ex As MySqlException
                        oConn.Dispose()
                        AppEventLog(ex, "")
                    End Try
                Loop
                mReader.Close()
                mConn.Close()
                mConn.Dispose()

            Catch ex As MySqlException
                mConn.Dispose()
                AppEventLog(ex, "")
            End Try
        End If

        ' The footer shows this station's quantity total next to the caller's total for the whole
        ' order, then the terminal and the time captured at the start.
        finalString = finalString & esc.Value & "|N" & vbNewLine & vbNewLine &
                      "Station Items: " & esc.Value & "|bC" & itemCount & esc.Value & "|N" & vbNewLine &
                      "Total Items: " & esc.Value & "|bC" & red & totalItems & esc.Value & "|N" & vbNewLine &
                      vbNewLine & "Term: " & terminal & vbNewLine & kitchenClass

        ' Notes are read from the orders table, not orders_pending, and are added only when
        ' non-empty.
        mSQL = "SELECT notes FROM orders WHERE order_id = " & orderID
        If Not mQuery.SelectString(mSQL, 0) = "" Then
            finalString = finalString & vbNewLine & vbNewLine & "Order Notes: " & vbNewLine & mQuery.SelectString(mSQL, 0)
        End If

        'cut receipt
        If My.Settings.kitchen_cut Then
            finalString = finalString & vbNewLine & esc.Value & "|fP"
        Else
            finalString = finalString & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine
        End If

        ' Callers can treat an empty result as "nothing to print"; any other result already
        ' includes header, items, footer and cut.
        CreateKitchenReceiptBySeat = finalString
    End Function
End Class
