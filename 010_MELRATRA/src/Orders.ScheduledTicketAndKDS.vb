' Builds the text for scheduled-order tickets and refund receipts, and queues order items for
' kitchen display stations. Each receipt is one string of POS printer escape sequences, each
' starting with ESC (Chr 27) and followed by a code such as center, bold, double size, normal or
' paper cut. The caller sends that string to the printer. The ticket builder also adds one lookup
' row per open order and ticket, works out the totals from the cart unless nonzero totals are
' passed in, and lists the coupons used. The two KDS routines read pending_order rows and add one
' orders_kds_items row per matching item, using the shared connection, command and reader fields.
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient


Partial Public Class Orders


#Region "Variables"
#End Region


#Region "Printing"

    'print scheduled order ticket
    'set chars = 56 for RP336 printer with small font
    'set chars = 48 for RP266 printer
    'set chars = 42 for RP76 printer with small font
    Public Function CreateTicketScheduled(ByVal chars As Integer, ByVal orderID As Integer, ByVal ticketID As Integer, ByVal terminal As String, ByVal employeeID As Integer, Optional ByVal tableID As Integer = 0, Optional ByVal setSubTotal As Decimal = 0, Optional ByVal setTaxTotal As Decimal = 0, Optional ByVal setGrandTotal As Decimal = 0, Optional ByVal customerID As Integer = 0)

        ' A single ESC character that starts every printer command added to printOut.
        Dim cmd As New FixedLengthString(1)                     'used for font and alignment changes
        cmd.Value = Chr(27)
        Dim appendLines As Integer

        'check for duplicate order in throttle for scheduled order
        Dim throttle As String
        ' The lookup method is "L" when a table is given and "B" for any other scheduled order.
        If tableID <> 0 Then
            throttle = "L"
        Else
            throttle = "B"
        End If
        Dim sql As String = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & orderID & "' AND ticket_id = '" & ticketID & "' AND status = 'O'"
        ' A lookup row is added only when no row with status 'O' exists yet for this order and
        ' ticket, so printing the ticket again does not add a second row.
        If mQuery.SelectInteger(sql, 0) = 0 Then              'no duplicate scheduled order
            sql = "SELECT MAX(lookup_id) FROM orders_lookup WHERE eod_status = 'O'"
            ' The new lookup number is one more than the largest lookup_id among rows whose
            ' eod_status is 'O'; for example, if the largest is 41, the new row gets 42.
            Dim lookupNum As Integer = mQuery.SelectInteger(sql, 0) + 1
            sql = "INSERT INTO orders_lookup (lookup_id, order_id, ticket_id, method, table_id) VALUES ('" & lookupNum & "','" & orderID & "','" & ticketID & "','" & throttle & "','" & tableID & "')"
            mQuery.NonQuery(sql)
        End If
        ' One settings query is used for all five values, and the second argument picks the
        ' column: name, street, city line, show_options and receiptLine.
        Dim query2 As String = "SELECT restName, address1 + ' ' + address2, city + ', ' + state + ' ' + CONVERT(VARCHAR(5), zipcode), show_options, receiptLine FROM settings_pos"
        Dim restName As String = mQuery.SelectString(query2, 0)              'start with the restaurant name
        Dim restAddress As String = mQuery.SelectString(query2, 1)          'add the address
        Dim restAddress2 As String = mQuery.SelectString(query2, 2)         'add the address
        Dim show_options As String = mQuery.SelectString(query2, 3)
        Dim receiptLine As String = mQuery.SelectString(query2, 4)

        Dim printOut As String = cmd.Value & "|cA" & cmd.Value & "|4C" & "***** SCHEDULED ORDER *****" & vbCrLf

        printOut = printOut & cmd.Value & "|N" & cmd.Value & "|cA" & cmd.Value & "|bC"
        'add if statement for print_address setting
        If mQuery.GetSetting("print_address", "settings_pos", False, "") = "Y" Then
            printOut = printOut & restName & vbCrLf & restAddress & vbCrLf & restAddress2 & vbCrLf & mQuery.GetSetting("restPhone", "settings_pos", False, "") & vbCrLf & vbCrLf        'add the address
        End If
        ' The table number and server name are read even when tableID is 0, but they are printed
        ' only for a real table.
        sql = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
        Dim tableNum As String = mQuery.SelectString(sql, 0)

        sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS name FROM employees WHERE employee_id IN (SELECT server_id FROM tables_info WHERE table_id = '" & tableID & "')"
        Dim employeeName As String = mQuery.SelectString(sql, 0)
        If tableID <> 0 Then
            printOut = printOut & cmd.Value & "|N" & MakePrintString(chars, "Table #: " & tableNum, "Server: " & employeeName)
        End If
        printOut = printOut & vbCrLf & vbCrLf            'makes room for 2 lines of customer address info
        printOut = printOut & cmd.Value & "|N" & "Order ID: " & DisplayOrderID(orderID) & vbCrLf & vbCrLf  'print the reference number as the order number

        If customerID <> 0 Then             'print the customer name
            sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM customers WHERE customer_id = '" & customerID & "'"
            Dim customerName As String = mQuery.SelectString(sql, 0)
            printOut = printOut & cmd.Value & "|N" & "Customer: " & customerName & vbCrLf & vbCrLf
        End If

        ' When the connection string points at the trainer database, a training banner is added,
        ' and the text returns to the normal font afterwards.
        If (InStr(mConnString, "melratra_trainer") <> 0) Then              'means connected to melratra trainer db
            printOut = printOut & vbCrLf & cmd.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & cmd.Value & "|N"
        End If

        ' printOut and appendLines are passed to ShowReceiptItems. appendLines starts at zero and
        ' is later printed as the item count.
        ShowReceiptItems(orderID, ticketID, printOut, appendLines, chars) 'print the food items

        ' Any of these strings that is never assigned stays Nothing, which joins as empty text, so
        ' missing discount, tax or gratuity lines add nothing.
        Dim subTotal, taxTotal, grandTotal, discountTotal, taxline, gratuityTotal As String

        Dim discount As Decimal                        'set decimal to 0 for this order with no discount


        ' The passed-in totals are used only when all three are nonzero. In that case discount
        ' stays 0, so no discount line and no coupon section are printed.
        If setGrandTotal <> 0 And setSubTotal <> 0 And setTaxTotal <> 0 Then
            subTotal = String.Format("{0:c}", setSubTotal)
            taxTotal = String.Format("{0:c}", setTaxTotal)
            grandTotal = String.Format("{0:c}", setGrandTotal)
        Else

            ' The cart is loaded into the dt and dV tables, and all later subtotal, tax and total
            ' calls read from them.
            Dim mCart As New Cart(mConnString)
            Dim dt As DataTable, dV As DataTable
            mCart.LoadCart(dt, dV, orderID)
            subTotal = String.Format("{0:c}", mCart.GetSubTotal(orderID, dt, dV, ticketID, False))

            sql = "SELECT taxcode_id, taxrate FROM menu_taxcodes"
            Try
                mConn = New SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlCommand(sql, mConn)
                mReader = mCommand.ExecuteReader
                While mReader.Read
                    ' A tax line is printed for each tax code that has a nonzero total on this
                    ' ticket, or whose rate is zero.
                    If (mCart.GetTaxCodeTotal(orderID, dt, dV, ticketID, mReader.GetValue(0)) <> 0 Or mReader.GetValue(1) = 0) Then
                        taxline = taxline & MakePrintString(chars, "          Tax (" & mReader.GetDecimal(1) & "%):", Format(mCart.GetTaxCodeTotal(orderID, dt, dV, ticketID, mReader.GetValue(0)), "c")) & vbCrLf
                    End If
                End While
                mReader.Close()
                mConn.Close()
                mConn.Dispose()
            Catch ex As SqlException
                mConn.Dispose()
                ErrorLog.AppEventLog(ex, "")
            End Try

            grandTotal = String.Format("{0:c}", mCart.GetGrandTotal(orderID, dt, dV, ticketID))
            discount = mCart.getDiscount(orderID, ticketID)
        End If


        ' MakePrintString fits the label and the amount onto one line that is chars wide.
        subTotal = MakePrintString(chars, "          Sub-total:", subTotal)                 'adds the correct spaces between the label and amount

        If tableID <> 0 Then                    'see if the tip field should be added to the sales receipt
            ' A gratuity line is added only for table orders whose ticket row has gratuity set to
            ' 'Y'.
            sql = "SELECT gratuity FROM orders_tickets WHERE order_id = '" & orderID & "' AND ticket = '" & ticketID & "'"     'this is to show the option to print the grat field on the receipt
            If mQuery.SelectString(sql, 0) = "Y" Then                                                  'gratuity option in settings
                Dim gratCart As New Cart(mConnString)
                Dim dt As DataTable, dV As DataTable
                gratCart.LoadCart(dt, dV, orderID)
                gratuityTotal = MakePrintString(chars, "          Gratuity:", String.Format("{0:c}", gratCart.GetGratuity(orderID, dt, dV, ticketID))) & vbCrLf      'adds gratuity on ticket only
                grandTotal = String.Format("{0:c}", grandTotal + gratCart.GetGratuity(orderID, dt, dV, ticketID))         'update the ticket grand total to include the gratuity
            End If
        End If

        ' The grand total is placed on its line after any gratuity has been added to it.
        grandTotal = MakePrintString(chars, "          Total:", grandTotal)                 'adds the correct spaces between the label and amount
        If discount > 0 Then discountTotal = MakePrintString(chars, "          Discount:", String.Format("{0:c}", discount)) & vbCrLf    'only add it to the receipt if it exists

        printOut = printOut & vbCrLf & subTotal & vbCrLf & discountTotal & taxline & gratuityTotal & grandTotal & vbCrLf & vbCrLf
        printOut = printOut & cmd.Value & "|cA" & "Total Items: " & appendLines & vbCrLf & vbCrLf          'show total items in bold center

        If discount > 0 Then
            ' The coupon header is bold and underlined, and each coupon title below it is printed
            ' in the normal font.
            Dim couponString As String = cmd.Value & "|bC" & cmd.Value & "|uC" & "Coupons Used" & vbCrLf
            ' The coupons are the ones linked to this order and ticket through orders_coupons.
            Dim sqString As String = "SELECT title FROM coupons_advanced WHERE coupon_id IN (SELECT coupon_id FROM orders_coupons WHERE order_id = " & orderID & " AND ticket_id = " & ticketID & ")"
            Try
                mConn = New SqlConnection(mConnString)
                mConn.Open()
                mCommand = New SqlCommand(sqString, mConn)
                mReader = mCommand.ExecuteReader
                While mReader.Read
                    couponString = couponString & cmd.Value & "|N" & mReader.GetString(0) & vbCrLf
                End While
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                mConn.Dispose()
                ErrorLog.AppEventLog(ex, sqString)
            End Try
            printOut = printOut & couponString & vbCrLf & vbCrLf
        End If


        Dim terminalNum As String = "Term: " & terminal

        ' The "g" format gives the general short date and time, which is printed opposite the
        ' terminal label.
        Dim nowTime As String = Format(Now, "g")
        ' The footer holds the terminal and time line, then the receiptLine text from settings,
        ' with blank lines in between.
        receiptLine = MakePrintString(chars, terminalNum, nowTime) & vbCrLf & vbCrLf & receiptLine & vbCrLf & vbCrLf

        printOut = printOut & receiptLine
        CreateTicketScheduled = printOut

    End Function


    'make the refund receipts
    Public Function CreateRefundReceipt(ByVal amount As Decimal, ByVal type As String, ByVal terminal As String, ByVal managerID As Integer, ByVal chars As Integer)

        ' A single ESC character that starts every printer command in the refund text.
        Dim cmd As New FixedLengthString(1)                      'used for font and alignment changes
        cmd.Value = Chr(27)

        ' Only the first four columns of this settings query are read here.
        Dim sql As String = "SELECT restName, address1 + ' ' + address2, city + ', ' + state + ' ' + CONVERT(VARCHAR(5), zipcode), show_options, receiptLine FROM settings_pos"
        Dim restName As String = mQuery.SelectString(sql, 0)                                     'start with the restaurant name
        Dim restAddress As String = mQuery.SelectString(sql, 1)                               'add the address
        Dim restAddress2 As String = mQuery.SelectString(sql, 2)                              'add the address
        Dim show_options As String = mQuery.SelectString(sql, 3)

        Dim printOut As String = cmd.Value & "|cA" & cmd.Value & "|bC"                                  'center and bold
        'add if statement for print_address setting
        If mQuery.GetSetting("print_address", "settings_pos", False, "") = "Y" Then
            printOut = printOut & restName & vbCrLf & restAddress & vbCrLf & restAddress2 & vbCrLf & mQuery.GetSetting("restPhone", "settings_pos", False, "") & vbCrLf & vbCrLf        'add the address
        End If

        ' The REFUND heading is printed in double size, and then the font goes back to normal.
        printOut = printOut & cmd.Value & "|4C" & "REFUND" & cmd.Value & "|N" & vbCrLf & vbCrLf               'double underline and justify center

        ' The training banner is added only to the customer copy.
        If (InStr(mConnString, "melratra_trainer") <> 0) Then                                                      'means connected to melratra trainer db
            printOut = printOut & vbCrLf & cmd.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & cmd.Value & "|N"
        End If

        ' The manager's first name is looked up by managerID and printed on both copies.
        sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS name FROM employees WHERE employee_id = '" & managerID & "'"

        Dim managerName As String = mQuery.SelectString(sql, 0)

        printOut = printOut & "Refund Amount: " & String.Format("{0:c}", amount) & vbCrLf & "Refund Type: " & type & vbCrLf & "Manager: " & managerName & vbCrLf & vbCrLf

        Dim terminalNum As String = "Terminal #: " & terminal
        Dim nowTime As String = Format(Now, "g")
        ' The customer copy ends with a paper cut command, so the store copy below it prints as a
        ' separate slip.
        printOut = printOut & MakePrintString(chars, terminalNum, nowTime) & vbCrLf & vbCrLf & cmd.Value & "|cA" & "CUSTOMER COPY" & cmd.Value & "|fP"         'cut the paper halfway


        ' The store copy always prints the restaurant address and phone, whatever the
        ' print_address setting says.
        printOut = printOut & cmd.Value & "|cA" & cmd.Value & "|bC" & restName & vbCrLf & restAddress & vbCrLf & restAddress2 & vbCrLf & mQuery.GetSetting("restPhone", "settings_pos", False, "") & vbCrLf & vbCrLf & cmd.Value & "|4C" & "REFUND" & cmd.Value & "|N" & vbCrLf & vbCrLf               'double underline and justify center
        printOut = printOut & "Refund Amount: " & String.Format("{0:c}", amount) & vbCrLf & "Refund Type: " & type & vbCrLf & "Manager: " & managerName & vbCrLf & vbCrLf
        printOut = printOut & MakePrintString(chars, terminalNum, nowTime) & vbCrLf & vbCrLf & cmd.Value & "|cA" & "STORE COPY" & cmd.Value & "|fP"         'cut the paper halfway

        CreateRefundReceipt = printOut

    End Function

    'get the order details for this lookup to see which kds stations need the item to be sent and the count
    Public Sub SendKDS(ByVal orderID As Integer, ByVal method As String, ByVal station As Integer, ByVal orderNum As String, ByVal order_suffix As Integer, ByVal send_kitchen As Boolean)
        ' When send_kitchen is True, only rows with printed 'W' or 'X' are sent. Otherwise rows
        ' with 'N' and 'E' are sent too.
        Dim cString As String
        If send_kitchen = True Then
            cString = "(printed = 'W' OR printed = 'X')"
        Else
            cString = "(printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X')"
        End If

        Dim sql As String
        ' Station 1 also gets items whose itemID is not in menu_items, so items with no menu row
        ' still reach a display.
        If station = 1 Then         'this allows for the use of kds station 1 as not necessary
            sql = "SELECT unique_id, itemID, isApp FROM pending_order WHERE id = '" & orderID & "' AND " & cString & " AND (itemID IN (SELECT item_id FROM menu_items WHERE kds1 = '" & station & "' OR kds2 = '" & station & "') OR itemID NOT IN (SELECT item_id FROM menu_items))"
        Else
            sql = "SELECT unique_id, itemID, isApp FROM pending_order WHERE id = '" & orderID & "' AND " & cString & " AND (itemID IN (SELECT item_id FROM menu_items WHERE kds1 = '" & station & "' OR kds2 = '" & station & "'))"
        End If

        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(sql, mConn)
            mReader = mCommand.ExecuteReader
            While mReader.Read
                ' Text values have single quotes doubled so they can sit inside the quoted SQL
                ' literals.
                sql = "INSERT INTO orders_kds_items (order_id, unique_id, kds_station, method, order_num, isApp, order_suffix) VALUES ('" & orderID & "','" & mReader.GetValue(0) & "','" & station & "','" & Replace(method, "'", "''") & "','" & Replace(orderNum, "'", "''") & "','" & Replace(mReader.GetString(2), "'", "''") & "','" & order_suffix & "')"
                mQuery.NonQuery(sql)
                'check for no print string status for other stations, still prints only incoming printer on order
                sql = "SELECT unique_id FROM pending_order WHERE unique_id = '" & mReader.GetValue(0) & "' AND itemID IN (SELECT item_id FROM menu_items WHERE kds1 <= '" & station & "' AND kds2 <= '" & station & "') AND printer1 = '0' AND printer2 = '0' AND printer3 = '0'"
                If mQuery.SelectInteger(sql, 0) <> 0 Then
                    sql = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & mReader.GetValue(0) & "'"
                    mQuery.NonQuery(sql)
                End If
            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
    End Sub


    'get the order details for sending to expo kds station
    Public Sub SendKDSExpo(ByVal orderID As Integer, ByVal method As String, ByVal orderNum As String, ByVal order_suffix As Integer, ByVal send_kitchen As Boolean)
        Dim cString As String
        If send_kitchen = True Then
            cString = "(printed = 'W' OR printed = 'X')"
        Else
            cString = "(printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X')"
        End If
        'this automatically sends all KDS items to this station
        Dim sql As String = "SELECT unique_id, itemID, isApp FROM pending_order WHERE id = '" & orderID & "' AND " & cString & " AND itemID IN (SELECT item_id FROM menu_items WHERE (kds1 != '0' OR kds2 != '0') AND (kds1 != '3' AND kds2 != '3'))"
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(sql, mConn)
            mReader = mCommand.ExecuteReader
            While mReader.Read
                ' The expo station number comes from the kds_expo setting, which is read again for
                ' every row inserted.
                sql = "INSERT INTO orders_kds_items (order_id, unique_id, kds_station, method, order_num, isApp, order_suffix) VALUES ('" & orderID & "','" & mReader.GetValue(0) & "','" & mQuery.GetSettingNum("kds_expo", "settings_pos") & "','" & Replace(method, "'", "''") & "','" & Replace(orderNum, "'", "''") & "','" & Replace(mReader.GetString(2), "'", "''") & "','" & order_suffix & "')"
                mQuery.NonQuery(sql)
            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlException
            ' The connection is disposed and the error is logged, and rows inserted before the
            ' failure are kept.
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try
    End Sub

#End Region


End Class
