' Builds the text of one kitchen ticket for one order and one printer station, returning printer
' escape sequences and text, or an empty string when the station has no matching items or is not
' active. Header pieces (order-type block, paid and scheduled banners, order number, table or
' employee line) are read from settings_pos and the order tables through mQuery, then joined into
' compInfo in a fixed order. An item loop then reads the station's pending_order rows on mConn and
' opens a second connection per item for its pending_options. Rows are marked printed only when
' this station is the last one they route to. Footer counts, terminal, time, notes and paper feed
' close the ticket; red, mConn, mCommand and mReader are class members, not locals, and this
' method assigns them.
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient

Partial Public Class Orders

    ''' <summary>
    ''' stationID both filters the items (printer1 to printer3) and decides whether a row is marked
    ''' printed; sendKitchen narrows which printed states are selected; contEnd "C" or "E" forces a
    ''' CONTINUE or END ORDER line; classify, when given, is printed as a large centered line before
    ''' the items.
    ''' </summary>
    Public Function CreateKitchenReceipt(ByVal restaurantName As String, ByVal chars As Integer, ByVal orderID As Integer, ByVal method As String, ByVal stationID As Integer, _
                                         ByVal stationName As String, ByVal employeeID As Integer, ByVal terminal As String, ByVal kitchenID As Integer, ByVal totalItems As Integer, _
                                         Optional ByVal invoiceID As String = "0", Optional ByVal tableID As Integer = 0, Optional ByVal sendKitchen As Boolean = False, _
                                         Optional ByVal classify As String = "", Optional ByVal contEnd As String = "")

        ' Holds the single ESC character (set to Chr(27) below) that starts every "|xx" printer
        ' sequence in this method.
        Dim esc As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        Dim orderStr As String
        Dim employeeName As String
        Dim orderNum As String
        Dim sendSchedOrder As Boolean
        Dim orderSchedule As Object
        Dim receiptStr As String = ""
        Dim tableNum As Integer
        Dim query As String
        Dim cusName As String
        Dim tableNumStr As String
        Dim tableStr As String = ""
        Dim oNumStr As String
        Dim contText As String
        Dim numGuests, numGuestsStr As String
        Dim dTime, dCustID, dAddID, dCustIDP, dAddIDP As Integer
        Dim dTimeStr, dCustNameStr, dCustPhoneStr, dAddressStr, dCustNameStrP, dCustPhoneStrP, dAddressStrP As String
        Dim dZipcodeStr, dCityStr, dStateStr, dZipcodeStrP, dCityStrP, dStateStrP As String
        Dim duniqueID As String
        Dim linePrint As String
        Dim sItems As Integer = 0
        Dim cSize As String
        Dim schedText As String

        ' Captured once at the start in the general short date and time format and printed in the
        ' footer beside the terminal name.
        Dim orderDate As String = Format(Now, "g")

        'Item Receipt Format
        Dim printQty As Integer                 'How many units to print
        Dim priReference As Integer             'Highest priority item order printed (by print_priority)
        Dim priEOF As Integer                   'For knowing when the final receipt print is on final kitchen printer
        Dim itemName As String                  'Item name received from collection
        Dim options As String                    'Options (modifiers) name received from collection
        Dim optModifier As String               'People option attribute from collection
        Dim optName As String                   'Actual name of the options being printed
        Dim pUniqueID As String                          'Unique ID form pending_orders table

        'Other receipt formatting
        Dim optionsStr As String
        Dim itemStr As String
        Dim iQueryStr As String
        Dim iQuantity As Double
        Dim qtyStr As String
        Dim pID As Integer
        Dim priProtect As Integer   'Register number of current highest print priority batch 
        Dim sidProtect As Integer
        Dim itemMods As String
        Dim itemPrice As String

        Dim optStr As String
        Dim optModifyStr As String


        Dim compInfo As String

        schedText = ""
        query = "SELECT receipt_size FROM settings_pos"
        ' receipt_size 1 to 4 maps to "|1C" to "|4C"; any other value leaves cSize Nothing, which
        ' VB concatenates as an empty string, so size-dependent parts then print with no size
        ' sequence. The same query runs up to four times, once per branch.
        If mQuery.SelectInteger(query, 0) = 1 Then
            cSize = "|1C"
        ElseIf mQuery.SelectInteger(query, 0) = 2 Then
            cSize = "|2C"
        ElseIf mQuery.SelectInteger(query, 0) = 3 Then
            cSize = "|3C"
        ElseIf mQuery.SelectInteger(query, 0) = 4 Then
            cSize = "|4C"
        End If

        '7th char is black, 8th char is text size
        esc.Value = Chr(27)

        'Setup red ribbon
        query = "SELECT kitchen_red FROM settings_pos"
        If mQuery.SelectString(query, 0) = "Y" Then
            ' red is a class member, not a local; it is set here and then prefixed to the
            ' order-type header, the priority separators, each option indent and the total in the
            ' footer, so a "Y" colours all of them.
            red = esc.Value & "|rC"
        Else
            red = ""
        End If

        '****STUFF FOR KITCHEN RECEIPT******
        'Setup employee name
        query = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS name FROM employees WHERE employee_id = '" & employeeID & "'"
        ' Server or employee first name, later printed on the table line for table service or on
        ' the Employee line otherwise.
        employeeName = mQuery.SelectString(query, 0)
        sendSchedOrder = False

        'Method used to create the initial part of the order conditional on the type of order being placed
        'Method letter abbreviations
        Select Case method.Trim

            ' method is trimmed for this Select but not for the prefix Select further down, so a
            ' padded code still gets its header here but no order number prefix there.
            Case "D"        'Dine-In
                receiptStr = red & esc.Value & "|4CDine In Order" & esc.Value & "|N"

            Case "T"        'Takeout
                ' T, TP, V and VP all read ready_date as a yyyyMMddHHmm string; Mid picks month,
                ' day, year, hour and minute, so "yyyyMMddHHmm" becomes "MM/dd/yyyy HH:mm" for
                ' display.
                query = "SELECT customer_id, ready_date FROM orders_pending WHERE id = " & orderID
                dCustID = mQuery.SelectInteger(query, 0)
                dTimeStr = Mid(mQuery.SelectString(query, 1), 5, 2) & "/" & Mid(mQuery.SelectString(query, 1), 7, 2) & "/" & Mid(mQuery.SelectString(query, 1), 1, 4) & " " & Mid(mQuery.SelectString(query, 1), 9, 2) & ":" & Mid(mQuery.SelectString(query, 1), 11, 2)
                query = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) FROM customers WHERE customer_id = " & dCustID
                dCustNameStr = mQuery.SelectString(query, 0)
                dCustPhoneStr = mQuery.SelectString(query, 1)
                receiptStr = red & esc.Value & "|4CTakeout Order" & esc.Value & "|N" & vbNewLine & esc.Value & "|N" & dCustNameStr & vbNewLine & dCustPhoneStr & vbNewLine & vbNewLine & "Order should be ready at: " & dTimeStr
                ' Rebuilds yyyyMMddHHmm from the display string (year at 7, month at 1, day at 4,
                ' hour at 12, minute at 15) and compares it as text with now plus one hour;
                ' fixed-width digits make text order match time order, so a ready time more than
                ' an hour away marks the order scheduled.
                If (Mid(dTimeStr, 7, 4) & Mid(dTimeStr, 1, 2) & Mid(dTimeStr, 4, 2) & Mid(dTimeStr, 12, 2) & Mid(dTimeStr, 15, 2)) > Format(Now.AddHours(1), "yyyyMMddHHmm") Then
                    sendSchedOrder = True
                End If

            Case "TP"     'Takeout Post Paid         
                ' Same as the T case but keeps the results in the P-suffixed variables; the
                ' printed header is identical.
                query = "SELECT customer_id, ready_date FROM orders_pending WHERE id = " & orderID
                dCustIDP = mQuery.SelectInteger(query, 0)
                dTimeStr = Mid(mQuery.SelectString(query, 1), 5, 2) & "/" & Mid(mQuery.SelectString(query, 1), 7, 2) & "/" & Mid(mQuery.SelectString(query, 1), 1, 4) & " " & Mid(mQuery.SelectString(query, 1), 9, 2) & ":" & Mid(mQuery.SelectString(query, 1), 11, 2)
                query = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) FROM customers WHERE customer_id = " & dCustIDP
                dCustNameStrP = mQuery.SelectString(query, 0)
                dCustPhoneStrP = mQuery.SelectString(query, 1)
                receiptStr = red & esc.Value & "|4CTakeout Order" & esc.Value & "|N" & vbNewLine & esc.Value & "|N" & dCustNameStrP & vbNewLine & dCustPhoneStrP & vbNewLine & vbNewLine & "Order should be ready at: " & dTimeStr
                If (Mid(dTimeStr, 7, 4) & Mid(dTimeStr, 1, 2) & Mid(dTimeStr, 4, 2) & Mid(dTimeStr, 12, 2) & Mid(dTimeStr, 15, 2)) > Format(Now.AddHours(1), "yyyyMMddHHmm") Then
                    sendSchedOrder = True
                End If

            Case "V"        'Delivery  
                ' Delivery also reads address_id so the decrypted street lines and the city, state
                ' and zip line can be printed under the phone number.
                query = "SELECT customer_id, ready_date, address_id FROM orders_pending WHERE id = " & orderID
                dCustID = mQuery.SelectInteger(query, 0)
                dAddID = mQuery.SelectInteger(query, 2)
                dTimeStr = Mid(mQuery.SelectString(query, 1), 5, 2) & "/" & Mid(mQuery.SelectString(query, 1), 7, 2) & "/" & Mid(mQuery.SelectString(query, 1), 1, 4) & " " & Mid(mQuery.SelectString(query, 1), 9, 2) & ":" & Mid(mQuery.SelectString(query, 1), 11, 2)
                query = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) FROM customers WHERE customer_id = " & dCustID
                dCustNameStr = mQuery.SelectString(query, 0)
                dCustPhoneStr = mQuery.SelectString(query, 1)
                query = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) FROM customers_addresses WHERE address_id = " & dAddID
                ' The address is printed on two lines: street (address1 and address2 joined by a
                ' space) and then city, state and zipcode.
                dAddressStr = mQuery.SelectString(query, 0) & vbNewLine & mQuery.SelectString(query, 1)
                receiptStr = red & esc.Value & "|4CDelivery Order" & esc.Value & "|N" & vbNewLine & esc.Value & "|N" & dCustNameStr & vbNewLine & dCustPhoneStr & vbNewLine & dAddressStr & vbNewLine & "Order should be ready at: " & dTimeStr
                If (Mid(dTimeStr, 7, 4) & Mid(dTimeStr, 1, 2) & Mid(dTimeStr, 4, 2) & Mid(dTimeStr, 12, 2) & Mid(dTimeStr, 15, 2)) > Format(Now.AddHours(1), "yyyyMMddHHmm") Then
                    sendSchedOrder = True
                End If

            Case "VP"
                query = "SELECT customer_id, ready_date, address_id FROM orders_pending WHERE id = " & orderID
                dCustIDP = mQuery.SelectInteger(query, 0)
                dAddIDP = mQuery.SelectInteger(query, 2)
                dTimeStr = Mid(mQuery.SelectString(query, 1), 5, 2) & "/" & Mid(mQuery.SelectString(query, 1), 7, 2) & "/" & Mid(mQuery.SelectString(query, 1), 1, 4) & " " & Mid(mQuery.SelectString(query, 1), 9, 2) & ":" & Mid(mQuery.SelectString(query, 1), 11, 2)
                query = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) FROM customers WHERE customer_id = " & dCustIDP
                dCustNameStrP = mQuery.SelectString(query, 0)
                dCustPhoneStrP = mQuery.SelectString(query, 1)

                query = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) FROM customers_addresses WHERE address_id = " & dAddIDP
                dAddressStrP = mQuery.SelectString(query, 0) & vbNewLine & mQuery.SelectString(query, 1)
                receiptStr = red & esc.Value & "|4CDelivery Order" & esc.Value & "|N" & vbNewLine & esc.Value & "|N" & dCustNameStrP & vbNewLine & dCustPhoneStrP & vbNewLine & dAddressStrP & vbNewLine & "Order should be ready at: " & dTimeStr
                If (Mid(dTimeStr, 7, 4) & Mid(dTimeStr, 1, 2) & Mid(dTimeStr, 4, 2) & Mid(dTimeStr, 12, 2) & Mid(dTimeStr, 15, 2)) > Format(Now.AddHours(1), "yyyyMMddHHmm") Then
                    sendSchedOrder = True
                End If

            Case "L"        'Table Service
                ' Only the table service header uses the configured cSize; the other headers are
                ' always "|4C".
                receiptStr = red & esc.Value & cSize & "Table Service" & esc.Value & "|N"

            Case "B"        'Bar Tab
                query = "SELECT customer_fname FROM orders_tabs WHERE order_id = " & orderID
                ' Bar orders print the first name stored on orders_tabs rather than a customers
                ' lookup.
                receiptStr = red & esc.Value & "|4CBar Order" & esc.Value & "|N" & vbNewLine & esc.Value & "|N" & mQuery.SelectString(query, 0)

            Case "F"        'For Here
                query = "SELECT customer_id FROM orders_pending WHERE id = " & orderID
                ' Only customer_id values above 3 are looked up. The right side of the next
                ' assignment still uses the orders_pending query, because it is evaluated before
                ' query is replaced. Otherwise cusName stays Nothing and an empty name line is
                ' printed.
                If mQuery.SelectInteger(query, 0) > 3 Then
                    query = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = " & mQuery.SelectInteger(query, 0)
                    cusName = mQuery.SelectString(query, 0) & " " & mQuery.SelectString(query, 1)
                End If
                ' For Here and To Go put the customer name on its own "|4C" line under the header.
                receiptStr = red & esc.Value & "|4CFor Here" & esc.Value & "|N" & vbNewLine & esc.Value & "|4C" & cusName

            Case "G"
                query = "SELECT customer_id FROM orders_pending WHERE id = " & orderID
                If mQuery.SelectInteger(query, 0) > 3 Then
                    query = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = " & mQuery.SelectInteger(query, 0)
                    cusName = mQuery.SelectString(query, 0) & " " & mQuery.SelectString(query, 1)
                End If
                receiptStr = red & esc.Value & "|4CTo Go" & esc.Value & "|N" & vbNewLine & esc.Value & "|4C" & cusName

            Case "U"        'Drive Thru
                ' Drive Thru has no customer block; its order number is built differently below.
                receiptStr = red & esc.Value & "|4CDrive Thru" & esc.Value & "|N"

        End Select


        'End customer information region

        '***PAID*** check
        contText = ""
        ' A PAID banner needs at least one ticket row for the order and no ticket with paid = 'N';
        ' an order with no tickets gets no banner from this check.
        query = "SELECT null FROM orders_tickets WHERE order_id = " & orderID
        If mQuery.NumRows(query) > 0 Then
            query = "SELECT null FROM orders_tickets WHERE order_id = " & orderID & " AND paid = 'N'"
            If mQuery.NumRows(query) = 0 Then
                contText = esc.Value & "|cA*** PAID ***" & vbNewLine & esc.Value & "|N"
            End If
        End If

        '***PAID*** online orders
        If terminal = "Online" Then
            ' Online orders are judged by the paid flag on orders_pending instead; a "Y" sets the
            ' same banner whatever the ticket check found.
            query = "SELECT paid FROM orders_pending WHERE id = " & orderID
            If mQuery.SelectString(query, 0) = "Y" Then
                contText = esc.Value & "|cA*** PAID ***" & vbNewLine & esc.Value & "|N"
            End If
        End If

        orderNum = ""
        tableNumStr = ""
        oNumStr = ""



        'Get order number from pending order
        If method <> "U" Then
            ' A stored order_num is used as is; when it is empty the last two digits of orderID
            ' are used, so 1234 gives "34" and 7 gives "7".
            query = "SELECT order_num FROM orders_pending WHERE id = " & orderID

            If mQuery.SelectString(query, 0) <> "" Then
                orderNum = mQuery.SelectString(query, 0)
            Else
                orderNum = Microsoft.VisualBasic.Right(orderID, 2)
            End If

            If contEnd = "C" Then
                tableNumStr = "CONTINUE ORDER"
            ElseIf contEnd = "E" Then
                tableNumStr = "END ORDER"
            End If

        Else
            query = "SELECT order_num FROM orders_pending WHERE id = " & orderID

            If mQuery.SelectString(query, 0) <> "" Then
                ' Drive Thru joins the last two digits of orderID with order_num, so id 1234 with
                ' order_num "A" gives "34A". An order_num of "Z" prints END ORDER and any other
                ' value prints CONTINUE ORDER.
                orderNum = Microsoft.VisualBasic.Right(orderID, 2) & mQuery.SelectString(query, 0)
                If mQuery.SelectString(query, 0) <> "Z" Then
                    tableNumStr = "CONTINUE ORDER"
                Else
                    tableNumStr = "END ORDER"
                End If
            Else
                orderNum = Microsoft.VisualBasic.Right(orderID, 2)
            End If
        End If

        ' Runs for every method after the branch above, so a contEnd of "C" or "E" overrides the
        ' Drive Thru continue or end text.
        If contEnd = "C" Then
            tableNumStr = "CONTINUE ORDER"
        ElseIf contEnd = "E" Then
            tableNumStr = "END ORDER"
        End If
        ' Adds a one-letter prefix for D, T, G, L, B and V; TP, VP, F and U keep the bare number.
        Select Case method

            Case "D"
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


        ' The order number line appears only when the show_ordernum setting is "Y", but the
        ' CONTINUE or END line is appended to oNumStr whatever that setting is.
        If mQuery.GetSetting("show_ordernum", "settings_pos", False, "") = "Y" Then
            oNumStr = "Order Number: " & esc.Value & "|4C" & orderNum & esc.Value & "|N" & vbNewLine
        Else
            oNumStr = ""
        End If

        If tableNumStr <> "" Then
            oNumStr += esc.Value & "|bC" & esc.Value & "|2C" & tableNumStr & vbNewLine
        End If


        ' Only table service with a nonzero tableID gets the table number, server and optional
        ' guest count; every other case prints the employee name instead.
        If tableID <> 0 And method = "L" Then   '(Not table service (0 tbl no) or bar (-1 tblno) or counter (0 tblno)
            'Get table number
            numGuestsStr = ""
            ' Guest count comes from tables_info and is shown only when the numGuests setting is
            ' "Y".
            If mQuery.GetSetting("numGuests", "settings_pos", False, "") = "Y" Then
                query = "SELECT numGuests FROM tables_info WHERE table_id = '" & tableID & "'"
                numGuestsStr = "Number of Guests: " & esc.Value & "|3C" & mQuery.SelectInteger(query, 0) & vbNewLine
            End If
            query = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
            tableStr = esc.Value & "|NTable #: " & esc.Value & cSize & esc.Value & "|bC" & mQuery.SelectString(query, 0) & vbNewLine & vbNewLine & esc.Value & "|NServer: " & esc.Value & cSize & employeeName & vbNewLine & numGuestsStr & vbNewLine
        Else
            tableStr += esc.Value & "|NEmployee: " & employeeName & vbNewLine & vbNewLine
        End If


        'Check for scheduled order
        query = "SELECT scheduled FROM orders_pending WHERE id = " & orderID
        ' A scheduled = 'Y' flag on orders_pending also sets the banner, so a dine-in order can be
        ' scheduled even without a ready_date check.
        If mQuery.SelectString(query, 0) = "Y" Then
            sendSchedOrder = True
        End If

        'Set schedule in text form if order is scheduled for later
        orderSchedule = ""
        ' orderSchedule is placed near the top of the ticket and again in the footer, so a
        ' scheduled order shows the banner twice.
        If sendSchedOrder = True Then
            orderSchedule = esc.Value & "|cA" & esc.Value & "|4C***** SCHEDULED ORDER *****" & vbNewLine
        End If

        compInfo = ""
        ' Substring(0, 4) throws when terminal is shorter than four characters or Nothing; the
        ' empty Catch then leaves compInfo empty, so such terminals simply get no source banner.
        Try
            If terminal = "Online" Then
                compInfo = esc.Value & "|cA" & esc.Value & "|4C**ONLINE ORDER**" & vbNewLine & vbNewLine
            ElseIf terminal.Substring(0, 4) = "Mobi" Then
                compInfo = esc.Value & "|cA" & esc.Value & "|4C**TABLET ORDER**" & vbNewLine & vbNewLine
            End If
        Catch ex As Exception
        End Try

        'Bring all the ticket elements together to make the ticket
        compInfo &= esc.Value & "|cA" & esc.Value & "|bC" & esc.Value & cSize & stationName & vbNewLine & esc.Value & "|4C" & "Order ID: " & DisplayOrderID(orderID) & vbNewLine & vbNewLine & orderSchedule & esc.Value & "|N" & contText & oNumStr & receiptStr & vbNewLine & tableStr

        ' Training mode is detected from the connection string containing "melratra_trainer". A
        ' nonzero InStr position counts as True.
        If InStr(mConnString, "melratra_trainer") Then
            compInfo = compInfo & vbNewLine & esc.Value & "|cA*** TRAINING MODE ***" & vbNewLine & vbNewLine & esc.Value & "|N"
        End If

        Dim pPrinted As String
        ' With sendKitchen only rows in state W or X are picked up; otherwise rows in N and E are
        ' also selected.
        If sendKitchen = True Then
            pPrinted = "(printed = 'W' OR printed = 'X')"
        Else
            pPrinted = "(printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X')"
        End If

        ' Printed after the header block and before the first item.
        If classify <> "" Then
            compInfo = compInfo & esc.Value & "|cA" & esc.Value & "|4C" & classify
        End If
        'Select the items from the order to be added to the ticket
        priReference = 0
        sidProtect = 0 'This needs to be set to 0 before it is reused again (don't comment it out/remove it)
        ' Rows routed to this station through any of the three printer columns are read, grouped
        ' by special_id and then by print_priority, which the separator and set-header logic below
        ' relies on.
        query = "SELECT unique_id, quantity, item_name, price, itemid, printed, print_priority, printer1, printer2, special_id, printer3 FROM pending_order WHERE id = '" & orderID & "' AND " & pPrinted & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "' OR printer3 = '" & stationID & "') ORDER BY special_id, print_priority"
        Try
            '*************************************
            'Item Loop
            '*************************************
            mConn = New SqlClient.SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(query, mConn)
            mReader = mCommand.ExecuteReader()

            ' With no rows the method returns an empty string at once, before the footer and the
            ' StationActive check.
            If Not mReader.HasRows Then     'Break out of here if there are no items for this printer
                compInfo = ""
                mReader.Close()
                mConn.Close()
                mConn.Dispose()
                Return compInfo
            End If

            ' compInfo already holds the header; each pass appends one item line, any set header
            ' or separator before it, and its option lines after it.
            Do While mReader.Read
                iQuantity = mReader.GetValue(1)

                ' Pads after the quantity so names line up: 2 gets four spaces and 12 gets three,
                ' so both names start in the same column.
                If iQuantity > 9 Then
                    qtyStr = "   "
                Else
                    qtyStr = "    "
                End If

                itemStr = ""
                ' An itemid of 0 gets the "CI - " prefix and, in the next check, its price
                ' formatted as currency after the name.
                If mReader.GetValue(4) = 0 Then
                    itemStr = "CI - "
                End If

                itemMods = ""
                If mReader.GetValue(4) = 0 Then
                    itemMods = Format(mReader.GetDecimal(3), "c")
                End If
                ' The menu abbreviation is preferred when one exists; otherwise the item_name
                ' stored on the pending row is printed.
                iQueryStr = "SELECT item_abb FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"
                If mQuery.SelectString(iQueryStr, 0) <> "" Then
                    itemStr &= iQuantity & qtyStr & mQuery.SelectString(iQueryStr, 0) & " " & itemMods
                Else
                    itemStr &= iQuantity & qtyStr & mReader.GetString(2) & " " & itemMods
                End If

                'Keep the item line to no more than 31 characters
                If itemStr.Length > 32 Then
                    ' Lines of 33 or more characters are cut to 31; a line of exactly 32 is kept
                    ' whole.
                    itemStr = itemStr.Substring(0, 31)
                End If

                ' A dashed separator is printed whenever print_priority changes, but not before
                ' the first item, because priReference starts at 0.
                If mReader.GetValue(6) <> priReference And priReference <> 0 Then
                    compInfo = compInfo & vbNewLine & esc.Value & "|N" & red & esc.Value & "|cA------------------------------" & vbNewLine
                End If

                priReference = mReader.GetValue(6)
                '*************************************
                '* Print the special ID display name *
                '*************************************
                If mReader.GetValue(9) <> 0 And mReader.GetValue(9) <> sidProtect Then
                    ' Reached when the row belongs to a set (special_id nonzero) that differs from
                    ' the previous row's set; a blank line separates it from an earlier set but
                    ' not from the top.
                    If sidProtect <> 0 Then
                        compInfo &= vbNewLine
                    End If
                    ' special_id points to orders_special_id, whose special_id in turn names the
                    ' menu_menus row whose name becomes the bold set header.
                    query = "SELECT special_id FROM orders_special_id WHERE special_uid = '" & mReader.GetValue(9) & "'"
                    pID = mQuery.SelectInteger(query, 0)

                    'Get the name of the set item
                    query = "SELECT menu_name FROM menu_menus WHERE menu_id = '" & pID & "'"
                    itemName = mQuery.SelectString(query, 0)

                    'Get the sum total of the price of the set item
                    query = "SELECT SUM(price) FROM pending_order WHERE special_id = '" & mReader.GetValue(6) & "'"
                    '*** Actually, we are not printing the price for set items on the item-receipt ***
                    compInfo = compInfo & esc.Value & "|bC" & itemName & vbNewLine & esc.Value & "|N"

                End If
                ' Remembering the set id means each set header prints only once for a run of rows
                ' ordered by special_id.
                sidProtect = mReader.GetValue(9)


                ' States E and X both print an edited-item marker above the item line.
                If mReader.GetString(5) = "E" Or mReader.GetString(5) = "X" Then
                    compInfo = compInfo & esc.Value & "|N ***** EDITED ITEM ***** " & vbNewLine
                End If
                compInfo = compInfo & vbNewLine & esc.Value & "|N" & esc.Value & cSize & esc.Value & "|bC" & itemStr & esc.Value & "|N" & vbNewLine
                ' Adds the item quantity to the station count for the footer; CInt rounds a
                ' fractional total.
                sItems = CInt(sItems + iQuantity)

                ' The row is marked printed only when stationID is at least each of printer1,
                ' printer2 and printer3, so a lower-numbered station sharing the item leaves it
                ' pending and a later run can still select it.
                If mReader.GetValue(7) <= stationID And mReader.GetValue(8) <= stationID And mReader.GetValue(10) <= stationID Then
                    'update printed status to 'Y'
                    'credit this to the kitchen right now, later this will be changed once we know what station it was made from
                    query = "UPDATE pending_order SET printed = 'Y', kitchen_id = " & kitchenID & ", datetime_printed = CURRENT_TIMESTAMP WHERE unique_id = '" & mReader.GetValue(0) & "'"
                    mQuery.NonQuery(query)
                End If


                'Option loop appended to current item
                optStr = ""
                ' Option lines start with red, eight spaces and the receipt size, indenting them
                ' under the item.
                optModifyStr = red & "        " & esc.Value & cSize
                priProtect = 0 'variable to verify whether it is the first line item or not
                optionsStr = ""
                ' A separate connection is opened because mReader is still open on mConn, and a
                ' SqlClient connection allows only one open reader unless multiple active result
                ' sets are enabled.
                Dim conn As New SqlConnection(mConnString)
                ' optionID is selected twice, at index 2 and index 4; both copies are tested for 0
                ' below.
                query = "SELECT option_name, modifier, optionID, qty_mod, optionID, price FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "' ORDER BY print_priority, timestamp"
                Try

                    conn.Open()
                    Dim cmd As SqlCommand

                    Dim rdr As SqlDataReader
                    cmd = New SqlCommand(query, conn)
                    rdr = cmd.ExecuteReader()
                    Do While rdr.Read()
                        ' A modifier such as NO becomes "-NO- " in front of the option name.
                        optModifier = rdr.GetString(1)

                        If optModifier <> "" Then
                            optModifier = "-" & optModifier & "- "
                        End If
                        ' A nonzero qty_mod is printed after the modifier; NULL or 0 adds nothing.
                        If rdr.IsDBNull(3) = False Then
                            If Not rdr.GetValue(3) = 0 Then
                                optModifier = optModifier & rdr.GetValue(3) & " "
                            End If
                        End If

                        'lookup and replace the item name, even if it is not great, at least the printer won't puke
                        If rdr.GetValue(2) = 0 Then
                            ' Options with optionID 0 get the "CO " prefix and, in the next check,
                            ' their price appended.
                            optName = "CO "
                        Else
                            optName = ""
                        End If

                        itemPrice = ""
                        If rdr.GetValue(4) = 0 Then
                            itemPrice = " " & Format(rdr.GetDecimal(5), "c")
                        End If

                        ' priProtect counts options on the current line; it is also raised at the
                        ' end of the pass, so only the first option of an item is treated as a
                        ' line start.
                        priProtect = priProtect + 1


                        ' With print_options_comma set, options are joined by commas on wrapped
                        ' lines; otherwise each option prints on its own indented line.
                        If mQuery.GetSetting("print_options_comma", "settings_pos", False, "") = "Y" Then

                            ' The first option opens the line with the indent; later ones add a
                            ' comma to both the printed text and the length tracker.
                            If priProtect > 1 Then
                                optStr = optStr & ","
                                optionsStr &= ","
                            Else
                                optStr = optStr & optModifyStr
                            End If


                            ' The option text is added to optionsStr before the length check, so
                            ' each option counts once toward the 24-character limit; a wrapped
                            ' line starts with it.
                            optionsStr = optionsStr & optName & optModifier & rdr.GetString(0) & itemPrice

                            'count the string length to verify it is 24 characters or less.
                            If optionsStr.Length > 24 Then
                                'Add an optModifyStr to allow enough space for further options (if there is any)
                                optStr &= vbNewLine & optModifyStr
                                ' Example: "-NO- Onions" is 11 characters and ",Extra Cheese"
                                ' brings it to 24, which still fits; ",Bacon" makes 30, so the
                                ' comma ends the old line and Bacon starts a new indented line
                                ' with optionsStr reset to "Bacon".
                                priProtect = 0
                                optionsStr = optName & optModifier & rdr.GetString(0) & itemPrice
                            End If
                            ' The option text is written once here whether or not a wrap happened
                            ' just before.
                            optStr = optStr & optName & optModifier & rdr.GetString(0) & itemPrice
                        Else

                            ' Each option line carries its own indent and newline, so no trailing
                            ' newline is needed after the loop in this mode.
                            optStr = optStr & optModifyStr & optName & optModifier & rdr.GetString(0) & itemPrice & vbNewLine

                        End If




                        ' Along with the increment above, this makes the first option after a wrap
                        ' get a comma, so a wrapped line ends in a comma.
                        priProtect = priProtect + 1
                    Loop
                    ' The option connection is closed for each item before the next item row is
                    ' read.
                    rdr.Close()
                    conn.Close()
                    conn.Dispose()
                Catch ex As SqlException
                    ' A failed option read is logged and the item keeps any options read so far;
                    ' the item loop goes on.
                    conn.Dispose()
                    ErrorLog.AppEventLog(ex, "")
                End Try
                'End of option loop


                If mQuery.GetSetting("print_options_comma", "settings_pos", False, "") = "Y" Then
                    ' Comma mode leaves its last line open, so one newline is added; list mode
                    ' lines are already terminated.
                    compInfo = compInfo & optStr & vbNewLine
                Else
                    compInfo = compInfo & optStr
                End If

            Loop
            ' Normal end of the item loop; closes the shared reader and connection.
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlException
            ' On a failure in the item loop the ticket keeps the items already appended and still
            ' gets its footer.
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try

        'End Of While Read
        'See if we want to show footer
        If mQuery.GetSetting("show_footer", "settings_pos", False, "") = "Y" Then
            ' Footer counts are optional: station items is the quantity sum from this loop, while
            ' total items is the caller's totalItems value.
            compInfo = compInfo & esc.Value & "|N" & vbNewLine & vbNewLine & "Station Items: " & esc.Value & "|bC" & sItems & esc.Value & "|N" & vbNewLine & "Total Items: " & esc.Value & "|bC" & red & totalItems & esc.Value & "|N" & vbNewLine & vbNewLine

        End If

        ' Terminal and the creation time always print; the scheduled banner repeats here.
        compInfo = compInfo & "Term: " & terminal & vbNewLine & orderDate & vbNewLine & orderSchedule

        'Determine if special instructions exist

        query = "SELECT notes FROM orders WHERE order_id = " & orderID
        ' Order notes from the orders table are added under a large centered heading when not
        ' empty.
        If mQuery.SelectString(query, 0) <> "" Then
            compInfo = compInfo & vbNewLine & vbNewLine & esc.Value & "|cA" & esc.Value & "|4C**** ORDER NOTES ****" & vbNewLine & esc.Value & "|N" & mQuery.SelectString(query, 0)
        End If
        ' With kitchen_cut set, seven blank lines are followed by the "|fP" sequence; otherwise
        ' ten blank lines are fed and no sequence is sent.
        If My.Settings.kitchen_cut Then
            compInfo = compInfo & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & esc.Value & "|fP"
        Else
            compInfo = compInfo & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine
        End If
        ' This check runs after the whole ticket is built and after the printed updates above, so
        ' an inactive station still marks its rows but gets an empty string back.
        If Not StationActive(stationID) Then
            Return ""
        End If
        Return compInfo
    End Function

End Class
