' Builds the RTF text of one kitchen ticket for a single order and a single printer station, and
' returns an empty string when no pending items route to that station. It starts with a header:
' station, kitchen number, paid banner, prefixed order number, order type with customer details,
' and table or employee lines. It then appends the matching pending_order rows in one of two
' layouts, chosen by the kitchen_group setting. One layout groups rows by seat and summed item;
' the other lists every row, with appetiser and entree headers. While building the body, it marks
' rows as printed, so calling it has side effects on pending_order. It relies on the class-level
' mSQL, mConn, mCommand and mReader, and overwrites them at each step.
Partial Public Class Orders

#Region "Kitchen Printing Stuff"

    Function CreateKitchenReceiptWindowsBySeat(ByVal orderID As Integer, ByVal method As String, ByVal stationID As Integer, ByVal stationName As String, ByVal employeeID As Integer, ByVal terminal As String, ByVal kitchenID As Integer, ByVal totalItems As Integer, _
                             Optional ByVal invoiceID As String = "0", Optional ByVal tableID As Integer = 0, Optional ByVal sendKitchen As Boolean = False, Optional ByVal classify As String = "")

        ' The general date/time pattern is captured once at the start, so the timestamp in the
        ' footer shows when building began, not when it finished.
        Dim timeStamp As String = Format(Now, "g")
        Dim orderType As String = ""
        Dim tableInfo As String = ""
        Dim coItems As Integer = 0
        ' Every decrypting query below inlines this key into AES_DECRYPT, so names, phones and
        ' addresses come back as plain text in the same result row.
        Dim key As String = "YOUR_AES_KEY"

        'employee name
        mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & key & "'), ' ',AES_DECRYPT(lname,'" & key & "')) AS name FROM employees WHERE employee_id = '" & employeeID & "'"
        ' The employee name is looked up once and reused either as the server line for table
        ' service or as the Employee line for every other case.
        Dim employeeName As String = SelectString(mSQL, 0)

        'order type
        Select Case method
            Case "D"
                orderType = "Dine In Order"
            Case "T"
                ' Takeout reads the customer id and ready date from the same orders_pending row.
                ' The name and phone then come from a second query that uses that id.
                mSQL = "SELECT customer_id, ready_date FROM orders_pending WHERE id = " & orderID
                Dim custID As Integer = SelectInteger(mSQL, 0)
                ' ready_date is treated as a digit string and sliced by position. Characters 5-6,
                ' 7-8, 1-4, 9-10 and 11-12 are rearranged, so "ABCDEFGHIJKL" would become
                ' "EF/GH/ABCD IJ:KL". A shorter value just yields shorter or empty pieces, because
                ' Mid does not throw past the end.
                Dim readyTime As String = Mid(SelectString(mSQL, 1), 5, 2) & "/" & Mid(SelectString(mSQL, 1), 7, 2) & "/" & Mid(SelectString(mSQL, 1), 1, 4) & " " & Mid(SelectString(mSQL, 1), 9, 2) & ":" & Mid(SelectString(mSQL, 1), 11, 2)
                mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & key & "'),' ',AES_DECRYPT(lname,'" & key & "')), AES_DECRYPT(phone,'" & key & "') FROM customers WHERE customer_id = " & custID
                Dim custName As String = SelectString(mSQL, 0)
                Dim custPhone As String = SelectString(mSQL, 1)
                ' Each "\par" plus CRLF is an RTF paragraph break, so the order type, name, phone,
                ' a blank line and the ready time each print on their own line.
                orderType = "Takeout Order\par" & vbCrLf & custName & "\par" & vbCrLf & custPhone & "\par" & vbCrLf & "\par" & vbCrLf & "Order should be ready at: " & readyTime
            Case "V"
                ' Delivery reads column 2 (address_id) from the same row, so the address query
                ' below can join to customers_addresses without another lookup by order.
                mSQL = "SELECT customer_id, ready_date, address_id FROM orders_pending WHERE id = " & orderID
                Dim delCustID As Integer = SelectInteger(mSQL, 0)
                Dim addressID As Integer = SelectInteger(mSQL, 2)
                Dim delReadyTime As String = Mid(SelectString(mSQL, 1), 5, 2) & "/" & Mid(SelectString(mSQL, 1), 7, 2) & "/" & Mid(SelectString(mSQL, 1), 1, 4) & " " & Mid(SelectString(mSQL, 1), 9, 2) & ":" & Mid(SelectString(mSQL, 1), 11, 2)
                mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & key & "'),' ',AES_DECRYPT(lname,'" & key & "')), AES_DECRYPT(phone,'" & key & "') FROM customers WHERE customer_id = " & delCustID
                Dim delName As String = SelectString(mSQL, 0)
                Dim delPhone As String = SelectString(mSQL, 1)
                ' Column 0 joins the two decrypted address lines, and column 1 builds "city, state
                ' zipcode". They are printed on two lines.
                mSQL = "SELECT CONCAT(AES_DECRYPT(address1,'" & key & "'),' ',AES_DECRYPT(address2,'" & key & "')), CONCAT(city,', ',state,' ',zipcode) FROM customers_addresses WHERE address_id = " & addressID
                Dim delAddress As String = SelectString(mSQL, 0) & "\par" & vbCrLf & SelectString(mSQL, 1)
                orderType = "Delivery Order\par" & vbCrLf & delName & "\par" & vbCrLf & delPhone & "\par" & vbCrLf & delAddress & "\par" & vbCrLf & "Order should be ready at: " & delReadyTime
            Case "L"
                orderType = "Table Service Order"
            Case "B"
                orderType = "Bar Order"
            Case "F"
                orderType = "For Here"
            Case "G"
                orderType = "To Go"
        End Select

        'paid status
        Dim paidText As String = ""
        ' The paid banner needs at least one ticket row for the order and zero unpaid ones. An
        ' order with no tickets at all is never shown as paid.
        mSQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID
        If NumRows(mSQL) > 0 Then
            mSQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID & " AND paid = 'N'"
            ' This second count only runs when tickets exist, so reaching zero here means every
            ' ticket has paid other than 'N'.
            If NumRows(mSQL) = 0 Then
                paidText = "*** PAID ***\par" & vbCrLf
            End If
        End If

        'order number
        Dim orderNum As String
        Dim orderNumLine As String = ""
        ' The stored order_num wins when it is non-empty; otherwise the internal id is used. For
        ' example, id 57 with no order_num, sent as takeout "T", prints "T57".
        mSQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
        If SelectString(mSQL, 0) <> "" Then
            orderNum = SelectString(mSQL, 0)
        Else
            orderNum = CStr(orderID)
        End If
        ' The prefix letter depends on the method, and two methods can share one: "D" and "F" both
        ' get F, "T" and "G" both get T. Methods not listed here keep the bare number.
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
        ' \b and \b0 switch bold on and off, so only the number itself prints bold.
        orderNumLine = "Order Number: \b " & orderNum & "\b0\par" & vbCrLf

        'table or employee info
        If tableID <> 0 And method = "L" Then
            Dim guests As String = ""
            ' The guest count line is included only when the numGuests setting is exactly "Y".
            ' Otherwise guests stays empty and adds nothing to the table block.
            If GetSetting("numGuests") = "Y" Then
                mSQL = "SELECT numGuests FROM tables_info WHERE table_id = '" & tableID & "'"
                guests = "Number of Guests: \b " & SelectInteger(mSQL, 0) & "\b0\par" & vbCrLf
            End If
            mSQL = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
            ' The table number prints at size 40 (20 pt, since RTF sizes are half-points), then
            ' size 20 returns for the server and guest lines. Table info is used only for method
            ' "L" with a nonzero tableID.
            tableInfo = "Table #: \b\fs40 " & SelectString(mSQL, 0) & "\b0\fs20\par" & vbCrLf & "\par" & vbCrLf & "Server: \b " & employeeName & "\b0\par" & vbCrLf & guests & "\par" & vbCrLf
        Else
            ' Every other case, including "L" with tableID 0, prints the employee name instead of
            ' table details.
            tableInfo = tableInfo & "Employee: " & employeeName & "\par" & vbCrLf & "\par" & vbCrLf
        End If

        'Product Rich Text
        Dim kitchen_rtf As String
        ' The RTF prologue declares three fonts and sets font 0 at size 20. Font 1 is the one
        ' switched to later for translated item and option text.
        kitchen_rtf = "{\rtf1\ansi\ansicpg936\deff0\deflang1033{\fonttbl{\f0\fmodern\fprq1\fcharset0 Courier New;}{\f1\fmodern\fprq6\fcharset134 SimSun;}{\f2\fswiss\fcharset0 Cordia New;}}{\*\generator Msftedit 5.41.21.2508;}\viewkind4\uc1\pard\f0\fs20 "
        ' The kitchen ID is printed as a large, centred, bold "#n". \pard then resets alignment to
        ' the left for the paid banner, order number, order type and table block.
        kitchen_rtf = kitchen_rtf & "Station: \b " & stationName & "\b0\par" & vbCrLf & "\pard\qc\b\fs48 #" & kitchenID & "\b0\fs20\par" & vbCrLf & "\pard\par" & vbCrLf & paidText & orderNumLine & "\b\fs30 " & orderType & "\fs20\b0\par" & vbCrLf & tableInfo
        ' The banner depends only on that substring being present in the connection string, so
        ' every ticket built on that connection carries it.
        If InStr(mConnString, "melratra_trainer") <> 0 Then
            kitchen_rtf = kitchen_rtf & "\par" & vbCrLf & "*** TRAINING MODE ***\par" & vbCrLf & "\par" & vbCrLf
        End If

        Dim kString As String
        ' When sendKitchen is true, only rows flagged 'W' or 'X' are selected. Otherwise rows
        ' flagged 'N' and 'E' are included too. Rows already set to 'Y' are never picked up again.
        If sendKitchen Then
            kString = "(printed = 'W' OR printed = 'X')"
        Else
            kString = "(printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X')"
        End If
        ' classify is appended as-is, with no escaping, right after the header and before any
        ' items. The caller must pass valid RTF or plain text.
        If classify <> "" Then
            kitchen_rtf = kitchen_rtf & classify
        End If

        ' coursePrev holds the seat value of the previous printed row, and 0 means no row yet. A
        ' dashed line is drawn whenever that value changes after the first row.
        Dim coursePrev As Decimal = 0
        Dim engOnly As String

        ' Only station IDs 1 to 6 read an engonly setting. For any other station engOnly stays
        ' unset, it never equals "Y", and translated lines are always added.
        Select Case stationID
            Case 1
                engOnly = GetSetting("engonly_station1")
            Case 2
                engOnly = GetSetting("engonly_station2")
            Case 3
                engOnly = GetSetting("engonly_station3")
            Case 4
                engOnly = GetSetting("engonly_station4")
            Case 5
                engOnly = GetSetting("engonly_station5")
            Case 6
                engOnly = GetSetting("engonly_station6")
        End Select

        ' The grouped layout needs one query for seats, one per seat for summed items, and one per
        ' item for the individual rows that carry options. The flat layout reads every row once.
        If GetSetting("kitchen_group") = "Y" Then

            ' The seat list selects only seats that have matching rows for this station and print
            ' flags, so the per-seat query below normally finds rows.
            mSQL = "SELECT seat FROM pending_order WHERE id = '" & orderID & "' AND " & kString & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & " ') GROUP BY seat ORDER BY seat"
            Dim seatCmd As MySql.Data.MySqlClient.MySqlCommand
            Dim seatReader As MySql.Data.MySqlClient.MySqlDataReader
            Dim seatConn As New MySql.Data.MySqlClient.MySqlConnection(mConnString)
            Try
                seatConn.Open()
                seatCmd = New MySql.Data.MySqlClient.MySqlCommand(mSQL, seatConn)
                seatReader = seatCmd.ExecuteReader()
                ' Having no matching seats means nothing for this station, so the header is
                ' discarded and "" is returned.
                If seatReader.HasRows = 0 Then
                    seatReader.Close()
                    seatConn.Close()
                    seatConn.Dispose()
                    Return ""
                End If
                ' The seat reader stays open on its own connection while the item query reuses
                ' mConn, so the two readers do not clash.
                Do While seatReader.Read()
                    ' SUM(quantity) with GROUP BY itemID merges repeated units of one item within
                    ' a seat into a single line. The other columns come from an arbitrary row in
                    ' the group, and column 0 is a placeholder null.
                    mSQL = "SELECT null, SUM(quantity), item_name, price, itemID, printed, print_priority, printer1, printer2, special_id, seat FROM pending_order WHERE id = '" & orderID & _
                    "' AND " & kString & _
                    " AND (printer1 = '" & stationID & _
                    "' OR printer2 = '" & stationID & _
                    "') AND seat = " & seatReader.GetValue(0) & " GROUP BY itemID ORDER BY print_priority"
                    Try
                        ' mConn is opened and disposed once per seat here. If a seat query throws,
                        ' the catch disposes it and the loop moves on to the next seat.
                        mConn.Open()
                        mCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, mConn)
                        mReader = mCommand.ExecuteReader()

                        ' A seat with no item rows is skipped. Everything built so far, header
                        ' included, is dropped and an empty string returned only when no item has
                        ' been added yet.
                        If mReader.HasRows = 0 Then
                            mReader.Close()
                            mConn.Close()
                            mConn.Dispose()
                            If coItems = 0 Then
                                kitchen_rtf = ""
                                seatReader.Close()
                                seatConn.Close()
                                seatConn.Dispose()
                                Return kitchen_rtf
                            End If
                            Continue Do
                        End If

                        Do While mReader.Read

                            'takes care of number spacing issue
                            Dim qty As Integer = mReader.GetValue(1)
                            Dim q As String
                            If qty > 9 Then
                                q = " "
                            Else
                                q = "  "
                            End If

                            'start product line 
                            Dim itemRtf As String = ""
                            ' An itemID of 0 marks a custom entry. It gets a "CI - " prefix, and
                            ' only such items show their own price.
                            If mReader.GetValue(4) = 0 Then
                                itemRtf = "CI - "
                            End If

                            'size 20
                            Dim prodPrice As String = ""
                            If mReader.GetValue(4) = 0 Then
                                prodPrice = Format(mReader.GetDecimal(3), "c")
                            End If

                            'size 30, bold
                            Dim sql As String = "SELECT item_abb FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"
                            ' The short name from menu_items is used when it is non-empty;
                            ' otherwise the item_name stored on the order row is printed.
                            If SelectString(sql, 0) <> "" Then
                                itemRtf = itemRtf & mReader.GetValue(1) & q & SelectString(sql, 0) & " " & prodPrice
                            Else
                                itemRtf = itemRtf & mReader.GetValue(1) & q & mReader.GetString(2) & " " & prodPrice
                            End If

                            'size 48
                            If engOnly <> "Y" Then
                                Dim asciiText As String
                                ' Translated text goes on its own line in font 1 at size 40. The
                                ' item line then switches back to font 0, size 20.
                                sql = "SELECT text FROM lang_items WHERE item_id = " & mReader.GetValue(4)
                                If NumRows(sql) <> 0 Then
                                    asciiText = SelectString(sql, 0)
                                    Dim rtfText As String = ""
                                    rtfText = AsciiEncode(asciiText)
                                    itemRtf = itemRtf & "\par" & vbCrLf & "\f1\fs40  " & q & rtfText & " \f0\fs20"
                                End If
                            End If

                            'add a separator
                            If mReader.GetValue(10) <> coursePrev And coursePrev <> 0 Then kitchen_rtf = kitchen_rtf & "------------------------------\par" & vbCrLf
                            ' Column 10 is seat, so this dashed separator marks a change of seat,
                            ' not of course. It can also appear between seats in this grouped loop
                            ' because coursePrev is not reset.
                            coursePrev = mReader.GetValue(10)

                            'mark edited item
                            If mReader.GetString(5) = "E" Or mReader.GetString(5) = "X" Then kitchen_rtf = kitchen_rtf & " ***** EDITED ITEM ***** \par" & vbCrLf

                            'this adds the item name and course number (size 30, bold)
                            kitchen_rtf = kitchen_rtf & "\fs30 " & itemRtf & "\par\fs20 " & vbCrLf

                            'track station item quantity
                            coItems = coItems + qty

                            'PRINT ITEM OPTIONS - page 1
                            Dim optConn As New MySql.Data.MySqlClient.MySqlConnection(mConnString)
                            ' Options live per unit row, so the grouped line's units for this item
                            ' and seat are fetched again, each with its unique_id.
                            Dim optCommand As MySql.Data.MySqlClient.MySqlCommand
                            Dim optReader As MySql.Data.MySqlClient.MySqlDataReader
                            Dim prevOptUNID As Integer = 0
                            ' The same station and print-flag filters are repeated so that only
                            ' units belonging to this grouped line get their options printed and
                            ' flags changed.
                            mSQL = "SELECT unique_id, quantity FROM pending_order WHERE id = " & orderID &
                                   " AND " & kString &
                                   " AND (printer1 = '" & stationID &
                                   "' OR printer2 = '" & stationID &
                                   "') AND itemID = '" & mReader.GetValue(4) &
                                   "' AND seat = " & mReader.GetValue(10)
                            Try
                                optConn.Open()
                                optCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, optConn)
                                optReader = optCommand.ExecuteReader()
                                ' Each unit opens its own connection for its options. A failure
                                ' there is logged, and the unit is still checked for marking
                                ' below.
                                Do While optReader.Read()
                                    Dim oCon As New MySql.Data.MySqlClient.MySqlConnection(mConnString)
                                    mSQL = "SELECT option_name, modifier, optionID, qty_mod, optionID, price FROM pending_options WHERE unique_id = '" & optReader.GetValue(0) & "' ORDER BY option_name, modifier DESC"
                                    Try
                                        Dim oCmd As MySql.Data.MySqlClient.MySqlCommand
                                        Dim oRdr As MySql.Data.MySqlClient.MySqlDataReader
                                        oCon.Open()
                                        oCmd = New MySql.Data.MySqlClient.MySqlCommand(mSQL, oCon)
                                        oRdr = oCmd.ExecuteReader()

                                        Do While oRdr.Read()
                                            'separator
                                            If optReader.GetValue(0) <> prevOptUNID And prevOptUNID <> 0 Then kitchen_rtf = kitchen_rtf & "\fs24 " & optReader.GetValue(1) & " "
                                            ' When a later unit starts, that unit's quantity is
                                            ' written before its first option line, so options of
                                            ' different units are visually separated. The first
                                            ' unit gets no prefix because prevOptUNID starts at 0.
                                            prevOptUNID = optReader.GetValue(0)

                                            ' A non-empty modifier is wrapped in dashes, and a
                                            ' nonzero qty_mod is appended. For example, modifier
                                            ' "Extra" with qty_mod 2 becomes "-Extra-2 ".
                                            Dim opQty As String = oRdr.GetString(1)
                                            If opQty <> "" Then opQty = "-" & opQty & "-"
                                            If oRdr.GetValue(3) <> 0 Then opQty = opQty & oRdr.GetString(3) & " "

                                            Dim qtyMod As String
                                            ' An optionID of 0 marks a custom option. It gets a
                                            ' "CO " prefix and, from column 4, which is optionID
                                            ' again, its price.
                                            If oRdr.GetValue(2) = 0 Then
                                                qtyMod = "CO "
                                            Else
                                                qtyMod = ""
                                            End If

                                            Dim optPrice As String = ""
                                            If oRdr.GetValue(4) = 0 Then optPrice = Format(oRdr.GetDecimal(5), "c")

                                            'buitify option line
                                            Dim optText As String = oRdr.GetString(0)

                                            'size 40
                                            sql = "SELECT text FROM lang_options WHERE option_id = " & oRdr.GetValue(2)
                                            ' The translation is attached to optPrice, so it
                                            ' prints on its own line after the option name and
                                            ' price.
                                            If NumRows(sql) <> 0 Then
                                                Dim asciiText As String = SelectString(sql, 0)
                                                Dim rtfText As String = ""
                                                rtfText = AsciiEncode(asciiText)
                                                optPrice = optPrice & "\par" & vbCrLf & "\f1\fs40  " & q & rtfText & " \f0\fs20"
                                            End If

                                            'size 24: changed to not bold for readability
                                            kitchen_rtf = kitchen_rtf & "\fs24 " & qtyMod & opQty & " " & oRdr.GetString(0) & " " & optPrice & "\fs20\par" & vbCrLf

                                        Loop
                                        oRdr.Close()
                                        oCon.Close()
                                        oCon.Dispose()
                                    Catch myerror As MySql.Data.MySqlClient.MySqlException
                                        oCon.Dispose()
                                        AppEventLog(myerror, "")
                                    End Try

                                    'mark item as printed
                                    If mReader.GetValue(7) = 0 Or mReader.GetValue(8) = 0 Then
                                        ' If either printer slot is 0, the unit is marked printed
                                        ' by whichever station prints it.
                                        mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & optReader.GetValue(0) & "'"
                                        NonQuery(mSQL)
                                    ElseIf mReader.GetValue(7) <= stationID And mReader.GetValue(8) <= stationID Then
                                        mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & optReader.GetValue(0) & "'"
                                        NonQuery(mSQL)
                                    End If
                                Loop
                                optReader.Close()
                                optCommand.Dispose()
                                optConn.Close()
                                optConn.Dispose()
                            Catch ex As Exception
                                ' Any failure while reading units is logged and the item loop
                                ' continues. Units not reached keep their old flag and are picked
                                ' up again next time.
                                AppEventLog(ex, "")
                                optConn.Dispose()
                            End Try
                            'END PRINT OPTIONS
                        Loop
                        ' Closing after each seat lets the next seat reopen mConn with a fresh
                        ' reader.
                        mReader.Close()
                        mConn.Close()
                        mConn.Dispose()
                    Catch myerror As MySql.Data.MySqlClient.MySqlException
                        mConn.Dispose()
                        AppEventLog(myerror, "")
                    End Try
                Loop
                ' Seat resources are released only on the success path. The catch below only
                ' disposes and logs, and the partly built ticket still falls through to the
                ' footer.
                seatReader.Close()
                seatCmd.Dispose()
                seatConn.Close()
                seatConn.Dispose()
            Catch ex As Exception
                seatConn.Dispose()
                AppEventLog(ex, "")
            End Try
        Else
            ' "Q" is a start value that no row has, so the appetiser header prints only when the
            ' very first row is an appetiser.
            Dim prevAppstate As String = "Q"
            ' ORDER BY isApp DESC puts 'Y' rows before 'N' and empty ones. Seat order within each
            ' group lets the seat separator group rows.
            mSQL = "SELECT unique_id, quantity, item_name, price, itemid, printed, print_priority, printer1, printer2, special_id, seat, isApp FROM pending_order WHERE id = '" & orderID &
            "' AND " & kString &
            " AND (printer1 = '" & stationID &
            "' OR printer2 = '" & stationID &
            "') ORDER BY isApp DESC, seat"
            Try
                mConn.Open()
                mCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader()

                ' No matching rows returns "" and discards the header, so the caller can tell
                ' there is nothing to send to this station.
                If mReader.HasRows = 0 Then
                    kitchen_rtf = ""
                    mReader.Close()
                    mConn.Close()
                    mConn.Dispose()
                    Return kitchen_rtf
                End If

                ' Each pending_order row prints as its own line, so repeated units of one item are
                ' not merged here.
                Do While mReader.Read

                    'takes care of number spacing issue
                    Dim qty As Integer = mReader.GetValue(1)
                    Dim q As String
                    If qty > 9 Then
                        q = " "
                    Else
                        q = "  "
                    End If

                    'start product line 
                    Dim itemRtf As String = ""
                    If mReader.GetValue(4) = 0 Then
                        itemRtf = "CI - "
                    End If

                    'size 20
                    Dim prodPrice As String = ""
                    If mReader.GetValue(4) = 0 Then
                        prodPrice = Format(mReader.GetDecimal(3), "c")
                    End If

                    'size 30, bold
                    Dim sql As String = "SELECT item_abb FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"
                    If SelectString(sql, 0) <> "" Then
                        itemRtf = itemRtf & mReader.GetValue(1) & q & SelectString(sql, 0) & " " & prodPrice
                    Else
                        itemRtf = itemRtf & mReader.GetValue(1) & q & mReader.GetString(2) & " " & prodPrice
                    End If

                    'size 48
                    If engOnly <> "Y" Then
                        Dim asciiText As String
                        sql = "SELECT text FROM lang_items WHERE item_id = " & mReader.GetValue(4)
                        If NumRows(sql) <> 0 Then
                            asciiText = SelectString(sql, 0)
                            Dim rtfText As String = ""
                            rtfText = AsciiEncode(asciiText)
                            itemRtf = itemRtf & "\par" & vbCrLf & "\f1\fs40  " & q & rtfText & " \f0\fs20"
                        End If
                    End If

                    'headers
                    If mReader.GetString(11) = "Y" And prevAppstate = "Q" Then kitchen_rtf = kitchen_rtf & "\b ----------APPETISERS-----------\b0\par" & vbCrLf
                    If (mReader.GetString(11) = "" Or mReader.GetString(11) = "N") And prevAppstate = "Y" Then kitchen_rtf = kitchen_rtf & "\b -----------ENTREES-------------\b0\par" & vbCrLf
                    ' The entree header prints once, on the first switch from 'Y' to 'N' or empty.
                    ' Any other isApp value suppresses both headers and still updates the state.
                    prevAppstate = mReader.GetString(11)

                    'add a separator
                    If mReader.GetValue(10) <> coursePrev And coursePrev <> 0 Then kitchen_rtf = kitchen_rtf & "------------------------------\par" & vbCrLf
                    ' As in the grouped layout, column 10 is seat, so the dashed line marks each
                    ' seat change after the first row.
                    coursePrev = mReader.GetValue(10)

                    'mark edited item
                    If mReader.GetString(5) = "E" Or mReader.GetString(5) = "X" Then kitchen_rtf = kitchen_rtf & " ***** EDITED ITEM ***** \par" & vbCrLf

                    'this adds the item name and course number (size 30, bold)
                    kitchen_rtf = kitchen_rtf & "\fs30 " & itemRtf & "\par\fs20 " & vbCrLf

                    'track station item quantity
                    coItems = coItems + qty

                    'mark item as printed
                    If mReader.GetValue(7) = 0 Or mReader.GetValue(8) = 0 Then
                        ' In this layout, marking happens before options are read, so the catch
                        ' below can restore the flag if reading options fails.
                        mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & mReader.GetValue(0) & "'"
                        NonQuery(mSQL)
                    ElseIf mReader.GetValue(7) <= stationID And mReader.GetValue(8) <= stationID Then
                        ' The same two-printer rule as the grouped layout: only the station whose
                        ' ID is at least both printer slots sets 'Y'.
                        mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & mReader.GetValue(0) & "'"
                        NonQuery(mSQL)
                    End If

                    'PRINT ITEM OPTIONS - page 1
                    Dim optConn As New MySql.Data.MySqlClient.MySqlConnection(mConnString)
                    ' Options come straight from this row's unique_id, with no second unit query
                    ' as in the grouped layout.
                    mSQL = "SELECT option_name, modifier, optionID, qty_mod, optionID, price FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "' ORDER BY option_name, modifier DESC"
                    Try
                        Dim optCommand As MySql.Data.MySqlClient.MySqlCommand
                        Dim optReader As MySql.Data.MySqlClient.MySqlDataReader
                        optConn.Open()
                        optCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, optConn)
                        optReader = optCommand.ExecuteReader()
                        Do While optReader.Read()

                            'buitify option quantity
                            Dim opQty As String = optReader.GetString(1)
                            ' A non-empty modifier is dashed and a nonzero qty_mod is appended
                            ' after it, matching the grouped format.
                            If opQty <> "" Then opQty = "-" & opQty & "-"
                            If optReader.GetValue(3) <> 0 Then opQty = opQty & optReader.GetString(3) & " "


                            Dim qtyMod As String
                            ' optionID 0 gets the "CO " prefix, and through the repeated optionID
                            ' in column 4 it also gets its price printed.
                            If optReader.GetValue(2) = 0 Then
                                qtyMod = "CO "
                            Else
                                qtyMod = ""
                            End If

                            Dim optPrice As String = ""
                            If optReader.GetValue(4) = 0 Then optPrice = Format(optReader.GetDecimal(5), "c")

                            'buitify option line
                            Dim optText As String = optReader.GetString(0)

                            'size 40
                            sql = "SELECT text FROM lang_options WHERE option_id = " & optReader.GetValue(2)
                            ' Translated option text reuses q from the item, so it is indented
                            ' like the item's quantity spacing.
                            If NumRows(sql) <> 0 Then
                                Dim asciiText As String = SelectString(sql, 0)
                                Dim rtfText As String = ""
                                rtfText = AsciiEncode(asciiText)
                                optPrice = optPrice & "\par" & vbCrLf & "\f1\fs40  " & q & rtfText & " \f0\fs20"
                            End If

                            'size 24, changed to not bold for readability
                            kitchen_rtf = kitchen_rtf & "\fs24 " & qtyMod & opQty & " " & optReader.GetString(0) & " " & optPrice & "\fs20\par" & vbCrLf
                        Loop
                        optReader.Close()
                        optConn.Close()
                        optConn.Dispose()
                    Catch myerror As MySql.Data.MySqlClient.MySqlException
                        optConn.Dispose()
                        ' The print flag read before the earlier update is written back, so a row
                        ' whose options failed to load is selected again on the next run instead
                        ' of staying 'Y'.
                        NonQuery("UPDATE pending_order SET printed = '" & mReader.GetString(5) & "' WHERE unique_id = '" & mReader.GetValue(0) & "'")
                        AppEventLog(myerror, "")
                    End Try
                    'END PRINT OPTIONS
                Loop
                ' If the main query throws, the catch only disposes and logs, and the text built
                ' so far still gets the footer and is returned.
                mReader.Close()
                mConn.Close()
                mConn.Dispose()
            Catch myerror As MySql.Data.MySqlClient.MySqlException
                mConn.Dispose()
                AppEventLog(myerror, "")
            End Try

        End If

        'FOOTER: last line (size 20, not bold)
        kitchen_rtf = kitchen_rtf & "\par" & vbCrLf & "\par" & vbCrLf & "Station Items: " & _
        coItems & "\par" & vbCrLf & "Total Items: " & _
        totalItems & "\par" & vbCrLf & "\par" & vbCrLf & _
        "Term: " & terminal & "\par" & _
        vbCrLf & timeStamp

        ' Notes go after the timestamp, with RTF control characters escaped.
        mSQL = "SELECT notes FROM orders WHERE order_id = " & orderID
        ' The footer just above shows this station's summed quantities next to the caller's
        ' totalItems, then the terminal and start timestamp. Notes are added only when
        ' orders.notes is non-empty.
        If SelectString(mSQL, 0) <> "" Then kitchen_rtf = kitchen_rtf & "\par" & vbCrLf & "\par" & vbCrLf & "Order Notes: \par" & vbCrLf & Replace(Replace(Replace(SelectString(mSQL, 0), "\", "\\"), "{", "\{"), "}", "\}")

        'Return the completed kitchen page
        Return kitchen_rtf

    End Function

#End Region

End Class
