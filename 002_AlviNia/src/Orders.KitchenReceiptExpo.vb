' Builds the text of one kitchen expo ticket for an order as a single string laced with printer
' escape sequences, and returns it to the caller to send to a printer. It reads POS settings,
' employee, customer, table, ticket and invoice data through the shared mQuery helper. It then
' walks the order's pending items on its own MySQL connection and opens a second connection for
' each item's options. The header, the seat-grouped items with their options, the totals, the
' notes and a cut or paper feed are appended in that order. An empty string comes back when no
' item qualifies or when the item query fails, so callers can tell there is nothing to print.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class Orders

#Region "Kitchen Display Printing"

    ''' <summary>
    ''' Returns the finished ticket text or an empty string. The class members mSQL, mConn,
    ''' mCommand, mReader and red are overwritten here, so they no longer hold their earlier values
    ''' once the method returns.
    ''' </summary>
    Public Function CreateKitchenReceiptExpo(ByVal restaurantName As String, ByVal chars As Integer, ByVal orderID As Integer, ByVal method As String, ByVal stationName As String, ByVal employeeID As Integer, ByVal terminal As String, ByVal kitchenID As Integer, ByVal totalItems As Integer, Optional ByVal invoiceID As String = "0", Optional ByVal tableID As Integer = 0, Optional ByVal sendKitchen As Boolean = False, Optional ByVal classify As String = "")
        Dim size As String
        Dim employee_name As String
        ' ESC (character 27) is stored once and put in front of every "|.." control code below,
        ' which marks it as a formatting command rather than printable text.
        Dim esc As New VB6.FixedLengthString(1) ' Used to set printer control characters

        Dim table_string As String
        Dim time_string As String
        Dim order_string As String
        Dim receipt_string As String
        Dim track_string As String
        Dim my_string2 As String
        Dim rInvoice As String
        Dim wasPaid As String
        Dim exemptList As String
        Dim order_num As String
        Dim line_count As Integer

        'get order creation time
        time_string = Format$(Now, "g")
        table_string = ""
        order_string = ""
        track_string = ""
        line_count = 0

        'Determine the size of the characters based on the system setting
        mSQL = "SELECT receipt_size FROM settings_pos"
        ' Settings 1 to 4 pick the matching character-size code. Any other value leaves size as
        ' Nothing, which concatenates as an empty string, so no size code is emitted.
        If mQuery.SelectInteger(mSQL, 0) = 1 Then
            size = "|1C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 2 Then
            size = "|2C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 3 Then
            size = "|3C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 4 Then
            size = "|4C"
        End If

        esc.Value = Chr(27)

        mSQL = "SELECT kitchen_red FROM settings_pos"
        ' When kitchen_red is "Y", red holds the colour control code. It is placed before the
        ' headings, seat dividers, option lines and the total item count; otherwise it adds
        ' nothing.
        If mQuery.SelectString(mSQL, 0) = "Y" Then
            red = esc.Value & "|rC"
        Else
            red = ""
        End If

        'Get employee name
        mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ',AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM employees WHERE employee_id = '" & employeeID & "'"
        employee_name = mQuery.SelectString(mSQL, 0)

        'Start of order string
        If method = "D" Then
            table_string = red & esc.Value & size & "Dine In Order" & esc.Value & "|N"
        ElseIf method = "T" Then
            Dim rCustomer As Integer
            Dim rPaid As String
            Dim rName As String
            Dim rPhone As String
            mSQL = "SELECT customer_id, ready_date FROM orders_pending WHERE id = " & orderID
            rCustomer = mQuery.SelectInteger(mSQL, 0)
            ' ready_date is read as a digit string laid out as year, month, day, hour and minute.
            ' The Mid calls rearrange YYYYMMDDHHMM into MM/DD/YYYY HH:MM for the ready-time line.
            rPaid = Mid(mQuery.SelectString(mSQL, 1), 5, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 7, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 1, 4) & " " & Mid(mQuery.SelectString(mSQL, 1), 9, 2) & ":" & Mid(mQuery.SelectString(mSQL, 1), 11, 2)
            mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'),' ',AES_DECRYPT(lname,'" & My.Settings.aesKey & "')), AES_DECRYPT(phone,'" & My.Settings.aesKey & "') FROM customers WHERE customer_id = " & rCustomer
            rName = mQuery.SelectString(mSQL, 0)
            rPhone = mQuery.SelectString(mSQL, 1)
            table_string = red & esc.Value & size & "Takeout Order" & esc.Value & "|N" & vbCrLf & esc.Value & "|N" & rName & vbCrLf & rPhone & vbCrLf & vbCrLf & "Order should be ready at: " & rPaid
        ElseIf method = "V" Then
            Dim rCustomer As Integer
            Dim rAddress As Integer
            Dim rPaid As String
            Dim rName As String
            Dim rPhone As String
            Dim ignore_string As String
            ' Delivery also prints the address: the two decrypted address lines joined by a space,
            ' then city, state and zip on the next line.
            mSQL = "SELECT customer_id, ready_date, address_id FROM orders_pending WHERE id = " & orderID
            rCustomer = mQuery.SelectInteger(mSQL, 0)
            rAddress = mQuery.SelectInteger(mSQL, 2)
            rPaid = Mid(mQuery.SelectString(mSQL, 1), 5, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 7, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 1, 4) & " " & Mid(mQuery.SelectString(mSQL, 1), 9, 2) & ":" & Mid(mQuery.SelectString(mSQL, 1), 11, 2)
            mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'),' ',AES_DECRYPT(lname,'" & My.Settings.aesKey & "')), AES_DECRYPT(phone,'" & My.Settings.aesKey & "') FROM customers WHERE customer_id = " & rCustomer
            rName = mQuery.SelectString(mSQL, 0)
            rPhone = mQuery.SelectString(mSQL, 1)
            mSQL = "SELECT CONCAT(AES_DECRYPT(address1,'" & My.Settings.aesKey & "'),' ',AES_DECRYPT(address2,'" & My.Settings.aesKey & "')), CONCAT(city,', ',state,' ',zipcode) FROM customers_addresses WHERE address_id = " & rAddress
            ignore_string = mQuery.SelectString(mSQL, 0) + vbCrLf + mQuery.SelectString(mSQL, 1)
            table_string = red & esc.Value & size & "Delivery Order" & esc.Value & "|N" & vbCrLf & esc.Value & "|N" & rName & vbCrLf & rPhone & vbCrLf & ignore_string & vbCrLf & "Order should be ready at: " & rPaid
        ElseIf method = "L" Then
            table_string = red & esc.Value & size & "Table Service Order" & esc.Value & "|N"
        ElseIf method = "B" Then
            table_string = red & esc.Value & size & "Bar Order" & esc.Value & "|N"
        ElseIf method = "F" Then
            table_string = red & esc.Value & size & "For Here" & esc.Value & "|N"
        ElseIf method = "G" Then
            table_string = red & esc.Value & size & "To Go" & esc.Value & "|N"
        ElseIf method = "U" Then
            table_string = red & esc.Value & size & "Drive Thru" & esc.Value & "|N"
        End If

        'Were all tickets paid?
        wasPaid = ""
        ' The PAID banner appears only when the order has at least one ticket and none of them is
        ' unpaid. An order with no tickets gets no banner.
        mSQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID
        If mQuery.NumRows(mSQL) > 0 Then
            mSQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID & " AND paid = 'N'"
            If mQuery.NumRows(mSQL) = 0 Then
                wasPaid = esc.Value & "|cA*** PAID ***" & vbCrLf & esc.Value & "|N"
            End If
        End If

        rInvoice = "Order ID: " & orderID

        'Order #
        order_num = ""
        mSQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
        ' The large order-number line is added only when orders_pending holds a non-empty
        ' order_num.
        If mQuery.SelectString(mSQL, 0) <> "" Then
            order_num = "Order Number: " & esc.Value & "|4C" & mQuery.SelectString(mSQL, 0) & esc.Value & "|N" & vbCrLf
        End If

        'Print server and table for table service orders
        If tableID <> 0 And method = "L" Then
            Dim nGuests As String
            nGuests = ""
            ' The guest count line depends on the numGuests setting and prints the count in size
            ' 3.
            If mQuery.GetSetting("numGuests") = "Y" Then
                mSQL = "SELECT numGuests FROM tables_info WHERE table_id = '" & tableID & "'"
                nGuests = "Number of Guests: " & esc.Value & "|3C" & mQuery.SelectInteger(mSQL, 0) & vbCrLf
            End If
            mSQL = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
            order_string = esc.Value & "|NTable #: " & esc.Value & size & esc.Value & "|bC" & mQuery.SelectString(mSQL, 0) & vbCrLf & vbCrLf & esc.Value & "|NServer: " & employee_name & vbCrLf & nGuests & vbCrLf

        Else
            'Standard Print (Non Table Service)
            If invoiceID <> 0 Then
                Dim rOrderNum As String
                'Print Invoice Number
                mSQL = "SELECT orderNum FROM orders WHERE invoice_id = " & invoiceID
                If mQuery.SelectString(mSQL, 0) <> "" Then
                    rOrderNum = mQuery.SelectString(mSQL, 0)
                Else
                    ' Without a stored orderNum, the last two characters of the invoice ID are
                    ' printed. For example, invoice "10457" prints order # 57.
                    rOrderNum = Right(invoiceID, 2)
                End If
                order_string = esc.Value & "|NInvoice #: " & invoiceID & vbCrLf & esc.Value & "|NOrder #: " & esc.Value & "|bC" & esc.Value & "|4C" & rOrderNum & esc.Value & "|N" & vbCrLf & vbCrLf
            End If
            order_string = order_string & esc.Value & "|NEmployee: " & employee_name & vbCrLf & vbCrLf
        End If

        'Header and terminal / employee
        receipt_string = esc.Value & "|cA" & esc.Value & "|bC" & "Station: " & stationName & vbCrLf & esc.Value & "|4C" & "#" & kitchenID & vbCrLf & vbCrLf & esc.Value & "|N" & wasPaid & rInvoice & vbCrLf & order_num & table_string & vbCrLf & order_string

        'Catch for Training Database Orders
        If InStr(mConnString, "melratra_trainer") Then receipt_string = receipt_string & vbCrLf & esc.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N"

        'Print all items that are either published for kitchen, or wait for edits if 
        'modifing a table. We then have to wait for a publsh to show the final order.
        If sendKitchen Then
            exemptList = "(printed = 'W' OR printed = 'X')"
        Else
            exemptList = "(printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X')"
        End If

        'If a classification is passed in for print, then prepend it to output
        If classify <> "" Then receipt_string = receipt_string & esc.Value & "|cA" & esc.Value & "|4C" & classify

        'Check multiple printer exemptions
        Dim exPrinters As String
        ' Each kitchen with send_expo = 'N' adds a clause that excludes items routed to it in
        ' either printer slot. With kitchens 3 and 5, an item with printer1 = 3 or printer2 = 5 is
        ' dropped. If this query fails, the error is logged and the clauses gathered so far are
        ' used.
        exPrinters = ""
        mSQL = "SELECT kitchen_id FROM printers WHERE send_expo = 'N'"
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader
            Do While mReader.Read
                exPrinters &= " AND (printer1 != '" & mReader.GetValue(0) & "' AND printer2 != '" & mReader.GetValue(0) & "') "
            Loop
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
        Dim space_string As String
        Dim item_string As String
        Dim abb_string As String
        Dim current_seat As Integer
        current_seat = 0

        ' Each item needs at least one non-zero printer and must pass every exemption clause.
        ' Sorting by seat lets the loop emit one divider per change of seat.
        mSQL = "SELECT unique_id, quantity, item_name, price, itemid, printed, seat, printer1, printer2 FROM pending_order WHERE id = '" & orderID & "' AND " & exemptList & " AND ((printer1 != '0' OR printer2 != '0') " & exPrinters & ") ORDER BY seat"

        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader
            ' When no rows qualify, the method returns an empty string and discards the header
            ' built so far, so a station with nothing to make produces no ticket.
            If mReader.HasRows = False Then
                receipt_string = ""
                mReader.Close()
                mConn.Close()
                mConn.Dispose()
                Return receipt_string
            End If
            Do While mReader.Read
                Dim item_qty As Integer
                item_qty = mReader.GetValue(1)
                ' Two-digit quantities get one space fewer so that names line up: "2    Burger"
                ' and "12   Burger" both start the name at the sixth character.
                If mReader.GetValue(1) > 9 Then
                    space_string = "   "
                Else
                    space_string = "    "
                End If

                item_string = ""
                abb_string = "SELECT item_abb FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"
                ' When the menu item has an abbreviation, it replaces the item name to save width.
                If mQuery.SelectString(abb_string, 0) <> "" Then
                    item_string = mReader.GetValue(1) & space_string & mQuery.SelectString(abb_string, 0)
                Else
                    item_string = mReader.GetValue(1) & space_string & mReader.GetString(2)
                End If
                ' Text of 33 or more characters is cut to 32. Text of exactly 32 is kept.
                If item_string.Length > 32 Then
                    item_string = item_string.Substring(0, 32)
                End If

                'Seat Layout
                If mReader.GetValue(6) <> current_seat Then
                    receipt_string &= vbCrLf & esc.Value & "|N" & red & esc.Value & "|cA" & "------------" & "SEAT #" & mReader.GetValue(6) & "----------" & vbCrLf
                End If
                current_seat = mReader.GetValue(6)

                'Mark edited items
                If mReader.GetString(5) = "E" Or mReader.GetString(5) = "X" Then
                    receipt_string = receipt_string & esc.Value & "|N ***** EDITED ITEM ***** " & vbCrLf
                End If
                ' Each item line is printed bold in the configured size and then reset to normal.
                receipt_string = receipt_string & vbCrLf & esc.Value & "|N" & esc.Value & size & esc.Value & "|bC" & item_string & esc.Value & "|N" & vbCrLf

                'Increment line cout
                line_count = line_count + item_qty

                'Print Sub Items
                Dim conn2 As New MySqlConnection(mConnString)
                ' Options are read on a separate connection because mReader still holds mConn
                ' open, and a connection carries only one open reader at a time. A failure here is
                ' logged and the loop moves on to the next item.
                mSQL = "SELECT option_name, modifier, qty_mod FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "' ORDER BY option_name"
                Try
                    conn2.Open()
                    Dim mCommand2 As New MySqlCommand(mSQL, conn2)
                    Dim mReader2 As MySqlDataReader = mCommand2.ExecuteReader
                    Do While mReader2.Read
                        my_string2 = mReader2.GetString(1)
                        ' A modifier is wrapped in dashes and followed by any non-zero qty_mod.
                        ' Modifier "NO", qty_mod 2 and option "Onion" print as "-NO-2  Onion",
                        ' indented eight spaces.
                        If my_string2 <> "" Then
                            my_string2 = "-" & my_string2 & "-"
                        End If
                        If mReader2.GetValue(2) <> 0 Then
                            my_string2 &= mReader2.GetValue(2) & " "
                        End If
                        receipt_string = receipt_string & red & "        " & esc.Value & size & my_string2 & " " & mReader2.GetString(0) & vbCrLf
                    Loop
                    mReader2.Close()
                    conn2.Close()
                    conn2.Dispose()
                Catch ex As Exception
                    conn2.Dispose()
                    ErrorLog.AppEventLog(ex, "")
                End Try
            Loop
            mReader.Close()
            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            ' Any error in the item query or the item loop is logged and returns an empty string,
            ' so a partly built ticket is never returned.
            If mReader IsNot Nothing AndAlso Not mReader.IsClosed Then mReader.Close()
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
            Return ""
        End Try

        'Print out item totals
        receipt_string = receipt_string & esc.Value & "|N" & vbCrLf & vbCrLf & "Station Items: " & esc.Value & "|bC" & line_count & esc.Value & "|N" & vbCrLf & "Total Items: " & esc.Value & "|bC" & red & totalItems & esc.Value & "|N" & vbCrLf & vbCrLf & "Term: " & terminal & vbCrLf & time_string

        'Print order notes
        mSQL = "SELECT notes FROM orders WHERE order_id = " & orderID
        ' Notes come from the orders table, keyed by order_id, and are appended only when they are
        ' non-empty.
        If mQuery.SelectString(mSQL, 0) <> "" Then
            receipt_string = receipt_string & vbCrLf & vbCrLf & "Order Notes: " & vbCrLf & mQuery.SelectString(mSQL, 0)
        End If

        'Determine printer cut settings
        If My.Settings.kitchen_cut = True Then
            receipt_string = receipt_string & vbCrLf & esc.Value & "|fP"
        Else
            receipt_string = receipt_string & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
        End If

        Return receipt_string

    End Function

#End Region


End Class
