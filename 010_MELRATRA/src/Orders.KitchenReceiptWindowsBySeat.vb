' Builds the RTF text of a kitchen chit for one order and one preparation station, and marks the
' order's pending item rows as printed once no higher-numbered station remains among the printers
' they route to. The method reads the order header first: customer, delivery address, ready time,
' table and server. It then walks the pending_order rows routed to the station through one of two
' layouts chosen by the kitchen_group setting: grouped by seat with quantities summed per item, or
' one line per row with appetiser and entree dividers. Each item line is followed by its
' pending_options modifiers and any translated text, and a footer with counts, terminal, time and
' escaped order notes closes the text. An empty string comes back when no rows match or the
' station is inactive, and nested readers each get their own connection while the class-level
' mConn, mCommand and mReader are reassigned along the way.
Imports System.Data.SqlClient

Partial Public Class Orders

    ''' <summary>
    ''' Returns the chit as a string. sendKitchen narrows the rows to printed status W or X,
    ''' classify is RTF inserted after the header, and totalItems is echoed in the footer without
    ''' being checked against the rows read here.
    ''' </summary>
    Public Function CreateKitchenReceiptWindowsBySeat(ByVal orderID As Integer, ByVal method As String, ByVal stationID As Integer, ByVal stationName As String, ByVal employeeID As Integer, ByVal terminal As String, ByVal kitchenID As Integer, ByVal totalItems As Integer, Optional ByVal invoiceID As String = "0", Optional ByVal tableID As Integer = 0, Optional ByVal sendKitchen As Boolean = False, Optional ByVal classify As String = "")
        ' Captured once before any query runs, in the general short date and time pattern, so the
        ' footer shows when building began.
        Dim thisTime As String = Format([Now], "g")
        Dim sMethod As String = ""
        Dim gName As String = ""
        Dim totalStationItems As Integer = 0
        ' Passphrase handed to DECRYPTBYPASSPHRASE in each query below that reads encrypted
        ' employee or customer columns.
        Dim key As String = "YOUR_PASSPHRASE"
        Dim chitField As String
        Dim query As String
        ' Name printed as server or employee: first and last name are decrypted in SQL and joined
        ' with a space.
        Dim empName As String = mQuery.SelectString("SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('" & key & "',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('" & key & "',lname)) AS name FROM employees WHERE employee_id = '" & employeeID & "'", 0)

        Dim customerID As Integer
        Dim readyDate As String
        Dim delAddress As String
        Dim addressID As Integer

        ' Sets sMethod, the bold order-type block. Only T and V read customer data, and a code not
        ' listed leaves sMethod empty so the header prints a blank type line.
        Select Case method
            Case "D"
                sMethod = "Dine In Order"
            Case "T"
                query = "SELECT customer_id, ready_date FROM orders_pending WHERE id = " & orderID
                customerID = mQuery.SelectInteger(query, 0)
                ' ready_date is treated as a digit string laid out yyyyMMddHHmm and rearranged by
                ' position: characters 5-6 month, 7-8 day, 1-4 year, 9-10 hour and 11-12 minute,
                ' giving MM/dd/yyyy HH:mm. The query runs again for each Mid call.
                readyDate = Mid(mQuery.SelectString(query, 1), 5, 2) & "/" & Mid(mQuery.SelectString(query, 1), 7, 2) & "/" & Mid(mQuery.SelectString(query, 1), 1, 4) & " " & Mid(mQuery.SelectString(query, 1), 9, 2) & ":" & Mid(mQuery.SelectString(query, 1), 11, 2)

                query = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('" & key & "',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('" & key & "',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('" & key & "',phone)) FROM customers WHERE customer_id = " & customerID
                Dim custName As String = mQuery.SelectString(query, 0)
                Dim custPhone As String = mQuery.SelectString(query, 1)

                ' Each \par is an RTF paragraph break. vbNewLine only keeps the raw text readable
                ' and does not start a new line on the chit.
                sMethod = "Takeout Order\par" & vbNewLine & custName & "\par" & vbNewLine & custPhone & "\par" & vbNewLine & "\par" & vbNewLine & "Order should be ready at: " & readyDate
            Case "V"
                query = "SELECT customer_id, ready_date, address_id FROM orders_pending WHERE id = " & orderID
                customerID = mQuery.SelectInteger(query, 0)
                ' address_id comes from column 2 of the same query, and the ready date is parsed
                ' exactly as in the takeout case.
                addressID = mQuery.SelectInteger(query, 2)
                readyDate = Mid(mQuery.SelectString(query, 1), 5, 2) & "/" & Mid(mQuery.SelectString(query, 1), 7, 2) & "/" & Mid(mQuery.SelectString(query, 1), 1, 4) & " " & Mid(mQuery.SelectString(query, 1), 9, 2) & ":" & Mid(mQuery.SelectString(query, 1), 11, 2)

                query = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('" & key & "',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('" & key & "',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('" & key & "',phone)) FROM customers WHERE customer_id = " & customerID
                Dim custName As String = mQuery.SelectString(query, 0)
                Dim custPhone As String = mQuery.SelectString(query, 1)

                query = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('" & key & "',address1)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('" & key & "',address2)), city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) FROM customers_addresses WHERE address_id = " & addressID
                ' Two address lines: the decrypted street lines joined by a space, then city,
                ' state and the zip code converted to at most five characters.
                delAddress = mQuery.SelectString(query, 0) & "\par" & vbNewLine & mQuery.SelectString(query, 1)

                sMethod = "Delivery Order" & vbNewLine & custName & "\par" & vbNewLine & custPhone & "\par" & vbNewLine & delAddress & "\par" & vbNewLine & "Order should be ready at: " & readyDate
            Case "L"
                sMethod = "Table Service Order"
            Case "B"
                sMethod = "Bar Order"
            Case "F"
                sMethod = "For Here"
            Case "G"
                sMethod = "To Go"
        End Select

        Dim paidStr As String = ""
        Dim query2 As String
        ' Paid banner rule: the order must have at least one ticket and no ticket with paid = 'N'.
        ' An order with no tickets gets no banner, even though the unpaid count would also be
        ' zero.
        query = "SELECT null FROM orders_tickets WHERE order_id = " & orderID
        If mQuery.NumRows(query) > 0 Then
            query2 = "SELECT null FROM orders_tickets WHERE order_id = " & orderID & " AND paid = 'N'"
            If mQuery.NumRows(query2) = 0 Then
                paidStr = "*** PAID ***\par" & vbNewLine
            End If
        End If

        Dim gratStr As String = ""
        Dim orderStr As String = ""
        Dim orderNum As String
        query = "SELECT order_num FROM orders_pending WHERE id = " & orderID
        ' Falls back to the internal order ID when order_num is empty, so the chit always has a
        ' number to print.
        If mQuery.SelectString(query, 0) <> "" Then
            orderNum = mQuery.SelectString(query, 0)
        Else
            orderNum = orderID
        End If

        ' Adds a prefix letter from the order method. For example, method V with order_num 57
        ' prints D57, while D and F both use F. Methods not listed keep the bare number.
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

        orderStr = "Order Number: \b " & orderNum & "\b0\par" & vbNewLine

        ' The table block appears only for table service with a table given. Every other case
        ' prints the employee line instead.
        If tableID <> 0 And method = "L" Then
            Dim guestStr As String = ""
            Dim tableNum As String
            Dim guestQuery As String
            'Check if we are displaying number of guests
            If mQuery.GetSetting("numGuests", "settings_pos", False, "") = "Y" Then
                guestQuery = "SELECT numGuests FROM tables_info WHERE table_id = '" & tableID & "'"
                ' Guest count is read from the same tables_info row as the table number below.
                guestStr = "Number of Guests: \b " & mQuery.SelectInteger(guestQuery, 0) & "\b0\par" & vbNewLine
            End If
            query = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
            tableNum = mQuery.SelectString(query, 0)
            ' Table number at fs40 (20 pt), then the server name, the optional guest count and a
            ' blank line.
            gName = "Table #: \b\fs40 " & tableNum & "\b0\fs20\par" & vbNewLine & "\par" & vbNewLine & "Server: \b " & empName & "\b0\par" & vbNewLine & guestStr & "\par" & vbNewLine
        Else
            gName = gName & "Employee: " & empName & "\par" & vbNewLine & "\par" & vbNewLine
        End If

        Dim printerName As String = ""
        Dim kitchen As String

        Dim mytext1 As String
        ' Font f0 is fixed-width Courier New, which keeps the quantity padding aligned. Font f1
        ' (SimSun) is the one used for translated item and option text.
        mytext1 = "{\rtf1\ansi\ansicpg936\deff0\deflang1033{\fonttbl{\f0\fmodern\fprq1\fcharset0 Courier New;}{\f1\fmodern\fprq6\fcharset134 SimSun;}{\f2\fswiss\fcharset0 Cordia New;}}{\*\generator Msftedit 5.41.21.2508;}\viewkind4\uc1\pard\f0\fs20 "
        ' Header order: station, centred order ID at fs48, then the paid banner, order number,
        ' order type and the table or employee block. The second \pard ends the centring so later
        ' lines are left aligned.
        mytext1 = mytext1 & "Station: \b " & stationName & "\b0\par" & vbNewLine & _
                    "\pard\qc\b\fs48 Order ID: " & DisplayOrderID(orderID) & "\b0\fs20\par" & vbNewLine & _
                    "\pard\par" & vbNewLine & paidStr & orderStr & "\b\fs30 " & sMethod & "\fs20\b0\par" & vbNewLine & gName

        ' The training banner is added whenever the connection string contains melratra_trainer.
        If InStr(mConnString, "melratra_trainer") <> 0 Then
            mytext1 = mytext1 & "\par" & vbNewLine & "*** TRAINING MODE ***" & "\par" & vbNewLine & "\par" & vbNewLine
        End If

        Dim myPrinted As String
        ' Status filter reused by every pending_order query and update below, so all of them see
        ' the same set of rows. Statuses E and X are shown as edited further down.
        If sendKitchen = True Then
            myPrinted = "(printed = 'W' OR printed = 'X')"
        Else
            myPrinted = "(printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X')"
        End If

        ' classify is appended without escaping, so the caller must supply it as RTF.
        If classify <> "" Then
            mytext1 = mytext1 & classify
        End If
        ' Seat of the previous item line. The value 0 means no line yet, so no divider precedes
        ' the first item.
        Dim lastSeat As Decimal = 0
        ' Per-station flag: when it is Y, translated item text is left out. A station ID outside
        ' 1-6 leaves kitchen as Nothing, which VB compares equal to an empty string, so
        ' translations print.
        Select Case stationID
            Case 1
                kitchen = mQuery.GetSetting("engonly_station1", "settings_pos", False, "")
            Case 2
                kitchen = mQuery.GetSetting("engonly_station2", "settings_pos", False, "")
            Case 3
                kitchen = mQuery.GetSetting("engonly_station3", "settings_pos", False, "")
            Case 4
                kitchen = mQuery.GetSetting("engonly_station4", "settings_pos", False, "")
            Case 5
                kitchen = mQuery.GetSetting("engonly_station5", "settings_pos", False, "")
            Case 6
                kitchen = mQuery.GetSetting("engonly_station6", "settings_pos", False, "")
        End Select
        ' kitchen_group Y selects the seat-grouped layout. Otherwise each pending row gets its own
        ' line.
        If mQuery.GetSetting("kitchen_group", "settings_pos", False, "") = "Y" Then
            ' Lists the distinct seats that have at least one qualifying row for this station, in
            ' seat order. Each seat drives one aggregate query below.
            query = "SELECT seat FROM pending_order WHERE id = '" & orderID & "' AND " & myPrinted & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "' OR printer3 = '" & stationID & "') GROUP BY seat ORDER BY seat"
            ' This connection keeps its reader open for the whole seat loop, so each nested query
            ' opens its own connection. A SqlConnection holds one open reader at a time unless
            ' multiple active result sets are enabled.
            Dim conn As New SqlConnection(mConnString)
            Dim comm As SqlCommand
            Dim reader As SqlDataReader
            Try
                conn.Open()
                comm = New SqlCommand(query, conn)
                reader = comm.ExecuteReader
                ' No seats means no rows for this station, so the whole chit, header included, is
                ' dropped.
                If reader.HasRows = False Then
                    conn.Dispose()
                    Return ""
                End If
                While reader.Read
                    ' Combines rows of the same item in this seat. SUM gives the quantity, and the
                    ' CASE maps X to E before MIN, so a group reads as edited when any row is E or
                    ' X, since E sorts before N and W. Columns used below: 1 quantity, 2 name, 3
                    ' price, 4 itemID, 5 status, 7, 8 and 11 printers, 10 seat.
                    query = "SELECT null, SUM(quantity), MAX(item_name), MAX(price), itemID, MIN(CASE WHEN printed = 'E' OR printed = 'X' THEN 'E' ELSE printed END), MIN(print_priority), MAX(printer1), MAX(printer2), MAX(special_id), seat, MAX(printer3) FROM pending_order WHERE id = '" & orderID & "' AND " & myPrinted & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "' OR printer3 = '" & stationID & "') AND seat = " & reader.GetValue(0) & " GROUP BY itemID, seat ORDER BY MIN(print_priority)"


                    Try
                        ' mConn, mCommand and mReader are class-level members, replaced for each
                        ' seat.
                        mConn = New SqlConnection(mConnString)
                        mConn.Open()
                        mCommand = New SqlCommand(query, mConn)
                        mReader = mCommand.ExecuteReader()
                        'Skip a seat with no items; exit if no item was added yet
                        If mReader.HasRows = False Then
                            mReader.Close()
                            mConn.Close()
                            mConn.Dispose()
                            If totalStationItems = 0 Then
                                mytext1 = ""
                                conn.Dispose()
                                Return mytext1
                            End If
                            Continue While
                        End If
                        Dim connMod As SqlConnection
                        Dim reader2 As SqlDataReader
                        Dim command As SqlCommand
                        Dim chitName As String

                        While mReader.Read
                            Dim qEnd As Integer
                            qEnd = mReader.GetValue(1)
                            Dim newQ As String
                            ' Pads the quantity to a fixed width in the Courier font. A quantity
                            ' of 5 gives "5" plus two spaces and 12 gives "12" plus one, so item
                            ' names line up for quantities below 100.
                            If qEnd > 9 Then
                                newQ = " "
                            Else
                                newQ = "  "
                            End If
                            chitName = ""
                            ' itemID 0 marks a custom item. It gets the CI prefix and its price,
                            ' while menu items print without a price.
                            If mReader.GetValue(4) = 0 Then
                                chitName = "CI - "
                            End If
                            Dim printPrice As String = ""
                            If mReader.GetValue(4) = 0 Then
                                printPrice = Format(mReader.GetDecimal(3), "c")
                            End If
                            chitField = "SELECT item_abb FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"
                            ' Uses the short name from menu_items when one is set, otherwise the
                            ' name stored on the pending row.
                            If mQuery.SelectString(chitField, 0) <> "" Then
                                chitName = chitName & qEnd & newQ & mQuery.SelectString(chitField, 0) & " " & printPrice
                            Else
                                chitName = chitName & qEnd & newQ & mReader.GetString(2) & " " & printPrice
                            End If

                            If kitchen <> "Y" Then
                                chitField = "SELECT text FROM lang_items WHERE item_id = " & mReader.GetValue(4)
                                If mQuery.NumRows(chitField) <> 0 Then
                                    Dim newText As String = mQuery.SelectString(chitField, 0)
                                    Dim newChit As String = ""
                                    newChit = AsciiEncode(newText)
                                    ' Translated text goes on its own line in font f1 at fs40,
                                    ' then fonts return to f0 fs20. The newQ padding indents it
                                    ' under the item name.
                                    chitName = chitName & "\par" & vbNewLine & "\f1\fs40  " & newQ & newChit & " \f0\fs20"
                                End If
                            End If

                            ' Dashed divider between seats. For example, seats 1, 1, 2 give one
                            ' divider before the first seat-2 line. A change away from seat 0 gets
                            ' none, because lastSeat 0 reads as no previous line.
                            If mReader.GetValue(10) <> lastSeat And lastSeat <> 0 Then
                                mytext1 = mytext1 + "------------------------------\par" & vbNewLine
                            End If
                            lastSeat = mReader.GetValue(10)
                            If mReader.GetString(5) = "E" Or mReader.GetString(5) = "X" Then
                                mytext1 = mytext1 + " ***** EDITED ITEM ***** " & "\par" & vbNewLine
                            End If

                            mytext1 = mytext1 + "\fs30 " + chitName + "\par\fs20 " & vbNewLine
                            ' Station Items counts units, not lines: two lines with quantities 3
                            ' and 1 add 4.
                            totalStationItems = totalStationItems + qEnd

                            connMod = New SqlConnection(mConnString)
                            Dim lastOption As Integer = 0
                            ' Fetches the individual pending rows behind this aggregate line, with
                            ' the same status and station filter, so their options and printed
                            ' flags are handled row by row.
                            query = "SELECT unique_id, quantity FROM pending_order WHERE id = " & orderID & " AND " & myPrinted & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "' OR printer3 = '" & stationID & "') AND itemID = '" & mReader.GetValue(4) & "' AND seat = " & mReader.GetValue(10)
                            Try
                                connMod.Open()
                                command = New SqlCommand(query, connMod)
                                reader2 = command.ExecuteReader
                                While reader2.Read

                                    Dim connModi As New SqlConnection(mConnString)
                                    query = "SELECT option_name, modifier, optionID, qty_mod, optionID, price FROM pending_options WHERE unique_id = '" & reader2.GetValue(0) & "' ORDER BY print_priority, timestamp"
                                    Try
                                        connModi.Open()
                                        Dim commandModi As New SqlCommand(query, connModi)
                                        Dim readerModi As SqlDataReader = commandModi.ExecuteReader()
                                        While readerModi.Read()
                                            ' When the item group has several rows, the first
                                            ' option of each later row is preceded by that row's
                                            ' quantity. lastOption holds the unique_id whose
                                            ' options were printed last, and its start value of 0
                                            ' means the first row's options get no prefix.
                                            If reader2.GetValue(0) <> lastOption And lastOption <> 0 Then
                                                mytext1 = mytext1 & "\fs24 " & reader2.GetValue(1) & " "
                                            End If
                                            lastOption = reader2.GetValue(0)

                                            Dim chitString As String
                                            chitString = readerModi.GetString(1)
                                            'Build string with needed spaces
                                            If chitString <> "" Then
                                                ' A modifier M becomes -M-. An empty modifier adds
                                                ' nothing.
                                                chitString = "-" & chitString & "-"
                                            End If
                                            ' A nonzero qty_mod follows the modifier, so modifier
                                            ' M with qty_mod 2 gives -M-2 and a space.
                                            If readerModi.GetValue(3) <> 0 Then
                                                chitString = chitString & readerModi.GetValue(3) & " "
                                            End If
                                            Dim qualCheck As String
                                            ' optionID 0 marks a custom option, which gets the CO
                                            ' prefix and, below, its price. Column 4 repeats
                                            ' optionID.
                                            If readerModi.GetValue(2) = 0 Then
                                                qualCheck = "CO "
                                            Else
                                                qualCheck = ""
                                            End If
                                            Dim chitPrice As String = ""
                                            If readerModi.GetValue(4) = 0 Then
                                                chitPrice = Format(readerModi.GetDecimal(5), "c")
                                            End If
                                            Dim chitModi As String
                                            chitModi = readerModi.GetString(0)

                                            chitField = "SELECT text FROM lang_options WHERE option_id = " & readerModi.GetValue(2)
                                            If mQuery.NumRows(chitField) <> 0 Then
                                                Dim newText As String = mQuery.SelectString(chitField, 0)
                                                Dim newChit As String = ""
                                                newChit = AsciiEncode(newText)
                                                ' Translated option text follows the price on its
                                                ' own line in f1, indented with the parent item's
                                                ' newQ padding.
                                                chitPrice = chitPrice & "\par" & vbNewLine & "\f1\fs40  " & newQ & newChit & " \f0\fs20"
                                            End If
                                            ' Option line at fs24 (12 pt): CO prefix, modifier and
                                            ' quantity, option name, price and any translation,
                                            ' then back to fs20.
                                            mytext1 = mytext1 + "\fs24 " + qualCheck & chitString & " " & readerModi.GetString(0) + " " + chitPrice + "\fs20\par" & vbNewLine
                                        End While
                                        readerModi.Close()
                                        connModi.Close()
                                        connModi.Dispose()

                                    Catch x As SqlException
                                        ' A failed option query is logged and the row loop carries
                                        ' on, leaving that row's options off the chit.
                                        connModi.Dispose()
                                        ErrorLog.AppEventLog(x, "")
                                    End Try

                                    ' Marks the row printed only when none of the group's printer
                                    ' columns names a station above this one. A row routed to
                                    ' stations 2 and 4 is left unchanged by station 2 and set to Y
                                    ' by station 4. The update goes through mQuery, apart from the
                                    ' readers open here.
                                    If mReader.GetValue(7) <= stationID And mReader.GetValue(8) <= stationID And mReader.GetValue(11) <= stationID Then

                                        query = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & reader2.GetValue(0) & "'"
                                        mQuery.NonQuery(query)
                                    End If
                                End While
                                reader2.Close()
                                command.Dispose()
                                connMod.Close()
                                connMod.Dispose()


                            Catch ex As Exception
                                ' Any other failure while handling this item's rows is logged, and
                                ' the next aggregate line is processed.
                                ErrorLog.AppEventLog(ex, "")
                                connMod.Dispose()
                            End Try
                        End While
                        mReader.Close()
                        mConn.Close()
                        mConn.Dispose()
                    Catch ReportError As SqlException
                        ' SQL errors for a seat are logged and the loop moves on to the next seat.
                        mConn.Dispose()
                        ErrorLog.AppEventLog(ReportError, "")
                    End Try

                End While
                reader.Close()
                comm.Dispose()
                conn.Close()
                conn.Dispose()
            Catch ex As Exception
                ' The header and any lines already gathered still receive the footer after this is
                ' logged.
                conn.Dispose()
                ErrorLog.AppEventLog(ex, "")
            End Try
        Else
            ' lastApp starts as Q, a value isApp is not compared against elsewhere, so the
            ' APPETISERS header prints only when the first row is an appetiser.
            Dim lastApp As String = "Q"
            ' Flat layout with one line per pending row. isApp DESC puts Y rows first, then rows
            ' follow in seat order. Column 11 is isApp and column 12 is printer3.
            query = "SELECT unique_id, quantity, item_name, price, itemid, printed, print_priority, printer1, printer2, special_id, seat, isApp, printer3 FROM pending_order WHERE id = '" & orderID & "' AND " & myPrinted & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "' OR printer3 = '" & stationID & "') ORDER BY isApp DESC, seat"
            Try
                mConn = New SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlCommand(query, mConn)
                mReader = mCommand.ExecuteReader()
                'Exit Function if there no items
                If mReader.HasRows = False Then
                    mytext1 = ""
                    mReader.Close()
                    mConn.Close()
                    mConn.Dispose()
                    Return mytext1
                End If
                Dim connMod As SqlConnection
                Dim reader2 As SqlDataReader
                Dim command As SqlCommand
                Dim chitName As String
                While mReader.Read
                    Dim qEnd As Integer
                    ' Quantity of this single row, padded and totalled the same way as in the
                    ' grouped layout.
                    qEnd = mReader.GetValue(1)
                    Dim newQ As String
                    If qEnd > 9 Then
                        newQ = " "
                    Else
                        newQ = "  "
                    End If
                    chitName = ""
                    If mReader.GetValue(4) = 0 Then
                        chitName = "CI - "
                    End If
                    Dim printPrice As String = ""
                    If mReader.GetValue(4) = 0 Then
                        printPrice = Format(mReader.GetDecimal(3), "c")
                    End If
                    chitField = "SELECT item_abb FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"
                    If mQuery.SelectString(chitField, 0) <> "" Then
                        chitName = chitName & qEnd & newQ & mQuery.SelectString(chitField, 0) & " " & printPrice
                    Else
                        chitName = chitName & qEnd & newQ & mReader.GetString(2) & " " & printPrice
                    End If

                    If kitchen <> "Y" Then
                        chitField = "SELECT text FROM lang_items WHERE item_id = " & mReader.GetValue(4)
                        If mQuery.NumRows(chitField) <> 0 Then
                            Dim newText As String = mQuery.SelectString(chitField, 0)
                            Dim newChit As String = ""
                            newChit = AsciiEncode(newText)
                            chitName = chitName & "\par" & vbNewLine & "\f1\fs40  " & newQ & newChit & " \f0\fs20"
                        End If
                    End If
                    If mReader.GetString(11) = "Y" And lastApp = "Q" Then
                        mytext1 = mytext1 & "\b ----------APPETISERS-----------\b0\par" & vbNewLine
                    End If
                    ' ENTREES appears when the previous line was an appetiser and this one has
                    ' isApp empty or N. Rows Y, Y, N print APPETISERS before the first and ENTREES
                    ' before the third, and with no appetisers neither header appears.
                    If (mReader.GetString(11) = "" Or mReader.GetString(11) = "N") And lastApp = "Y" Then
                        mytext1 = mytext1 & "\b -----------ENTREES-------------\b0\par" & vbNewLine
                    End If
                    lastApp = mReader.GetString(11)
                    ' Seat dividers follow the grouped rule, but because rows are sorted by isApp
                    ' first, seats can repeat across the appetiser and entree sections.
                    If mReader.GetValue(10) <> lastSeat And lastSeat <> 0 Then
                        mytext1 = mytext1 & "------------------------------\par" & vbNewLine
                    End If
                    lastSeat = mReader.GetValue(10)
                    If mReader.GetString(5) = "E" Or mReader.GetString(5) = "X" Then
                        mytext1 = mytext1 & " ***** EDITED ITEM ***** " & "\par" & vbNewLine
                    End If

                    mytext1 = mytext1 + "\fs30 " + chitName + "\par\fs20 " & vbNewLine
                    totalStationItems = totalStationItems + qEnd
                    ' Same printed rule as the grouped layout, applied before this row's options
                    ' are read. printer3 is column 12 here rather than 11.
                    If mReader.GetValue(7) <= stationID And mReader.GetValue(8) <= stationID And mReader.GetValue(12) <= stationID Then

                        query = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & mReader.GetValue(0) & "'"
                        mQuery.NonQuery(query)
                    End If

                    Dim connModi As New SqlConnection(mConnString)
                    ' Options for this single row in print order. Unlike the grouped layout, no
                    ' quantity prefix is added.
                    query = "SELECT option_name, modifier, optionID, qty_mod, optionID, price FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "' ORDER BY print_priority, timestamp"
                    Try
                        connModi.Open()
                        Dim commandModi As New SqlCommand(query, connModi)
                        Dim readerModi As SqlDataReader = commandModi.ExecuteReader()
                        While readerModi.Read()

                            Dim chitString As String
                            chitString = readerModi.GetString(1)
                            'Build string with needed spaces
                            If chitString <> "" Then
                                chitString = "-" & chitString & "-"
                            End If
                            If readerModi.GetValue(3) <> 0 Then
                                chitString = chitString & readerModi.GetValue(3) & " "
                            End If
                            Dim qualCheck As String
                            If readerModi.GetValue(2) = 0 Then
                                qualCheck = "CO "
                            Else
                                qualCheck = ""
                            End If
                            Dim chitPrice As String = ""
                            If readerModi.GetValue(4) = 0 Then
                                chitPrice = Format(readerModi.GetDecimal(5), "c")
                            End If
                            Dim chitModi As String
                            chitModi = readerModi.GetString(0)

                            chitField = "SELECT text FROM lang_options WHERE option_id = " & readerModi.GetValue(2)
                            If mQuery.NumRows(chitField) <> 0 Then
                                Dim newText As String = mQuery.SelectString(chitField, 0)
                                Dim newChit As String = ""
                                newChit = AsciiEncode(newText)
                                chitPrice = chitPrice & "\par" & vbNewLine & "\f1\fs40  " & newQ & newChit & " \f0\fs20"
                            End If

                            mytext1 = mytext1 & "\fs24 " & qualCheck & chitString & " " & readerModi.GetString(0) & " " & chitPrice & "\fs20\par" & vbNewLine

                        End While
                        readerModi.Close()
                        connModi.Close()
                        connModi.Dispose()
                    Catch x As SqlException
                        ' A failed option query is logged and the next item row is still printed.
                        connModi.Dispose()
                        ErrorLog.AppEventLog(x, "")
                    End Try
                End While
                mReader.Close()
                mConn.Close()
                mConn.Dispose()
            Catch ReportError As SqlException
                ' An SQL failure stops the item listing, but the header and lines already built
                ' still get the footer.
                mConn.Dispose()
                ErrorLog.AppEventLog(ReportError, "")
            End Try
        End If

        ' Footer: Station Items is the unit count summed above, Total Items is the caller's
        ' figure, and the time is the one captured at the start.
        mytext1 = mytext1 & "\par" & vbNewLine & "\par" & vbNewLine & "Station Items: " & totalStationItems & "\par" & vbNewLine & "Total Items: " & totalItems & "\par" & vbNewLine & "\par" & vbNewLine & "Term: " & terminal & "\par" & vbNewLine & thisTime
        query = "SELECT notes FROM orders WHERE order_id = " & orderID
        If mQuery.SelectString(query, 0) <> "" Then
            ' Escapes the notes for RTF by doubling backslashes first, then escaping braces. Doing
            ' braces first would let their new backslashes be doubled, turning { into \\{.
            mytext1 = mytext1 + "\par" & vbNewLine & "\par" & vbNewLine & "Order Notes: \par" & vbNewLine & Replace(Replace(Replace(mQuery.SelectString(query, 0), "\", "\\"), "{", "\{"), "}", "\}")
        End If

        ' This check runs after the item loops, so the printed updates have already been sent when
        ' an inactive station gets an empty string.
        If Not StationActive(stationID) Then
            Return ""
        End If

        Return mytext1

    End Function

End Class
