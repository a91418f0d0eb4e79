' Builds the RTF text of a kitchen ticket for one order at one printer station, and encodes
' translated text for that ticket. CreateKitchenReceiptWindows gathers header data through mQuery
' lookups, then walks the order's pending items for the station with a reader on the shared mConn.
' It adds each item's modifiers through a second connection and marks item rows printed once their
' highest-numbered station has printed them. AsciiEncode turns translated names into RTF hex
' escapes in code page 936, the same code page the RTF header declares. The caller gets the
' finished string, or an empty string when nothing is to print or the station is inactive.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.IO.Ports

Partial Public Class Orders

#Region "Switch Dine In to PickUp"

#Region "Print Order"


    ''' <summary>
    ''' Returns the whole ticket as one RTF document. An empty string means there is nothing to
    ''' print, either because no pending rows match the station and print flags or because
    ''' StationActive rejects the station. With sendKitchen set, only rows flagged W or X are picked
    ''' up; otherwise N and E rows are picked up too. totalItems is printed in the footer exactly as
    ''' given, beside the station's own count.
    ''' </summary>
    Function CreateKitchenReceiptWindows(ByVal orderID As Integer, ByVal method As String, ByVal stationID As Integer, ByVal stationName As String, ByVal employeeID As Integer, ByVal terminal As String, ByVal kitchenID As Integer, _
                                         ByVal totalItems As Integer, Optional ByVal invoiceID As String = "0", Optional ByVal tableID As Integer = 0, Optional ByVal sendKitchen As Boolean = False, Optional ByVal classify As String = "")

        Dim sql As String

        ' Taken at the start so the footer shows when the ticket was built, using the current
        ' culture's short date and short time pattern.
        Dim DateMade As String = Format(Now, "g")

        Dim OrderType As String = ""
        Dim tableLines As String = ""
        Dim qtySpace As String
        Dim ticketRtf As String
        Dim OrderNumber As String = ""
        Dim itemLine As String
        Dim itemPrefix As String
        Dim StationItems As Integer = 0
        ' Nothing converts to 0 for an Integer, so the first special seen never gets a leading
        ' blank line.
        Dim holdSpecialID As Integer = Nothing
        Dim optionPrefix As String


        Dim userName As String
        Dim PWord As String = "YOUR_PASSPHRASE"
        ' Decrypts the employee's first and last names inside SQL Server and joins them with a
        ' space; the result is the server or employee name in the header.
        sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM employees WHERE employee_id = '" & employeeID & "'"

        userName = mQuery.SelectString(sql, 0)

        ' The method code picks the heading block, and codes T and V also pull in the customer,
        ' phone and ready time. Any other code leaves OrderType empty. The pair of \par and a
        ' newline is the RTF line break used throughout.
        Select Case method
            Case "D"
                OrderType = "Dine In Order"
            Case "T"
                Dim takeCID As Integer
                Dim readyDate As String
                Dim custName As String
                Dim custPhone As String

                sql = "SELECT customer_id, ready_date FROM orders_pending WHERE id = " & orderID
                takeCID = mQuery.SelectInteger(sql, 0)
                ' ready_date is read as a character string and rearranged by position. Characters
                ' 5-6, 7-8 and 1-4 form the slash-separated date, then 9-10 and 11-12 form
                ' hour:minute. The query runs again for each Mid call.
                readyDate = Mid(mQuery.SelectString(sql, 1), 5, 2) & "/" & Mid(mQuery.SelectString(sql, 1), 7, 2) & "/" & Mid(mQuery.SelectString(sql, 1), 1, 4) & " " & Mid(mQuery.SelectString(sql, 1), 9, 2) & ":" & Mid(mQuery.SelectString(sql, 1), 11, 2)
                sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) FROM customers WHERE customer_id = " & takeCID

                custName = mQuery.SelectString(sql, 0)
                custPhone = mQuery.SelectString(sql, 1)

                OrderType = "Takeout Order\par" & vbNewLine & custName & "\par" & vbNewLine & custPhone & "\par" & vbNewLine & "\par" & vbNewLine & _
                            "Order should be ready at: " & readyDate
            Case "V"

                Dim addressID As Integer
                Dim delCID As Integer
                Dim readyDate As String
                Dim custName As String
                Dim custPhone As String
                Dim deliveryAddy As String

                sql = "SELECT customer_id, ready_date, address_id FROM orders_pending WHERE id = " & orderID
                delCID = mQuery.SelectInteger(sql, 0)
                addressID = mQuery.SelectInteger(sql, 2)
                readyDate = Mid(mQuery.SelectString(sql, 1), 5, 2) & "/" & Mid(mQuery.SelectString(sql, 1), 7, 2) & "/" & Mid(mQuery.SelectString(sql, 1), 1, 4) & " " & Mid(mQuery.SelectString(sql, 1), 9, 2) & ":" & Mid(mQuery.SelectString(sql, 1), 11, 2)

                sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) FROM customers WHERE customer_id = " & delCID
                custName = mQuery.SelectString(sql, 0)
                custPhone = mQuery.SelectString(sql, 1)
                sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) " &
                    "FROM customers_addresses WHERE address_id = " & addressID
                ' Prints two lines: the street from the decrypted address fields, then city, state
                ' and the zip code cut to five characters.
                deliveryAddy = mQuery.SelectString(sql, 0) & "\par" & vbNewLine & mQuery.SelectString(sql, 1)

                OrderType = "Delivery Order\par" & vbNewLine & custName & "\par" & vbNewLine & custPhone & "\par" & vbNewLine & deliveryAddy & "\par" & vbNewLine & _
                            "Order should be ready at: " & readyDate

            Case "L"
                OrderType = "Table Service Order"
            Case "B"
                OrderType = "Bar Order"
            Case "F"
                Dim forCID As Integer
                Dim nameString As String = ""
                sql = "SELECT customer_id FROM orders_pending WHERE id = " & orderID
                forCID = mQuery.SelectInteger(sql, 0)
                ' Only customer ids above 3 are looked up; for 3 or below the heading shows just
                ' "For Here". The name query takes its customer id from the previous statement
                ' through mQuery.SelectInteger.
                If forCID > 3 Then
                    sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = " & mQuery.SelectInteger(sql, 0)
                    nameString = mQuery.SelectString(sql, 0) & " " & mQuery.SelectString(sql, 1)
                End If
                OrderType = "For Here" & vbNewLine & nameString
            Case "G"
                Dim nameString As String = ""
                Dim forCID As Integer

                sql = "SELECT customer_id FROM orders_pending WHERE id = " & orderID
                forCID = mQuery.SelectInteger(sql, 0)

                ' Same rule as the F case: customer ids of 3 or below print "To Go" with no name.
                If forCID > 3 Then
                    sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = " & mQuery.SelectInteger(sql, 0)
                    nameString = mQuery.SelectString(sql, 0) & " " & mQuery.SelectString(sql, 1)
                End If

                OrderType = "To Go" & vbNewLine & nameString
        End Select

        Dim takeoutPaid As String = ""

        ' The PAID banner needs at least one ticket row for the order and no ticket with paid =
        ' 'N'. An order with no tickets prints no banner.
        sql = "SELECT null FROM orders_tickets WHERE order_id = " & orderID
        If mQuery.NumRows(sql) > 0 Then
            sql = "SELECT null FROM orders_tickets WHERE order_id = " & orderID & " AND paid = 'N'"
            If mQuery.NumRows(sql) = 0 Then
                takeoutPaid = "*** PAID ***\par" & vbNewLine
            End If
        End If

        Dim sendParty As String = ""
        Dim callTitle As String = ""
        Dim otNumber As String

        sql = "SELECT order_num FROM orders_pending WHERE id = " & orderID
        ' Prefers order_num. When it is empty, the numeric orderID is used instead, so the number
        ' always has a value before the prefix is added.
        If Not mQuery.SelectString(sql, 0) = "" Then
            otNumber = mQuery.SelectString(sql, 0)
        Else
            otNumber = orderID
        End If

        ' Prefix letter by method: D and F become F, T and G become T, L becomes S, B stays B, and
        ' V becomes D. Any other code keeps the bare number. Example: method "G" with order_num 42
        ' gives "T42".
        Select Case method
            Case "D", "F"
                otNumber = "F" & otNumber
            Case "T", "G"
                otNumber = "T" & otNumber
            Case "L"
                otNumber = "S" & otNumber
            Case "B"
                otNumber = "B" & otNumber
            Case "V"
                otNumber = "D" & otNumber
        End Select

        callTitle = "Order Number: \b " & otNumber & "\b0\par" & vbNewLine
        ''''' Form Print String

        If Not tableID = 0 And method = "L" Then
            Dim numGuests As String = ""

            ' The guest count is shown only when the numGuests POS setting is "Y".
            If mQuery.GetSetting("numGuests", "settings_pos", False, "") = "Y" Then
                sql = "SELECT numGuests FROM tables_info WHERE table_id = '" & tableID & "'"
                numGuests = "Number of Guests: \b " & mQuery.SelectInteger(sql, 0) & "\b0\par" & vbNewLine
            End If

            sql = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
            ' Prints the table number in bold at \fs40 (20pt), then the server name and the
            ' optional guest count. Tickets that are not table service get the plain employee line
            ' instead.
            tableLines = "Table #: \b\fs40 " & mQuery.SelectString(sql, 0) & "\b0\fs20\par" & vbNewLine & _
                        "\par" & vbNewLine & _
                        "Server: \b " & userName & "\b0\par" & vbNewLine & _
                        numGuests & _
                        "\par" & vbNewLine
        Else
            tableLines = tableLines & "Employee: " & userName & "\par" & vbNewLine & _
                        "\par" & vbNewLine
        End If

        ' In the RTF header, font 0 is Courier New, whose fixed width keeps quantities and names
        ' in columns. Font 1 is SimSun with charset 134 and is used for translated lines.
        ' ansicpg936 tells the reader how to decode the \'hh escapes that AsciiEncode produces.
        ticketRtf = "{\rtf1\ansi\ansicpg936\deff0\deflang1033{\fonttbl{\f0\fmodern\fprq1\fcharset0 Courier New;}" & _
                             "{\f1\fmodern\fprq6\fcharset134 SimSun;}{\f2\fswiss\fcharset0 Cordia New;}}" & _
                             "{\*\generator Msftedit 5.41.21.2508;}\viewkind4\uc1\pard\f0\fs20 "

        ' The header runs in this order: station, centered large order id, optional PAID banner,
        ' order number, order type block, then table or employee lines.
        ticketRtf = ticketRtf & "Station: \b " & stationName & "\b0\par" & vbNewLine & _
                    "\pard\qc\b\fs48 Order ID:" & DisplayOrderID(orderID) & "\b0\fs20\par" & vbNewLine & _
                    "\pard\par" & vbNewLine & _
                    takeoutPaid & _
                    callTitle & _
                    "\b\fs30 " & OrderType & "\fs20\b0\par" & vbNewLine & _
                    tableLines


        ' A connection string that names the trainer database adds a TRAINING MODE banner under
        ' the header.
        If InStr(mConnString, "melratra_trainer") <> 0 Then
            ticketRtf = ticketRtf & "\par" & vbNewLine & _
                    "*** TRAINING MODE ***\par" & vbNewLine & _
                    "\par" & vbNewLine
        End If

        Dim wherePrinted As String

        If sendKitchen Then
            wherePrinted = "(printed = 'W' OR printed = 'X')"
        Else
            wherePrinted = "(printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X')"
        End If

        ' classify is appended as raw RTF with no escaping, so its braces and backslashes act as
        ' RTF control text.
        If classify <> "" Then
            ticketRtf = ticketRtf & classify
        End If

        Dim engOnly As String

        ' Station ids 1 to 6 each read their own engonly setting. For any other id engOnly stays
        ' Nothing, which is not "Y", so translations are printed.
        Select Case stationID
            Case 1
                engOnly = mQuery.GetSetting("engonly_station1", "settings_pos", False, "")
            Case 2
                engOnly = mQuery.GetSetting("engonly_station2", "settings_pos", False, "")
            Case 3
                engOnly = mQuery.GetSetting("engonly_station3", "settings_pos", False, "")
            Case 4
                engOnly = mQuery.GetSetting("engonly_station4", "settings_pos", False, "")
            Case 5
                engOnly = mQuery.GetSetting("engonly_station5", "settings_pos", False, "")
            Case 6
                engOnly = mQuery.GetSetting("engonly_station6", "settings_pos", False, "")
        End Select


        ' entFlag holds the previous row's isApp value. Its starting value "Q" matches neither Y
        ' nor N/empty, so the first row can open the APPETISERS header but never the ENTREES one.
        Dim entFlag As String = "Q"
        Dim printKey As Integer = 0

        ' Selects the station's rows through any of the three printer columns. Ordering by
        ' special_id, then print_priority, keeps each special's items together and lets the
        ' separators below follow priority changes.
        sql = "SELECT unique_id, quantity, item_name, price, itemid, printed, print_priority, printer1, printer2, special_id, isApp, printer3 FROM pending_order WHERE id = '" & orderID & "' AND " & wherePrinted & _
                            " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "' OR printer3 = '" & stationID & "') ORDER BY special_id, print_priority"

        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(sql, mConn)
            mReader = mCommand.ExecuteReader()

            ' With no matching rows, the built header is discarded and an empty string is returned
            ' before any footer or notes are added.
            If Not mReader.HasRows Then
                ticketRtf = ""
                mReader.Close()
                mConn.Close()
                mConn.Dispose()
                Return ticketRtf

            End If


            Do While mReader.Read()
                'save unique_id for marking as printed

                Dim printQty As Integer = mReader.GetValue(1) 'quantity (weird method)

                ' Two-digit quantities get one space and single digits get two, so names line up
                ' in Courier New: "5  Soup" and "12 Soup" start the name in the same column.
                If printQty > 9 Then
                    qtySpace = " "
                Else
                    qtySpace = "  "
                End If

                itemPrefix = ""
                ' Rows with itemid 0 get the "CI - " prefix and their price in the current
                ' culture's currency format. Other rows print no price.
                If mReader.GetValue(4) = 0 Then itemPrefix = "CI - "

                Dim itemPrice As String = ""

                If mReader.GetValue(4) = 0 Then
                    itemPrice = Format(mReader.GetDecimal(3), "c")
                End If

                'get short desc from menu_items by itemid
                sql = "SELECT item_abb FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"
                ' The short name from menu_items wins when it is not empty; otherwise the name
                ' stored on the order row is used.
                If Not mQuery.SelectString(sql, 0) = "" Then
                    itemLine = itemPrefix & printQty & qtySpace & mQuery.SelectString(sql, 0) & " " & itemPrice
                Else
                    itemLine = itemPrefix & printQty & qtySpace & mReader.GetString(2) & " " & itemPrice
                End If

                ' Headers follow changes in isApp: rows Y, Y, N print APPETISERS before the first
                ' row and ENTREES before the third.
                If mReader.GetString(10) = "Y" And entFlag = "Q" Then
                    ticketRtf = ticketRtf & "\b ----------APPETISERS-----------\b0\par" & vbNewLine
                End If

                If (mReader.GetString(10) = "" Or mReader.GetString(10) = "N") And entFlag = "Y" Then
                    ticketRtf = ticketRtf & "\b -----------ENTREES-------------\b0\par" & vbNewLine
                End If

                entFlag = (mReader.GetString(10))

                ' Unless the station is English only, a lang_items translation is added as a
                ' second line in font 1 at 20pt, indented by the same qtySpace. The font then
                ' returns to Courier New at 10pt.
                If engOnly <> "Y" Then

                    sql = "SELECT text FROM lang_items WHERE item_id = " & mReader.GetValue(4)

                    If Not mQuery.NumRows(sql) = 0 Then
                        Dim printChinese As String = mQuery.SelectString(sql, 0)
                        Dim encodedChinese As String = ""

                        encodedChinese = AsciiEncode(printChinese)

                        itemLine = itemLine & "\par" & vbNewLine & "\f1\fs40 " & " " & qtySpace & encodedChinese & " \f0\fs20"

                    End If
                End If

                'print separator line if not last line and not on first run

                If mReader.GetValue(6) <> printKey And printKey <> 0 Then
                    ' A dashed rule goes between rows whose print_priority differs. printKey
                    ' starts at 0, so the first row gets no rule, and a previous priority of 0
                    ' also suppresses it.
                    ticketRtf = ticketRtf & "\par" & vbNewLine & "------------------------------\par" & vbNewLine

                End If

                printKey = mReader.GetValue(6)
                'print special title if first of special
                If mReader.GetValue(9) <> 0 And mReader.GetValue(9) <> holdSpecialID Then ' new setup, holdspecialid needs to be reset at endparty
                    If holdSpecialID <> 0 Then
                        ticketRtf = ticketRtf & "\par" & vbNewLine

                    End If


                    'get menu_id, then special_name
                    sql = "SELECT special_id FROM orders_special_id WHERE special_uid = '" & mReader.GetValue(9) & "'"
                    Dim holdMenuID As Integer = mQuery.SelectInteger(sql, 0)

                    sql = "SELECT menu_name FROM menu_menus WHERE menu_id = '" & holdMenuID & "'"
                    Dim sName As String = mQuery.SelectString(sql, 0)

                    sql = "SELECT SUM(price) FROM pending_order WHERE special_id = '" & mReader.GetValue(6) & "'"


                    ticketRtf = ticketRtf & sName & "\par" & vbNewLine
                End If

                holdSpecialID = mReader.GetValue(9)

                ' Rows flagged E or X get an EDITED ITEM banner above the item line.
                If mReader.GetString(5) = "E" Or mReader.GetString(5) = "X" Then ticketRtf = ticketRtf & " ***** EDITED ITEM ***** \par" & vbNewLine

                ticketRtf = ticketRtf & "\fs30 " & itemLine & "\par" & vbNewLine & "\fs20 "

                ' Sums quantities, not rows, for the Station Items footer.
                StationItems = StationItems + printQty

                ' A row is marked printed only at its highest-numbered printer. With printer1 = 2,
                ' printer2 = 5 and printer3 = 0, station 2 leaves it unprinted because 5 > 2, and
                ' station 5 sets printed = 'Y'. Once marked, lower-numbered stations no longer
                ' select the row.
                If (mReader.GetValue(7) <= stationID And mReader.GetValue(8) <= stationID And mReader.GetValue(11) <= stationID) Then
                    sql = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & mReader.GetValue(0) & "'"
                    mQuery.NonQuery(sql)
                End If

                '''Modifiers
                Dim connectionMod As New SqlConnection(mConnString)

                ' Modifiers are read over their own connection because the outer reader still
                ' holds mConn, and a SqlConnection allows only one open reader by default.
                sql = "SELECT option_name, modifier, optionID, qty_mod, optionID, price FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "' ORDER BY print_priority, timestamp"
                Try
                    connectionMod.Open()
                    Dim commandMod As New SqlCommand(sql, connectionMod)
                    Dim readerMod As SqlDataReader = commandMod.ExecuteReader()
                    While readerMod.Read
                        Dim mod_string As String = readerMod.GetString(1) 'pending_options.modifier, text string for quantity
                        ' Example: modifier "EXTRA", qty_mod 2 and option "Cheese" print as
                        ' "-EXTRA-2  Cheese"; an empty modifier and zero qty_mod leave only the
                        ' name.
                        If mod_string <> "" Then
                            mod_string = "-" & mod_string & "-"
                        End If

                        If readerMod.GetValue(3) <> 0 Then
                            mod_string = mod_string & readerMod.GetValue(3) & " " 'qty_mod from pending_options
                        End If

                        ' Options with optionID 0 get the "CO " prefix. Column 4 repeats optionID,
                        ' so only those options show a price.
                        If readerMod.GetValue(2) = 0 Then optionPrefix = "CO " Else optionPrefix = ""


                        Dim optionPrice As String = ""

                        If readerMod.GetValue(4) = 0 Then
                            optionPrice = Format(readerMod.GetDecimal(5), "c")
                        End If

                        'need to check for optionID = 0 is to go item name will show price change as blank.
                        Dim printName As String = readerMod.GetString(0)
                        sql = "SELECT text FROM lang_options WHERE option_id = " & readerMod.GetValue(2)
                        ' An option translation from lang_options follows the price on a new
                        ' SimSun line, indented with the parent item's qtySpace.
                        If Not mQuery.NumRows(sql) = 0 Then
                            Dim printChinese As String = mQuery.SelectString(sql, 0)
                            Dim encodedChinese As String = ""

                            encodedChinese = AsciiEncode(printChinese)


                            optionPrice = optionPrice & "\par" & vbNewLine & "\f1\fs40 " & " " & qtySpace & encodedChinese & " \f0\fs20"
                        End If


                        ticketRtf = ticketRtf & "\fs24 " & optionPrefix & mod_string & " " & readerMod.GetString(0) & " " & optionPrice & "\fs20\par" & vbNewLine 'pending_options.option_name

                    End While

                    readerMod.Close()
                    connectionMod.Close()
                    connectionMod.Dispose()

                Catch ex As SqlException
                    ' A failed modifier read logs the error and prints a notice line. The outer
                    ' loop then moves on to the next item.
                    ErrorLog.AppEventLog(ex, "")
                    ticketRtf = ticketRtf & "\fs24 *** MODIFIERS NOT AVAILABLE ***\fs20\par" & vbNewLine
                Finally
                    connectionMod.Dispose()
                End Try

            Loop

            mReader.Close()
            mConn.Close()
            mConn.Dispose()

        Catch ex As SqlException
            ' If the main query fails, the error is logged, and the partial ticket still receives
            ' the footer and notes below and is returned.
            ErrorLog.AppEventLog(ex, "")

        Finally
            mConn.Dispose()
        End Try

        ' The footer shows this station's quantity count, the caller's total, the terminal and the
        ' build time.
        ticketRtf = ticketRtf & "\par" & vbNewLine & "\par" & vbNewLine & "Station Items: " & StationItems & "\par" & vbNewLine & "Total Items: " & totalItems & "\par" & vbNewLine & _
                    "\par" & vbNewLine & "Term: " & terminal & "\par" & vbNewLine & DateMade

        sql = "SELECT notes FROM orders WHERE order_id = " & orderID

        If Not mQuery.SelectString(sql, 0) = "" Then
            ' Notes are escaped for RTF, backslashes first so the escapes added for braces are not
            ' doubled: a{b}\ becomes a\{b\}\\.
            ticketRtf = ticketRtf & "\par" & vbNewLine & "\par" & vbNewLine & "Order Notes: \par" & vbNewLine & Replace(Replace(Replace(mQuery.SelectString(sql, 0), "\", "\\"), "{", "\{"), "}", "\}")
        End If

        ' An inactive station yields an empty string after the work above, the same result the
        ' caller sees when nothing is left to print.
        If Not StationActive(stationID) Then
            Return ""
        End If

        Return ticketRtf

    End Function

    ''' <summary>
    ''' Converts each character on its own with code page 936 and writes every resulting byte as
    ''' \'hh in uppercase hex. An ASCII letter yields one escape and a two-byte character yields
    ''' two. RTF readers rebuild the text through the ansicpg936 header.
    ''' </summary>
    Function AsciiEncode(ByVal value As String) As String
        'Encode Chinese characters in an English-acceptable format

        Dim builder As StringBuilder = New StringBuilder(value.Length * 6)
        Dim x As String() = Nothing
        Dim y As Byte() = Nothing
        Dim e As System.Text.Encoding

        For Each c As Char In value
            e = System.Text.Encoding.GetEncoding(936)
            y = e.GetBytes(CStr(c))
            x = Array.ConvertAll(y, Function(b As Byte) b.ToString("X2"))
            For i = 0 To x.Length - 1
                builder.Append("\'")
                builder.Append(x(i))
            Next
        Next

        Return builder.ToString()

    End Function

#End Region

#End Region

End Class
