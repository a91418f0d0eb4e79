' Builds the kitchen ticket for one order at one printer station as a single string of text and
' ESC-prefixed printer codes, and records in pending_order which rows it printed. Settings and
' lookups supply the size and colour codes, the order-type heading, the PAID banner, the order
' number and the table or employee block. Two passes then read pending_order through the shared
' class members mConn, mCommand and mReader. The first prints rows with item_id 0 one line per
' row, and the second merges rows with a nonzero itemID into one line per item. Both passes follow
' each row with its options from pending_options. A footer with counts, terminal, time and notes
' closes the ticket, and an empty string comes back when there is nothing to print or the station
' is inactive.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports System.Data.SqlClient
Partial Public Class Orders
#Region "CreateKitchenReceiptByQty"
    ''' <summary>
    ''' Returns the ticket text, or an empty string when the station has no matching items or
    ''' StationActive reports it inactive; with no As clause and Option Strict Off the return type
    ''' is Object. The result depends on database state as well as the arguments, because the
    ''' printed flags in pending_order decide which rows appear and the call itself changes those
    ''' flags. A second call for the same station can therefore give a shorter ticket than the
    ''' first.
    ''' </summary>
    Function CreateKitchenReceiptByQty(ByVal restaurantName As String, ByVal chars As Integer, ByVal orderID As Integer, ByVal method As String, ByVal stationID As Integer, ByVal stationName As String, ByVal employeeID As Integer, ByVal terminal As String, ByVal kitchenID As Integer, ByVal totalItems As Integer, Optional ByVal invoiceID As String = "0", Optional ByVal tableID As Integer = 0, Optional ByVal sendKitchen As Boolean = False, Optional ByVal classify As String = "")

        'printer text codes
        Dim printFont As String = ""

        ' Holds the escape character once it is set below; every printer code in the ticket is
        ' this character followed by a short code.
        Dim esc As New VB6.FixedLengthString(1)
        ' Captured once at the start, in the current culture's general short date and time
        ' pattern, and printed in the footer.
        Dim printTime As String = Format(Now, "g")

        Dim header As String = ""
        Dim sql As String
        Dim r As String = ""
        Dim itemList As String = ""
        Dim i As Integer = 0
        Dim fname As String
        Dim totalItemsStation As Integer = 0
        Dim ordernum As String

        'check for receipt size setting
        sql = "SELECT receipt_size FROM settings_pos"
        ' A receipt_size of 1 to 4 selects the size code placed in headings and item lines. Any
        ' other value leaves printFont empty, so those lines carry no size code. SelectInteger is
        ' called once per comparison, four times for a value of 4.
        If SelectInteger(sql, 0) = 1 Then
            printFont = "|1C"
        Else
            If SelectInteger(sql, 0) = 2 Then
                printFont = "|2C"
            Else
                If SelectInteger(sql, 0) = 3 Then
                    printFont = "|3C"
                Else
                    If SelectInteger(sql, 0) = 4 Then
                        printFont = "|4C"
                    End If
                End If
            End If
        End If

        esc.Value = Chr(27)

        sql = "SELECT kitchen_red FROM settings_pos"
        ' red is not declared in this method, so it belongs to the class. It is reassigned on
        ' every call, so an earlier call's value never carries over. When kitchen_red is 'Y' it is
        ' prefixed to headings, separators, option lines and the total count.
        If SelectString(sql, 0) = "Y" Then
            red = esc.Value & "|rC"
        Else
            red = ""
        End If

        'get employee who entered order
        sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM employees WHERE employee_id = '" & employeeID & "'"
        ' The decrypted first and last name joined by a space; it prints as Server on table
        ' tickets and as Employee otherwise.
        fname = SelectString(sql, 0)


        ' Only the listed codes get a heading; any other method leaves header empty and the ticket
        ' prints without an order-type line.
        Select Case method
            Case "D"
                header = red & esc.Value & printFont & "Dine In Order" & esc.Value & "|N"
            Case "T"
                sql = "SELECT customer_id, ready_date FROM orders_pending WHERE id = " & orderID
                Dim customerID As Integer = SelectInteger(sql, 0)
                ' ready_date is read as a digit string laid out YYYYMMDDhhmm, and the Mid calls
                ' reorder it to MM/DD/YYYY hh:mm. SelectString runs once per piece, five times for
                ' one date. A shorter value yields empty pieces, because Mid returns an empty
                ' string past the end.
                Dim readyDate As String = Mid(SelectString(sql, 1), 5, 2) & "/" & Mid(SelectString(sql, 1), 7, 2) & "/" & Mid(SelectString(sql, 1), 1, 4) & " " & Mid(SelectString(sql, 1), 9, 2) & ":" & Mid(SelectString(sql, 1), 11, 2)
                sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) FROM customers WHERE customer_id = " & customerID
                ' Column 0 is the first and last name joined with a space and column 1 the phone
                ' number, both decrypted in the query.
                Dim fullname As String = SelectString(sql, 0)
                Dim phone As String = SelectString(sql, 1)
                header = red & esc.Value & printFont & "Takeout Order" & esc.Value & "|N" & vbNewLine & esc.Value & "|N" & fullname & vbNewLine & phone & vbNewLine & vbNewLine & "Order should be ready at: " & readyDate
            Case "V"
                sql = "SELECT customer_id, ready_date, address_id FROM orders_pending WHERE id = " & orderID
                Dim customerID As Integer = SelectInteger(sql, 0)
                ' Delivery rows also carry address_id, which locates the address printed under the
                ' phone number.
                Dim addressID As Integer = SelectInteger(sql, 2)
                Dim readyDate As String = Mid(SelectString(sql, 1), 5, 2) & "/" & Mid(SelectString(sql, 1), 7, 2) & "/" & Mid(SelectString(sql, 1), 1, 4) & " " & Mid(SelectString(sql, 1), 9, 2) & ":" & Mid(SelectString(sql, 1), 11, 2)

                sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) FROM customers WHERE customer_id = " & customerID
                Dim fullname As String = SelectString(sql, 0)
                Dim phone As String = SelectString(sql, 1)

                sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) FROM customers_addresses WHERE address_id = " & addressID
                ' The first column holds the two street lines, the second holds city, state and
                ' zip code, so the address spans two ticket lines.
                Dim address As String = SelectString(sql, 0) & vbNewLine & SelectString(sql, 1)
                header = red & esc.Value & printFont & "Delivery Order" & esc.Value & "|N" & vbNewLine & esc.Value & "|N" & fullname & vbNewLine & phone & vbNewLine & address & vbNewLine & "Order should be ready at: " & readyDate
            Case "L"
                header = red & esc.Value & printFont & "Table Service Order" & esc.Value & "|N"
            Case "B"
                header = red & esc.Value & printFont & "Bar Order" & esc.Value & "|N"
            Case "F"
                header = red & esc.Value & printFont & "For Here" & esc.Value & "|N"
            Case "G"
                header = red & esc.Value & printFont & "To Go" & esc.Value & "|N"
            Case "U"
                header = red & esc.Value & printFont & "Drive Thru" & esc.Value & "|N"
        End Select

        'Get paid section
        Dim paid As String = ""
        ' The PAID banner needs at least one ticket row for the order and no row still marked paid
        ' = 'N'. The first test matters because an order with no ticket rows would otherwise pass
        ' the second test on an empty set.
        sql = "SELECT null FROM orders_tickets WHERE order_id = " & orderID
        If NumRows(sql) > 0 Then
            sql = "SELECT null FROM orders_tickets WHERE order_id = " & orderID & " AND paid = 'N'"
            If NumRows(sql) = 0 Then
                paid = esc.Value & "|cA*** PAID ***" & vbNewLine & esc.Value & "|N"
            End If
        End If

        Dim tickets As String = ""
        Dim x As String = ""
        sql = "SELECT order_num FROM orders_pending WHERE id = " & orderID
        ' A non-empty order_num is used as it is; otherwise the last two digits of the order ID
        ' are used, e.g. orderID 1234 gives 34 and orderID 7 gives 7.
        If SelectString(sql, 0) <> "" Then
            ordernum = SelectString(sql, 0)
        Else
            ordernum = Right(orderID, 2)
        End If

        ' The prefix follows the service type: D and F give F, T and G give T, L gives S, B gives
        ' B and V gives D. U and unknown methods get no prefix, so with order_num 42 a delivery
        ' prints D42 and a drive-thru prints 42.
        If method = "D" Or method = "F" Then
            ordernum = "F" & ordernum
        ElseIf method = "T" Or method = "G" Then
            ordernum = "T" & ordernum
        ElseIf method = "L" Then
            ordernum = "S" & ordernum
        ElseIf method = "B" Then
            ordernum = "B" & ordernum
        ElseIf method = "V" Then
            ordernum = "D" & ordernum
        End If

        ' The order number always uses size code 4, whatever receipt_size says.
        tickets = "Order Number: " & esc.Value & "|4C" & ordernum & esc.Value & "|N" & vbNewLine

        ' The table block needs both a table ID and method L; a table-service call with tableID 0
        ' falls through to the Employee line.
        If tableID <> 0 And method = "L" Then


            Dim numGuests As String = ""
            ' The guest line is built only when the numGuests setting is 'Y'; otherwise numGuests
            ' stays empty and only a blank line follows the server.
            If GetSetting("numGuests", "settings_pos", False, "") = "Y" Then
                sql = "SELECT numGuests FROM tables_info WHERE table_id = '" & tableID & "'"
                numGuests = "Number of Guests: " & esc.Value & "|3C" & SelectInteger(sql, 0) & vbNewLine
            End If


            'retrieve the table info
            sql = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"

            r = esc.Value & "|NTable #: " & esc.Value & printFont & esc.Value & "|bC" & SelectString(sql, 0) & vbNewLine & vbNewLine & esc.Value & "|NServer: " & fname & vbNewLine & numGuests & vbNewLine
        Else
            r = r & esc.Value & "|NEmployee: " & fname & vbNewLine & vbNewLine
        End If


        ' Top of the ticket, in order: station name, formatted order ID, the optional PAID banner,
        ' order number, the method heading, then the table or employee block.
        Dim retVal As String = esc.Value & "|cA" & esc.Value & "|bC" & "Station: " & stationName & vbNewLine & esc.Value & "|4C" & "Order ID: " & DisplayOrderID(orderID) & vbNewLine & vbNewLine & esc.Value & "|N" & paid & tickets & header & vbNewLine & r

        ' InStr returns a position, and Option Strict Off lets If treat any nonzero position as
        ' True. Any connection string containing melratra_trainer therefore adds the banner.
        If InStr(mConnString, "melratra_trainer") Then
            retVal = retVal & vbNewLine & esc.Value & "|cA*** TRAINING MODE ***" & vbNewLine & vbNewLine & esc.Value & "|N"
        End If

        ' send to kitchen
        Dim send As String
        ' With sendKitchen True both passes take only rows flagged W or X; otherwise rows flagged
        ' N or E are taken as well. Rows flagged Y match neither filter, so once a row is set to Y
        ' below it does not print again.
        If sendKitchen = True Then
            send = "(printed = 'W' OR printed = 'X')"
        Else
            send = "(printed = 'N' OR printed = 'E' or printed = 'W' OR printed = 'X')"
        End If

        ' The classification text ends without a line break; the first item line begins with its
        ' own break, so the two do not run together.
        If classify <> "" Then
            retVal = retVal & esc.Value & "|cA" & esc.Value & "|4C" & classify
        End If


        'Collect items
        i = 0 'for clearing first line

        ' First pass: rows with item_id 0. The grouping includes unique_id, so each pending row is
        ' its own group and SUM(quantity) is just that row's quantity, while itemID in column 2
        ' decides whether the line is marked CI with a price. There is no ORDER BY, so separators
        ' follow the order the server returns.
        sql = "SELECT SUM(quantity), item_name, itemID, printed, print_priority, printer1, printer2, price, printer3, unique_id FROM pending_order WHERE id = '" & orderID & "' AND " & send & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "' OR printer3 = '" & stationID & "') AND item_id = 0 GROUP BY unique_id, item_name, itemID, printed, print_priority, printer1, printer2, price, printer3"

        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(sql, mConn)
            mReader = mCommand.ExecuteReader()

            ' With neither open nor regular items, the call ends with an empty ticket and no footer.
            If Not mReader.HasRows And NumRows("SELECT null FROM pending_order WHERE id = '" & orderID & "' AND " & send & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "' OR printer3 = '" & stationID & "') AND itemID <> 0") = 0 Then
                'No items for this screen so get out
                retVal = ""
                mReader.Close()
                mConn.Close()
                mConn.Dispose()

                Return retVal
            End If
            While mReader.Read()
                Dim qty As Integer
                Dim abbrSql As String

                'quantity
                qty = mReader.GetValue(0)
                ' The padding keeps names aligned. Quantities up to 9 get four spaces and 10 to 99
                ' get three, so both put the name at the sixth character, e.g. '5    Soup' and '12
                ' Soup'; sql is reused here as a scratch string.
                If mReader.GetValue(0) > 9 Then
                    sql = "   "
                Else
                    sql = "    "
                End If

                Dim itemLine As String = ""
                ' An itemID of 0 marks the line with CI - and adds the row price in the current
                ' culture's currency format.
                If mReader.GetValue(2) = 0 Then
                    itemLine = "CI - "
                End If


                Dim itemPrice As String = ""
                If mReader.GetValue(2) = 0 Then
                    itemPrice = Format(mReader.GetDecimal(7), "c")
                End If


                ' item_abb is looked up by itemID, with single quotes doubled. A non-empty
                ' abbreviation replaces the full name on the ticket.
                abbrSql = "SELECT item_abb FROM menu_items WHERE item_id = '" & Replace(mReader.GetValue(2).ToString(), "'", "''") & "'"
                ' When an abbreviation exists SelectString runs twice, once to test it and once to
                ' print it.
                If SelectString(abbrSql, 0) <> "" Then
                    itemLine = itemLine & qty & sql & SelectString(abbrSql, 0) & " " & itemPrice
                Else
                    itemLine = itemLine & qty & sql & mReader.GetString(1) & " " & itemPrice
                End If

                ' Lines over 32 characters are cut to their first 31, and a line of exactly 32 is
                ' kept, so a 40-character line prints 31 characters.
                If itemLine.Length > 32 Then
                    itemLine = itemLine.Substring(0, 31)
                End If


                'priority level change
                If mReader.GetValue(4) <> i And i <> 0 Then
                    retVal = retVal & vbNewLine & esc.Value & "|N" & red & esc.Value & "|cA------------------------------" & vbNewLine
                End If
                i = mReader.GetValue(4)

                'edited item
                If mReader.GetString(3) = "E" Or mReader.GetString(3) = "X" Then
                    retVal = retVal & esc.Value & "|N ***** EDITED ITEM ***** " & vbNewLine
                End If



                'appends the retval with the items
                retVal = retVal & vbNewLine & esc.Value & "|N" & esc.Value & printFont & esc.Value & "|bC" & itemLine & esc.Value & "|N" & vbNewLine


                'add to station item count
                totalItemsStation = totalItemsStation + qty

                'record the kitchen and print time
                If mReader.GetValue(5) <= stationID And mReader.GetValue(6) <= stationID And mReader.GetValue(8) <= stationID Then
                    sql = "UPDATE pending_order SET kitchen_id = " & kitchenID & ", datetime_printed = CURRENT_TIMESTAMP WHERE unique_id = '" & mReader.GetValue(9) & "'"
                    NonQuery(sql)
                End If


                ' This is the pending row of this open item, read again for its printed flag
                ' and its options.
                sql = "SELECT unique_id, quantity FROM pending_order WHERE id = '" & orderID & "' AND " & send & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "' OR printer3 = '" & stationID & "') AND unique_id = '" & mReader.GetValue(9) & "'"


                ' This read gets its own connection because mReader is still open on mConn while
                ' it runs.
                Dim conn1 As New SqlConnection(mConnString)
                Try
                    conn1.Open()
                    Dim command1 As New SqlCommand(sql, conn1)
                    Dim reader1 As SqlDataReader
                    reader1 = command1.ExecuteReader()


                    'additional qty printing
                    While reader1.Read()
                        ' The row is flagged Y when printer1 or printer2 is 0, or when neither is
                        ' above this station. printer3 is not part of this test, unlike the
                        ' timestamp step, so printers 3, 0 and 7 are flagged at station 3.
                        If mReader.GetValue(5) = 0 Or mReader.GetValue(6) = 0 Then

                            sql = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & reader1.GetValue(0) & "'"
                            NonQuery(sql)
                        ElseIf mReader.GetValue(5) <= stationID And mReader.GetValue(6) <= stationID Then
                            'begin printing option info
                            sql = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & reader1.GetValue(0) & "'"
                            NonQuery(sql)
                        End If


                        Dim ModiStr As String = ""

                        ' Indent, colour and size prefix that starts each option line in this
                        ' pass.
                        Dim str1 As String = red & "        " & esc.Value & printFont


                        Dim optionCount As Integer = 0
                        Dim OptionsStr As String = ""

                        Dim conn2 As New SqlConnection(mConnString)
                        ' Options come sorted by name, then by modifier descending. The modifier
                        ' in column 1 is wrapped in dashes when present, and a nonzero qty_mod in
                        ' column 2 is appended, so modifier No with qty_mod 2 gives -No-2 before
                        ' the option name.
                        sql = "SELECT option_name, modifier, qty_mod, optionID, price FROM pending_options WHERE unique_id = '" & reader1.GetValue(0) & "' ORDER BY option_name, modifier DESC"
                        Dim n As Object
                        n = reader1.GetValue(1)
                        Try
                            conn2.Open()
                            Dim command2 As New SqlCommand(sql, conn2)
                            Dim reader2 As SqlDataReader
                            reader2 = command2.ExecuteReader()

                            Dim option_name As String


                            While reader2.Read()
                                option_name = reader2.GetString(1)

                                If option_name <> "" Then
                                    option_name = "-" & option_name & "-"
                                End If

                                If reader2.GetValue(2) <> 0 Then
                                    option_name = option_name & reader2.GetValue(2) & " "
                                End If

                                Dim optionPrice As String = ""
                                ' A price shows only for options whose optionID is 0, formatted as
                                ' currency.
                                If reader2.GetValue(3) = 0 Then
                                    optionPrice = Format(reader2.GetDecimal(4), "c")
                                End If


                                'qty
                                If Len(n) > 1 Then
                                    sql = "  "
                                ElseIf Len(n) = 1 Then
                                    sql = "   "
                                ElseIf Len(n) = 0 Then
                                    sql = "   "
                                End If

                                ' optionCount rises here and again after the option is added, so
                                ' it goes up by two per option. The comma test only needs it above
                                ' 1 after the first option. After a wrap resets it to 0, the next
                                ' option still gets a leading comma.
                                optionCount += 1

                                ' In comma mode a row's options run on one indented line separated
                                ' by commas. A new indented line, starting with the option, begins once
                                ' the running text, each option counted once, passes 24 characters.
                                ' Otherwise each option gets its own line.
                                If GetSetting("print_options_comma", "settings_pos", False, "") = "Y" Then

                                    If optionCount > 1 Then
                                        ModiStr = ModiStr & ","
                                        OptionsStr = OptionsStr & ","

                                    Else
                                        ModiStr = ModiStr & str1
                                    End If
                                    OptionsStr = OptionsStr & option_name & reader2.GetString(0) & optionPrice

                                    ' The comma goes in before the length test, so a wrapped line
                                    ' ends with a comma and the new line starts with the option.
                                    ' E.g. running text of 20 characters plus a comma and an
                                    ' 8-character option reaches 29, over 24. That option opens a
                                    ' new line, and the count restarts at its own length.
                                    If OptionsStr.Length > 24 Then
                                        ModiStr = ModiStr & vbNewLine & str1
                                        optionCount = 0
                                        OptionsStr = option_name & reader2.GetString(0) & optionPrice
                                    End If

                                    ModiStr = ModiStr & option_name & reader2.GetString(0) & optionPrice
                                Else
                                    ' In line mode every option ends with its own line break, so
                                    ' nothing more is added after the loop.
                                    ModiStr = ModiStr & str1 & option_name & reader2.GetString(0) & optionPrice & vbNewLine
                                End If
                                optionCount += 1
                                n = ""

                            End While
                            reader2.Close()
                            conn2.Close()
                            conn2.Dispose()
                        Catch ex2 As SqlException
                            ' A SqlException while reading options is logged, and the option text
                            ' built so far is still appended below; other exception types are not
                            ' caught here.
                            ErrorLog.AppEventLog(ex2, "")
                        Finally
                            conn2.Dispose()
                        End Try

                        ' Comma mode closes the run-on option line with a break here, since line
                        ' mode has already ended each option with one.
                        If GetSetting("print_options_comma", "settings_pos", False, "") = "Y" Then
                            retVal = retVal + ModiStr + vbNewLine
                        Else
                            retVal = retVal + ModiStr
                        End If

                    End While

                    reader1.Close()
                    command1.Dispose()
                    conn1.Close()
                    conn1.Dispose()

                Catch ex As SqlException
                    ' A failure while reading this row or its options is logged, and the outer
                    ' loop goes on to the next item.
                    ErrorLog.AppEventLog(ex, "")
                Finally
                    conn1.Dispose()
                End Try
            End While
            'close the reader and connection
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlException
            ' A SqlException in the first pass is logged and building continues with the second
            ' pass, so the ticket can go out with only the regular items.
            ErrorLog.AppEventLog(ex, "")
        Finally
            mConn.Dispose()
        End Try

        i = 0
        ' Second pass: rows with a nonzero itemID, merged into one line per item, so rows of 1, 2
        ' and 1 print as 4. Lines are ordered by lowest priority, so separators fall between
        ' priority groups. E and X both map to E before MIN, and E sorts before N and W, so one
        ' edited row flags the whole line; e.g. flags N and X give E.
        sql = "SELECT SUM(quantity), MAX(item_name), itemID, MIN(CASE WHEN printed = 'E' OR printed = 'X' THEN 'E' ELSE printed END), MIN(print_priority), MAX(printer1), MAX(printer2), MAX(price), MAX(printer3), MAX(unique_id) FROM pending_order WHERE id = '" & orderID & "' AND " & send & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "' OR printer3 = '" & stationID & "') AND itemID <> 0 GROUP BY itemID ORDER BY MIN(print_priority)"

        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(sql, mConn)
            mReader = mCommand.ExecuteReader()

            ' If neither pass finds rows, the whole ticket is discarded and an empty string
            ' returned.
            If Not mReader.HasRows And totalItemsStation = 0 Then
                'No items for this screen so get out
                retVal = ""
                mReader.Close()
                mConn.Close()
                mConn.Dispose()

                Return retVal
            End If
            While mReader.Read()
                Dim qty As Integer
                Dim abbrSql As String

                'quantity
                qty = mReader.GetValue(0)
                ' The same padding as in the first pass, applied to the summed quantity; e.g. rows
                ' of 6 and 5 sum to 11 and get three spaces.
                If mReader.GetValue(0) > 9 Then
                    sql = "   "
                Else
                    sql = "    "
                End If

                Dim itemLine As String = ""
                If mReader.GetValue(2) = 0 Then
                    itemLine = "CI - "
                End If


                Dim itemPrice As String = ""
                If mReader.GetValue(2) = 0 Then
                    itemPrice = Format(mReader.GetDecimal(7), "c")
                End If


                abbrSql = "SELECT item_abb FROM menu_items WHERE item_id = '" & Replace(mReader.GetValue(2).ToString(), "'", "''") & "'"
                If SelectString(abbrSql, 0) <> "" Then
                    itemLine = itemLine & qty & sql & SelectString(abbrSql, 0) & " " & itemPrice
                Else
                    itemLine = itemLine & qty & sql & mReader.GetString(1) & " " & itemPrice
                End If

                If itemLine.Length > 32 Then
                    itemLine = itemLine.Substring(0, 31)
                End If


                'priority level change
                If mReader.GetValue(4) <> i And i <> 0 Then
                    retVal = retVal & vbNewLine & esc.Value & "|N" & red & esc.Value & "|cA------------------------------" & vbNewLine
                End If
                i = mReader.GetValue(4)

                'edited item
                If mReader.GetString(3) = "E" Or mReader.GetString(3) = "X" Then
                    retVal = retVal & esc.Value & "|N ***** EDITED ITEM ***** " & vbNewLine
                End If



                'appends the retval with the items
                retVal = retVal & vbNewLine & esc.Value & "|N" & esc.Value & printFont & esc.Value & "|bC" & itemLine & esc.Value & "|N" & vbNewLine


                'add to station item count
                totalItemsStation = totalItemsStation + qty

                'record the kitchen and print time
                If mReader.GetValue(5) <= stationID And mReader.GetValue(6) <= stationID And mReader.GetValue(8) <= stationID Then
                    sql = "UPDATE pending_order SET kitchen_id = " & kitchenID & ", datetime_printed = CURRENT_TIMESTAMP WHERE id = '" & orderID & "' AND " & send & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "' OR printer3 = '" & stationID & "') AND itemID = '" & mReader.GetValue(2) & "'"
                    NonQuery(sql)
                End If


                ' Reads each pending row behind the merged line, so options print per row, each
                ' with that row's quantity.
                sql = "SELECT unique_id, quantity FROM pending_order WHERE id = '" & orderID & "' AND " & send & " AND (printer1 = '" & stationID & "' OR printer2 = '" & stationID & "' OR printer3 = '" & stationID & "') AND itemID = '" & mReader.GetValue(2) & "'"


                Dim conn1 As New SqlConnection(mConnString)
                Try
                    conn1.Open()
                    Dim command1 As New SqlCommand(sql, conn1)
                    Dim reader1 As SqlDataReader
                    reader1 = command1.ExecuteReader()


                    'additional qty printing
                    While reader1.Read()

                        ' The test reuses the group's maximum for all three printers, so every row
                        ' of the item is flagged Y together or none is.
                        If mReader.GetValue(5) <= stationID And mReader.GetValue(6) <= stationID And mReader.GetValue(8) <= stationID Then
                            'begin printing option info
                            sql = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & reader1.GetValue(0) & "'"
                            NonQuery(sql)
                        End If

                        'Send query to get all option records connected to unique_id
                        Dim conn2 As New SqlConnection(mConnString)

                        sql = "SELECT option_name, modifier, qty_mod, optionID, price FROM pending_options WHERE unique_id = '" & reader1.GetValue(0) & "' ORDER BY option_name, modifier DESC"
                        Dim n As Object
                        ' n starts as the row quantity and is cleared after the first option, so a
                        ' row's first option line shows the quantity and later lines show a blank
                        ' in its place.
                        n = reader1.GetValue(1)

                        Try
                            conn2.Open()
                            Dim command2 As New SqlCommand(sql, conn2)
                            Dim reader2 As SqlDataReader
                            reader2 = command2.ExecuteReader()

                            Dim option_name As String


                            While reader2.Read()
                                option_name = reader2.GetString(1)

                                If option_name <> "" Then
                                    option_name = "-" & option_name & "-"
                                End If

                                If reader2.GetValue(2) <> 0 Then
                                    option_name = option_name & reader2.GetValue(2) & " "
                                End If

                                Dim optionPrice As String = ""
                                If reader2.GetValue(3) = 0 Then
                                    optionPrice = Format(reader2.GetDecimal(4), "c")
                                End If


                                'qty
                                If Len(n) > 1 Then
                                    sql = "  "
                                ElseIf Len(n) = 1 Then
                                    sql = "   "
                                ElseIf Len(n) = 0 Then
                                    sql = "   "
                                End If


                                ' Each option line holds colour, four spaces, size code, quantity
                                ' or blank, spacing, size code again, the dashed modifier with any
                                ' qty_mod, the option name and the price.
                                retVal = retVal & red & "    " & esc.Value & printFont & n & sql & esc.Value & printFont & option_name & " " & reader2.GetString(0) & " " & optionPrice & vbNewLine
                                n = ""
                            End While
                            reader2.Close()
                            conn2.Close()
                            conn2.Dispose()
                        Catch ex2 As SqlException
                            ErrorLog.AppEventLog(ex2, "")
                        Finally
                            conn2.Dispose()
                        End Try
                    End While

                    reader1.Close()
                    command1.Dispose()
                    conn1.Close()
                    conn1.Dispose()

                Catch ex As SqlException
                    ErrorLog.AppEventLog(ex, "")
                Finally
                    conn1.Dispose()
                End Try
            End While
            'close the reader and connection
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlException
            ' Second-pass SqlExceptions are logged and the footer is still added.
            ErrorLog.AppEventLog(ex, "")
        Finally
            mConn.Dispose()
        End Try

        ' -------------------------------------------------------
        ' Get Footer
        ' -------------------------------------------------------

        retVal = retVal & esc.Value & "|N" & vbNewLine & vbNewLine & "Station Items: " & esc.Value & "|bC" & totalItemsStation & esc.Value & "|N" & vbNewLine & "Total Items: " & esc.Value & "|bC" & red & totalItems & esc.Value & "|N" & vbNewLine & vbNewLine & "Term: " & terminal & vbNewLine & printTime

        ' Station Items in the footer counts quantities printed at this station across both
        ' passes, while Total Items is the caller's totalItems passed through unchanged. Order
        ' notes are added only when non-empty.
        sql = "SELECT notes FROM orders WHERE order_id = " & orderID
        If SelectString(sql, 0) <> "" Then
            retVal = retVal & vbNewLine & vbNewLine & "Order Notes: " & vbNewLine & SelectString(sql, 0)
        End If

        ' When kitchen_cut is set the ticket ends with the cut code; otherwise it ends with ten
        ' blank lines.
        If My.Settings.kitchen_cut Then
            retVal = retVal & vbNewLine & esc.Value & "|fP"
        Else
            retVal = retVal & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine & vbNewLine
        End If

        ' The station check comes last, after the updates have set kitchen_id, print time and
        ' printed = 'Y'. An inactive station gets an empty string, but those row changes stay in
        ' place.
        If Not StationActive(stationID) Then

            CreateKitchenReceiptByQty = ""
        Else
            CreateKitchenReceiptByQty = retVal
        End If

    End Function
#End Region

End Class
