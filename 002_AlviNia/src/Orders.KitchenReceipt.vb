' Builds the text of one kitchen ticket for one order and one printing station, and returns it as
' a single string of printer escape sequences and lines instead of printing it.
' CreateKitchenReceipt first reads settings, order, customer and payment data to build a header
' block. It then reads the order's item rows for the station, appends each item and its options,
' and marks rows as printed as it goes. It relies on class-level state: mSQL holds the current
' query text, mQuery runs single-value lookups, mConn and mReader hold the item reader, and red
' holds the colour prefix. An empty string is returned when the station has no matching items.
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class Orders
    ''' <summary>
    ''' method selects the header and the order-number prefix (D, T, V, L, B, F, G, U). T and V pull
    ''' customer data and the ready time, F uses invoiceID, and L with a nonzero tableID prints
    ''' table details. contEnd "C" or "E" adds a continue or end line except for drive thru.
    ''' sendKitchen narrows which printed states are listed.
    ''' </summary>
    Public Function CreateKitchenReceipt(ByVal restaurantName As String, ByVal chars As Integer, ByVal orderID As Integer, ByVal method As String, ByVal stationID As Integer, ByVal stationName As String, ByVal employeeID As Integer, ByVal terminal As String, ByVal kitchenID As Integer, ByVal totalItems As Integer, Optional ByVal invoiceID As String = "0", Optional ByVal tableID As Integer = 0, Optional ByVal sendKitchen As Boolean = False, Optional ByVal classify As String = "", Optional ByVal contEnd As String = "")
        Dim fontSize As String
        Dim i As Integer
        ' One-character fixed-length string that holds ESC once set below; every formatting code
        ' on the ticket is this character followed by a pipe sequence.
        Dim myESC As New VB6.FixedLengthString(1)

        ' Timestamp in the current culture's general short date and time pattern, printed in the
        ' footer.
        Dim dateTime As String = Format(Now, "g")
        Dim header As String = ""
        Dim employee As String = ""
        Dim kitchenString As String = ""
        Dim stationItems As Integer = 0
        Dim scheduled As Boolean
        Dim sched As Object
        Dim employeeName As String
        Dim orderNum As String
        Dim contEndOrder As String
        Dim orderNumDisp As String
        Dim endString As String
        Dim paidString As String
        Dim stationFilter As String
        Dim itemName As String
        Dim qtySpace As String
        Dim abbrvSql As String
        Dim price As String
        Dim priority As Integer
        Dim specialID As Integer
        Dim menuID As Integer
        Dim menuName As String
        Dim optionName As String
        Dim optnSpace As String
        Dim optionType As String
        Dim optionPrice As String
        Dim optionsSQLConn As MySqlConnection

        ' Get receipt font size
        mSQL = "SELECT receipt_size FROM settings_pos"
        ' receipt_size 1 to 4 picks the size sequence reused for the header title, table number,
        ' item names and options.
        If mQuery.SelectInteger(mSQL, 0) = 1 Then
            fontSize = "|1C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 2 Then
            fontSize = "|2C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 3 Then
            fontSize = "|3C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 4 Then
            fontSize = "|4C"
        End If

        myESC.Value = Chr(27)

        ' Set red printing if enabled for the kitchen
        mSQL = "SELECT kitchen_red FROM settings_pos"
        ' A kitchen_red value of 'Y' makes red hold the colour sequence. Because red is
        ' class-level, it also prefixes the item separators, the option lines and the total count
        ' later on.
        If mQuery.SelectString(mSQL, 0) = "Y" Then
            red = myESC.Value & "|rC"
        Else
            red = ""
        End If

        ' GET EMPLOYEE NAME FROM EMPLOYEE ID SUPPLIED
        mSQL = "SELECT AES_DECRYPT(fname,'" + My.Settings.aesKey + "') AS name " & _
            "FROM employees " & _
            "WHERE employee_id = '" & employeeID & "'"
        ' First name decrypted with the key from application settings; printed as Employee or
        ' Server below.
        employeeName = mQuery.SelectString(mSQL, 0)

        scheduled = False

        Select Case method
            Case "D"
                ' Set header
                header = red & myESC.Value & fontSize & "Dine In Order" & myESC.Value & "|N"
            Case "T"
                ' Get customerID and ready date from orders_pending
                mSQL = "SELECT customer_id, ready_date FROM orders_pending WHERE id = " & orderID
                Dim customerID As Integer = mQuery.SelectInteger(mSQL, 0)
                ' ready_date is read as a packed digit string: characters 1-4 are the year, 5-6
                ' the month, 7-8 the day, 9-10 the hour and 11-12 the minute. It is rearranged
                ' into MM/dd/yyyy HH:mm for the ticket.
                Dim readyDate As String = Mid(mQuery.SelectString(mSQL, 1), 5, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 7, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 1, 4) & " " & Mid(mQuery.SelectString(mSQL, 1), 9, 2) & ":" & Mid(mQuery.SelectString(mSQL, 1), 11, 2)

                ' Get customer name and primary phone from customers
                Dim custName As String
                Dim custPhone As String
                mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" + My.Settings.aesKey + "'),' ',AES_DECRYPT(lname,'" + My.Settings.aesKey + "')), AES_DECRYPT(phone,'" + My.Settings.aesKey + "') " & _
                    "FROM customers " & _
                    "WHERE customer_id = " & customerID
                custName = mQuery.SelectString(mSQL, 0)
                custPhone = mQuery.SelectString(mSQL, 1)

                ' HEADER
                header = red & myESC.Value & fontSize & "Takeout Order" & myESC.Value & "|N" & vbCrLf _
                    & myESC.Value & "|N" & custName & vbCrLf & custPhone _
                    & vbCrLf & vbCrLf & "Order should be ready at: " & readyDate

                ' Determine whether customer should expect to wait for the order
                If (Mid(readyDate, 7, 4) & Mid(readyDate, 1, 2) & Mid(readyDate, 4, 2) & Mid(readyDate, 12, 2) & Mid(readyDate, 15, 2)) > Format(Now.AddHours(1), "yyyyMMddHHmm") Then
                    ' Taking readyDate's positions 7-10, 1-2, 4-5, 12-13 and 15-16 rebuilds
                    ' yyyyMMddHHmm. Both sides are fixed-width digit strings, so the string
                    ' comparison orders them like times. A ready time more than one hour from now
                    ' flags the ticket as scheduled.
                    scheduled = True
                End If
            Case "V"
                ' Get customerID and ready date from orders_pending
                mSQL = "SELECT customer_id, ready_date, address_id FROM orders_pending WHERE id = " & orderID
                Dim customerID As Integer = mQuery.SelectInteger(mSQL, 0)
                ' address_id comes from the same orders_pending row as the customer and ready
                ' date; the ready date uses the same digit layout as the takeout case.
                Dim addressID As Integer = mQuery.SelectInteger(mSQL, 2)
                Dim readyDate As String = Mid(mQuery.SelectString(mSQL, 1), 5, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 7, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 1, 4) & " " & Mid(mQuery.SelectString(mSQL, 1), 9, 2) & ":" & Mid(mQuery.SelectString(mSQL, 1), 11, 2)

                ' Get customer name and primary phone from customers
                Dim custName As String
                Dim custPhone As String
                mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" + My.Settings.aesKey + "'),' ',AES_DECRYPT(lname,'" + My.Settings.aesKey + "')), AES_DECRYPT(phone,'" + My.Settings.aesKey + "') " & _
                    "FROM customers " & _
                    "WHERE customer_id = " & customerID
                custName = mQuery.SelectString(mSQL, 0)
                custPhone = mQuery.SelectString(mSQL, 1)

                ' Get customer delivery address
                Dim deliveryAddress As String
                mSQL = "SELECT CONCAT(AES_DECRYPT(address1,'" + My.Settings.aesKey + "'),' ',AES_DECRYPT(address2,'" + My.Settings.aesKey + "')), CONCAT(city,', ',state,' ',zipcode) " & _
                    "FROM customers_addresses " & _
                    "WHERE address_id = " & addressID
                ' Two address lines: the joined street parts, then city, state and zip.
                deliveryAddress = mQuery.SelectString(mSQL, 0) & vbCrLf & mQuery.SelectString(mSQL, 1)

                ' Customer info and delivery address and order ready time
                header = red & myESC.Value & fontSize & "Delivery Order" & myESC.Value & "|N" & vbCrLf _
                    & myESC.Value & "|N" & custName & vbCrLf & custPhone & vbCrLf & deliveryAddress _
                    & vbCrLf & "Order should be ready at: " & readyDate

                ' Determine whether customer should expect to wait for the order
                If (Mid(readyDate, 7, 4) & Mid(readyDate, 1, 2) & Mid(readyDate, 4, 2) & Mid(readyDate, 12, 2) & Mid(readyDate, 15, 2)) > Format(Now.AddHours(1), "yyyyMMddHHmm") Then
                    ' Same one-hour rule as the takeout case.
                    scheduled = True
                End If
            Case "L"
                ' Set header
                header = red & myESC.Value & fontSize & "Table Service Order" & myESC.Value & "|N"
            Case "B"
                ' Set header
                header = red & myESC.Value & fontSize & "Bar Order" & myESC.Value & "|N"
            Case "F"
                ' Set header
                mSQL = "SELECT CONCAT(billing_fname,' ',billing_lname) FROM orders WHERE invoice_id = '" & MySqlHelper.EscapeString(invoiceID) & "'"
                ' For Here looks up the billing name by the escaped invoiceID and prints it under
                ' the title.
                header = red & myESC.Value & fontSize & "For Here" & myESC.Value & "|N" & vbCrLf & myESC.Value & "|4C" & mQuery.SelectString(mSQL, 0)
            Case "G"
                ' Get CustomerID
                mSQL = "SELECT customer_id FROM orders_pending WHERE id = " & orderID

                ' Set header
                mSQL = "SELECT AES_DECRYPT(fname,'" + My.Settings.aesKey + "'), AES_DECRYPT(lname,'" + My.Settings.aesKey + "') " & _
                    "FROM customers " & _
                    "WHERE customer_id = " & mQuery.SelectInteger(mSQL, 0)
                ' The customer query above was built while mSQL still held the orders_pending
                ' query. The embedded SelectInteger therefore returned the order's customer_id
                ' before mSQL was replaced.
                header = red & myESC.Value & fontSize & "To Go" & myESC.Value & "|N" & vbCrLf & myESC.Value & "|4C" & mQuery.SelectString(mSQL, 0) & " " & mQuery.SelectString(mSQL, 1)
            Case "U"
                ' Set header
                header = red & myESC.Value & fontSize & "Drive Thru" & myESC.Value & "|N"
        End Select

        paidString = ""

        ' Check whether order has been paid completely
        mSQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID
        ' PAID is shown only if the order has at least one ticket and no ticket has paid = 'N'. An
        ' order with no tickets gets no banner from this check.
        If mQuery.NumRows(mSQL) > 0 Then
            mSQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID & " AND paid = 'N'"
            If mQuery.NumRows(mSQL) = 0 Then
                paidString = myESC.Value & "|cA" & "*** PAID ***" & vbCrLf & myESC.Value & "|N"
            End If
        End If

        ' If order is from online, check to see if paid online
        If terminal = "Online" Then
            mSQL = "SELECT paid FROM orders_pending WHERE id = " & orderID
            ' Online orders can get the PAID banner from orders_pending.paid even when the ticket
            ' check did not set it.
            If mQuery.SelectString(mSQL, 0) = "Y" Then
                paidString = myESC.Value & "|cA" & "*** PAID ***" & vbCrLf & myESC.Value & "|N"
            End If
        End If

        ' CONTENTS

        ' Set default endStrings and orderNumDisp
        contEndOrder = ""
        endString = ""
        orderNumDisp = ""

        ' SET ORDER NUMBER AND END STRING IF NON DRIVE THRU
        If method <> "U" Then
            ' Get orderNum from orders_pending if applicable
            mSQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
            ' For methods other than drive thru, a stored order_num is used as is. Otherwise the
            ' last two digits of orderID are used, e.g. 1234 gives "34" and 7 gives "7".
            If mQuery.SelectString(mSQL, 0) <> "" Then
                orderNum = mQuery.SelectString(mSQL, 0)
            Else
                orderNum = Right(orderID, 2)
            End If

            ' Set continue or end strings if enabled
            If contEnd = "C" Then
                endString = "CONTINUE ORDER"
            ElseIf contEnd = "E" Then
                endString = "END ORDER"
            End If
        Else
            ' Get orderNum from orders_pending if applicable
            mSQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
            If mQuery.SelectString(mSQL, 0) <> "" Then
                ' Drive thru puts the last two digits of orderID in front of the stored code, e.g.
                ' orderID 1234 with order_num "A" gives "34A". Code "Z" gives END ORDER and any
                ' other code gives CONTINUE ORDER; contEnd is ignored here.
                orderNum = Right(orderID, 2) & mQuery.SelectString(mSQL, 0)

                ' Set cont/end strings from drive thru issuance
                If mQuery.SelectString(mSQL, 0) <> "Z" Then
                    endString = "CONTINUE ORDER"
                Else
                    endString = "END ORDER"
                End If
            Else
                ' Without a stored code, drive thru tickets get no continue or end line.
                orderNum = Right(orderID, 2)
            End If
        End If

        ' Adds a prefix letter for each method; F and U get none. E.g. a dine-in order number "34"
        ' becomes "F34".
        Select Case method
            Case "D"
                ' Format order number
                orderNum = "F" + orderNum
            Case "T", "G"
                ' Format order number
                orderNum = "T" + orderNum
            Case "L"
                ' Format order number
                orderNum = "S" + orderNum
            Case "B"
                ' Format order number
                orderNum = "B" + orderNum
            Case "V"
                ' Format order number
                orderNum = "D" + orderNum
        End Select

        ' Display order number if enabled
        If mQuery.GetSetting("show_ordernum") = "Y" Then
            ' The show_ordernum setting controls only the number line; the continue or end line
            ' below is appended even when the number is hidden.
            orderNumDisp = "Order Number: " & myESC.Value & "|4C" & orderNum & myESC.Value & "|N" & vbCrLf
        Else
            orderNumDisp = ""
        End If

        If endString <> "" Then
            orderNumDisp = orderNumDisp & myESC.Value & "|bC" & myESC.Value & "|2C" & endString & vbCrLf
        End If

        ' Set employee
        If tableID <> 0 And method = "L" Then
            ' Table details print only for table service with a table assigned. Other methods, or
            ' tableID 0, print the plain employee line instead.
            Dim numGuestDisp As String = ""
            If mQuery.GetSetting("numGuests") = "Y" Then
                ' Get number of guests
                mSQL = "SELECT numGuests FROM tables_info WHERE table_id = '" & tableID & "'"
                ' The guest count is added only when the numGuests setting is 'Y'.
                numGuestDisp = "Number of Guests: " & myESC.Value & "|3C" & mQuery.SelectInteger(mSQL, 0) & vbCrLf
            End If

            mSQL = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
            employee = myESC.Value & "|NTable #: " & myESC.Value & fontSize & myESC.Value & "|bC" & mQuery.SelectString(mSQL, 0) & vbCrLf & vbCrLf & myESC.Value & "|NServer: " & employeeName & vbCrLf & numGuestDisp & vbCrLf
        Else
            ' employee is still empty at this point, so this produces just the employee line and a
            ' blank line.
            employee = employee & myESC.Value & "|NEmployee: " & employeeName & vbCrLf & vbCrLf
        End If


        ' Get scheduled tickets info
        mSQL = "SELECT scheduled FROM orders_pending WHERE id = " & orderID
        ' orders_pending.scheduled = 'Y' also marks the order scheduled. It never clears a flag
        ' already set by the ready-time check.
        If mQuery.SelectString(mSQL, 0) = "Y" Then scheduled = True

        sched = ""

        If scheduled = True Then
            ' This banner is placed near the top of the ticket and repeated after the footer.
            sched = myESC.Value & "|cA" & myESC.Value & "|4C***** SCHEDULED ORDER *****" & vbCrLf
        End If

        ' PROCESS ONLINE ASSIGNMENT FOR KITCHEN TICKET

        Dim tempOnline As String = ""

        If terminal = "Online" Then
            tempOnline = myESC.Value & "|cA" & myESC.Value & "|4C" & "**** ONLINE ORDER ****" & vbCrLf & vbCrLf
        End If

        ' Header block order: online banner, station name, kitchen ticket number, scheduled
        ' banner, paid banner, order number with continue or end line, method header, then the
        ' employee or table block.
        tempOnline = tempOnline & myESC.Value & "|cA" & myESC.Value & "|bC" & "Station: " & stationName & vbCrLf & myESC.Value & "|4C" & "#" & kitchenID & vbCrLf & vbCrLf & sched & myESC.Value & "|N" & paidString & orderNumDisp & header & vbCrLf & employee

        ' ADD TRAINING FOOTER
        If InStr(mConnString, "melratra_trainer") <> 0 Then
            ' The training marker is keyed on "melratra_trainer" appearing in the connection
            ' string.
            tempOnline = tempOnline & vbCrLf & myESC.Value & "|cA" & "*** TRAINING MODE ***" & vbCrLf & vbCrLf & myESC.Value & "|N"
        End If

        ' SECTION BELOW THIS ADDS THE PRODUCT TO BE SENT TO THE KITCHEN

        ' Process Sendkitchen flag for items to print
        If sendKitchen Then
            ' With sendKitchen set, only W and X rows are listed; otherwise N and E rows are
            ' listed too. E and X rows are flagged below as edited items.
            stationFilter = "(printed = 'W' OR printed = 'X')" ' Omit 'N'/non printed -orders from kitchen order
        Else
            stationFilter = "(printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X')" ' Print all non printed orders on order ticket
        End If

        ' ADD CLASSIFICATION TO KITCHEN TICKET IF ENABLED
        If classify <> "" Then
            ' The classification text is appended centred with no line break; the first item line
            ' starts with its own break.
            tempOnline = tempOnline & myESC.Value & "|cA" & myESC.Value & "|4C" & classify
        End If

        ' priority and specialID remember the previous row's values; 0 means none yet.
        priority = 0
        specialID = 0

        ' Get information from pending_order
        mSQL = "SELECT unique_id, quantity, item_name, price, itemid, printed, print_priority, printer1, printer2, special_id " & _
            "FROM pending_order " & _
            "WHERE id = '" & orderID & "' AND " & stationFilter & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "') " & _
            "ORDER BY special_id, print_priority"

        ' Reads rows for this order whose printer1 or printer2 equals stationID. They are sorted
        ' by special_id then print_priority, so each special's items come together.
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            If Not mReader.HasRows Then
                ' With no rows the method returns an empty string at once and skips the footer.
                ' The caller can take this to mean the station has nothing to print.
                tempOnline = ""
                mReader.Close()
                mConn.Close()
                mConn.Dispose()

                Return tempOnline
            Else
                While mReader.Read()
                    ' i is the row's quantity, used for spacing and added to stationItems.
                    i = mReader.GetValue(1)

                    'SELECT NUM OF SPACES AFTER QTY - PUT TOGETHER NAME - added ability to write descriptor if index is 0
                    If i > 9 Then
                        ' Three spaces follow a two-digit quantity and four follow a one-digit
                        ' one, so names start in the same column.
                        qtySpace = "   "
                    Else
                        qtySpace = "    "
                    End If

                    itemName = ""
                    ' An itemid of 0 marks the item with a "CI - " prefix and prints its price;
                    ' other items print no price.
                    If mReader.GetValue(4) = 0 Then
                        itemName = "CI - "
                    End If

                    price = ""
                    If mReader.GetValue(4) = 0 Then
                        price = Format(mReader.GetDecimal(3), "c")
                    End If

                    abbrvSql = "SELECT item_abb " & _
                        "FROM menu_items " & _
                        "WHERE item_id = '" & mReader.GetValue(4) & "'"

                    ' The menu_items abbreviation is used in place of the stored item name when
                    ' one exists.
                    If mQuery.SelectString(abbrvSql, 0) <> "" Then
                        itemName = itemName & mReader.GetValue(1) & qtySpace & mQuery.SelectString(abbrvSql, 0) & " " & price
                    Else
                        itemName = itemName & mReader.GetValue(1) & qtySpace & mReader.GetString(2) & " " & price
                    End If

                    ' Limit name length to 31 characters to insure the full item name is visible on the kitchen ticket
                    If itemName.Length > 31 Then
                        ' E.g. "CI - 12" plus three spaces already takes 10 characters, leaving 21
                        ' for the name and price, so the price of a long custom item can be cut
                        ' off.
                        itemName = itemName.Substring(0, 31)
                    End If

                    ' Insert a line break above the item if it has a special assignment and is not the first special
                    If mReader.GetValue(6) <> priority And priority <> 0 Then
                        ' A dashed separator goes in when print_priority changes. It is skipped
                        ' when the previous priority was 0, so there is none before the first row
                        ' or after a priority-0 group.
                        tempOnline = tempOnline & vbCrLf & myESC.Value & "|N" & red & myESC.Value & "|cA------------------------------" & vbCrLf
                    End If

                    priority = mReader.GetValue(6)

                    ' Process special assignment
                    If mReader.GetValue(9) <> 0 And mReader.GetValue(9) <> specialID Then
                        ' When a new nonzero special starts, a blank line closes any previous
                        ' special. Then the special's menu name is printed, found through
                        ' orders_special_id and then menu_menus.
                        If specialID <> 0 Then
                            tempOnline = tempOnline & vbCrLf
                        End If

                        mSQL = "SELECT special_id FROM orders_special_id WHERE special_uid = '" & mReader.GetValue(9) & "'"

                        menuID = mQuery.SelectInteger(mSQL, 0)

                        mSQL = "SELECT menu_name FROM menu_menus WHERE menu_id = '" & menuID & "'"

                        menuName = mQuery.SelectString(mSQL, 0)

                        ' ***WRITES NAME OF SPECIAL TO KITCHEN ORDER***
                        mSQL = "SELECT SUM(price) FROM pending_order WHERE special_id = '" & mReader.GetValue(6) & "'"

                        tempOnline = tempOnline & myESC.Value & "|bC" & menuName & vbCrLf & myESC.Value & "|N"

                    End If

                    ' Set on every row, including 0, so the name prints once per run of rows with
                    ' the same special.
                    specialID = mReader.GetValue(9)

                    ' Check if item is an 'Edited Item'
                    If mReader.GetString(5) = "E" Or mReader.GetString(5) = "X" Then
                        ' The banner goes above the item line for rows in state E or X.
                        tempOnline = tempOnline & myESC.Value & "|N" & " ***** EDITED ITEM ***** " & vbCrLf
                    End If

                    ' Write item name
                    tempOnline = tempOnline & vbCrLf & myESC.Value & "|N" & myESC.Value & fontSize & myESC.Value & "|bC" & itemName & myESC.Value & "|N" & vbCrLf
                    ' Quantities add up to the Station Items count in the footer.
                    stationItems = stationItems + i

                    ' Check if item is to be printed in the kitchen (and update pending_order accordingly)
                    If mReader.GetValue(7) = 0 Or mReader.GetValue(8) = 0 Then
                        ' Update printed
                        mSQL = "UPDATE pending_order SET printed = 'Y', kitchen_id = " & kitchenID & " WHERE unique_id = '" & mReader.GetValue(0) & "'"

                        ' A row with a zero printer slot is marked printed 'Y' with this kitchenID
                        ' right away.
                        mQuery.NonQuery(mSQL)
                    ElseIf mReader.GetValue(7) <= stationID And mReader.GetValue(8) <= stationID Then
                        ' Update printed
                        mSQL = "UPDATE pending_order SET printed = 'Y', kitchen_id = " & kitchenID & " WHERE unique_id = '" & mReader.GetValue(0) & "'"

                        ' A row with two printers is marked only when stationID is at least both.
                        ' E.g. with printer1 2 and printer2 5, the station 2 ticket lists the row
                        ' but leaves it unmarked, and the station 5 ticket marks it.
                        mQuery.NonQuery(mSQL)
                    End If

                    ' Collect option information
                    optionsSQLConn = New MySqlConnection(mConnString)
                    ' Options use a second connection because mConn still has mReader open, and a
                    ' MySqlConnection allows only one open reader at a time.
                    mSQL = "SELECT option_name, modifier, optionID, qty_mod, optionID, price FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "' ORDER BY print_priority, option_name DESC"

                    Try
                        optionsSQLConn.Open()
                        Dim optionCmd As New MySqlCommand(mSQL, optionsSQLConn)
                        Dim modReader As MySqlDataReader
                        modReader = optionCmd.ExecuteReader

                        While modReader.Read()
                            optionType = modReader.GetString(1)

                            If optionType <> "" Then
                                ' The modifier is wrapped in dashes, e.g. "ADD" becomes "-ADD-". A
                                ' nonzero qty_mod is appended after it.
                                optionType = "-" & optionType & "-"
                            End If

                            If modReader.GetValue(3) <> 0 Then
                                optionType = optionType & modReader.GetValue(3) & " "
                            End If

                            ' Insert CO before changeOrder (if optionID = 0 then changeOrder...optionID of zero is reserved to change order)
                            If modReader.GetValue(2) = 0 Then
                                ' Per the existing note, optionID 0 marks a change order and gets
                                ' the "CO " prefix.
                                optnSpace = "CO "
                            Else
                                optnSpace = ""
                            End If

                            optionPrice = ""

                            ' Column 4 is optionID again, so a price prints only on optionID 0
                            ' (change order) lines.
                            If modReader.GetValue(4) = 0 Then
                                optionPrice = Format(modReader.GetDecimal(5), "c")
                            End If

                            ' Write option information
                            optionName = modReader.GetString(0)
                            ' Option lines are indented eight spaces after the red and size
                            ' sequences.
                            tempOnline = tempOnline & red & "        " & myESC.Value & fontSize & optnSpace & optionType & " " & optionName & " " & optionPrice & vbCrLf
                        End While

                        modReader.Close()
                        optionsSQLConn.Close()
                        optionsSQLConn.Dispose()
                    Catch ex As MySql.Data.MySqlClient.MySqlException
                        optionsSQLConn.Dispose()
                        ' An option query failure is logged and the loop carries on with the next
                        ' item.
                        ErrorLog.AppEventLog(ex, "")
                    End Try
                End While
                mReader.Close()
                mConn.Close()
                mConn.Dispose()
            End If
        Catch ex As MySql.Data.MySqlClient.MySqlException
            mConn.Dispose()
            ' A failure on the main reader is logged, and the ticket text built so far still gets
            ' the footer and is returned.
            ErrorLog.AppEventLog(ex, "")
        End Try

        ' Print footer if show_footer is enabled
        If mQuery.GetSetting("show_footer") = "Y" Then
            ' Station Items counts only this ticket's quantities; Total Items is the totalItems
            ' value passed in.
            tempOnline = tempOnline & myESC.Value & "|N" & vbCrLf & vbCrLf & "Station Items: " & myESC.Value & "|bC" & stationItems & myESC.Value & "|N" & vbCrLf & "Total Items: " & myESC.Value & "|bC" & red & totalItems & myESC.Value & "|N" & vbCrLf & vbCrLf
        End If

        ' Terminal name, timestamp and the scheduled banner (empty when not scheduled) close the
        ' body.
        tempOnline = tempOnline & "Term: " & terminal & vbCrLf & dateTime & vbCrLf & sched

        mSQL = "SELECT notes FROM orders WHERE order_id = " & orderID
        ' Order notes are read from the orders table by order_id and appended under a centred
        ' heading when not empty.
        If mQuery.SelectString(mSQL, 0) <> "" Then
            tempOnline = tempOnline & vbCrLf & vbCrLf & myESC.Value & "|cA" & myESC.Value & "|4C" & "**** ORDER NOTES ****" & vbCrLf & myESC.Value & "|N" & mQuery.SelectString(mSQL, 0)
        End If

        'CUT FEED FOR KITCHEN PRINTER PAPERIO-CUTOFF SUPPORT
        If My.Settings.kitchen_cut = True Then
            ' With kitchen_cut set, seven line feeds are followed by the |fP sequence that the
            ' code's comment ties to a cut; otherwise ten line feeds are added and no cut.
            tempOnline = tempOnline & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & myESC.Value & "|fP"
        Else
            tempOnline = tempOnline & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
        End If

        ' The returned string is built from the header and item text, even when the item reader
        ' failed partway.
        Return tempOnline
    End Function

End Class
