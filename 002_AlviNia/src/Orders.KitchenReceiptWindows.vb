' Builds the text sent to kitchen printers for an order. CreateKitchenReceiptEnd returns a short
' POS-printer string of escape sequences that carries the order number and ends with either a
' paper cut or extra line feeds. CreateKitchenReceiptWindows builds an RTF document for one
' station from order, customer, table, item and option rows in MySQL, and marks rows in
' pending_order as printed as it goes. Translated item and option text passes through AsciiEncode,
' which turns it into RTF hex escapes in code page 936 to match the document header. Both builders
' use shared class members for the SQL text, query helper and main connection, so two calls at
' once on one instance would overwrite each other's state.
Imports System.Text
Imports MySql.Data.MySqlClient
Partial Public Class Orders

    Public Function KitchenReceiptHeader()
    End Function

    Public Function KitchenReceiptFooter()
    End Function

    ''' <summary>
    ''' Returns the closing block of a printer-escape receipt: a centred bold header, the order
    ''' number in a large size, then line feeds. It also sets the class member red from the
    ''' kitchen_red setting.
    ''' </summary>
    Public Function CreateKitchenReceiptEnd(ByVal orderNum As String)
        Dim strOutput As String
        Dim payLine As String
        ' A one-character fixed string holds ESC (Chr 27), which starts every "|xx" printer
        ' command built below.
        Dim esc As Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString = New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        Dim dateNow As String = Format(Now, "g")
        Dim allLines As String
        Dim orderHead As String
        Dim cut As String
        Dim terminator As String
        Dim textSize As String

        'receipt_size, kitchen_red

        allLines = ""
        orderHead = ""
        terminator = ""

        mSQL = "SELECT receipt_size FROM settings_pos"
        If mQuery.SelectInteger(mSQL, 0) = 1 Then
            textSize = "|1C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 2 Then
            textSize = "|2C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 3 Then
            textSize = "|3C"
        ElseIf mQuery.SelectInteger(mSQL, 0) = 4 Then
            textSize = "|4C"
        End If


        esc.Value = Chr(27)
        mSQL = "SELECT kitchen_red FROM settings_pos"
        ' Only the exact value "Y" turns on the red-print prefix, and any other value clears it.
        ' red is a class member, so the choice lasts after this call returns.
        If (mQuery.SelectString(mSQL, 0) = "Y") Then
            red = esc.Value & "|rC"
        Else
            red = ""
        End If

        cut = ""
        strOutput = ""
        ' The number is switched to the |4C size and then reset with |N, so only the number itself
        ' prints large.
        payLine = "Order Number: " & esc.Value & "|4C" & orderNum & esc.Value & "|N" & Microsoft.VisualBasic.vbCrLf
        If strOutput <> "" Then
            payLine = payLine & esc.Value & "|bC" & esc.Value & "|2C" & strOutput & Microsoft.VisualBasic.vbCrLf
        End If
        ' ESC|cA and ESC|bC centre and embolden the start. ESC|N then resets the attributes before
        ' the order line, so later text prints in the normal style.
        CreateKitchenReceiptEnd = esc.Value & "|cA" & esc.Value & "|bC" & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & esc.Value & "|N" & payLine & allLines & Microsoft.VisualBasic.vbCrLf
        ' With cutting on, seven line feeds push the printed text past the cutter before ESC|fP.
        ' Without it, ten line feeds and no cut command leave room to tear the paper by hand.
        If My.Settings.kitchen_cut = True Then
            CreateKitchenReceiptEnd = CreateKitchenReceiptEnd & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & esc.Value & "|fP"    'for citizen printer
        Else
            CreateKitchenReceiptEnd = CreateKitchenReceiptEnd & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf
        End If
    End Function

    ''' <summary>
    ''' Returns an RTF string for the items of orderID routed to stationID, or an empty string when
    ''' no rows match so the caller can skip printing. Matching rows are marked printed in
    ''' pending_order while the document is built, so a repeat call with the same filter finds fewer
    ''' rows.
    ''' </summary>
    Public Function CreateKitchenReceiptWindows(ByVal orderID As Integer, ByVal method As String, ByVal stationID As Integer, ByVal stationName As String, ByVal employeeID As Integer, ByVal terminal As String, ByVal kitchenID As Integer, ByVal totalItems As Integer, Optional ByVal invoiceID As String = "0", Optional ByVal tableID As Integer = 0, Optional ByVal sendKitchen As Boolean = False, Optional ByVal classify As String = "") As Object
        Dim custom As String
        Dim allLines As String
        Dim num As String
        Dim orderNum As String
        Dim dineHead As String
        Dim returnString As String
        Dim employeeName As String
        Dim infoLine As String
        Dim allPaymentTypes As String
        Dim dateNow As String = Format(Now, "g")
        Dim printPriority As Integer
        Dim count As Integer
        Dim spacer As String
        Dim string1 As String
        Dim string2 As String
        Dim pincode As String

        'receipt_size, kitchen_red

        allPaymentTypes = ""
        allLines = ""
        dineHead = ""
        count = 0

        pincode = "<db-encryption-key>"

        '***EMPLOYEE NAME***
        mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & pincode & "'), ' ',AES_DECRYPT(lname,'" & pincode & "')) AS name FROM employees WHERE employee_id = '" & employeeID & "'" 'get employee name
        ' The first and last names are decrypted in SQL with AES_DECRYPT and joined with a space.
        ' Employee, customer and address fields all use the same key.
        employeeName = mQuery.SelectString(mSQL, 0) 'get employee name

        '***
        '***DINE IN***
        Select Case method
            Case "D"            'dinein need table and check
                dineHead = "Dine In Order"
            Case "T"            'take out - need customer first/last/phone 'need ready date
                Dim custID As Integer
                Dim custFirst As String
                Dim custPhone As String
                Dim readyDate As String
                ' ready_date is read as a string in yyyyMMddHHmm form. The Mid calls turn it into
                ' MM/dd/yyyy HH:mm, taking month from characters 5 and 6, day from 7 and 8, year
                ' from 1 to 4, hour from 9 and 10 and minute from 11 and 12.
                mSQL = "SELECT customer_id, ready_date FROM orders_pending WHERE id = " & orderID
                custID = mQuery.SelectInteger(mSQL, 0)
                readyDate = Mid(mQuery.SelectString(mSQL, 1), 5, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 7, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 1, 4) & " " & Mid(mQuery.SelectString(mSQL, 1), 9, 2) & ":" & Mid(mQuery.SelectString(mSQL, 1), 11, 2)
                mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & pincode & "'),' ',AES_DECRYPT(lname,'" & pincode & "')), AES_DECRYPT(phone,'" & pincode & "') FROM customers WHERE customer_id = " & custID
                custFirst = mQuery.SelectString(mSQL, 0)
                custPhone = mQuery.SelectString(mSQL, 1)
                ' RTF readers ignore CR/LF, so only \par starts a new printed line. The vbCrLf
                ' only keeps the source text readable.
                dineHead = "Takeout Order" & "\par" & Microsoft.VisualBasic.vbCrLf & custFirst & "\par" & Microsoft.VisualBasic.vbCrLf & custPhone & "\par" & Microsoft.VisualBasic.vbCrLf & "\par" & Microsoft.VisualBasic.vbCrLf & "Order should be ready at: " & readyDate
            Case "V"            'delivery
                Dim custID As Integer
                Dim custFirst As String
                Dim custPhone As String
                Dim readyDate As String
                Dim custAddress As String
                Dim custAddressID As Integer
                ' Delivery also reads address_id, the third column, to find the address printed
                ' below the phone number.
                mSQL = "SELECT customer_id, ready_date, address_id FROM orders_pending WHERE id = " & orderID
                custID = mQuery.SelectInteger(mSQL, 0)
                custAddressID = mQuery.SelectInteger(mSQL, 2)
                readyDate = Mid(mQuery.SelectString(mSQL, 1), 5, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 7, 2) & "/" & Mid(mQuery.SelectString(mSQL, 1), 1, 4) & " " & Mid(mQuery.SelectString(mSQL, 1), 9, 2) & ":" & Mid(mQuery.SelectString(mSQL, 1), 11, 2)
                mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & pincode & "'),' ',AES_DECRYPT(lname,'" & pincode & "')), AES_DECRYPT(phone,'" & pincode & "') FROM customers WHERE customer_id = " & custID
                custFirst = mQuery.SelectString(mSQL, 0)
                custPhone = mQuery.SelectString(mSQL, 1)
                mSQL = "SELECT CONCAT(AES_DECRYPT(address1,'" & pincode & "'),' ',AES_DECRYPT(address2,'" & pincode & "')), CONCAT(city,', ',state,' ',zipcode) FROM customers_addresses WHERE address_id = " & custAddressID
                ' The street lines and the city, state and zipcode line are joined with \par so
                ' they print on two lines.
                custAddress = mQuery.SelectString(mSQL, 0) & "\par" & Microsoft.VisualBasic.vbCrLf & mQuery.SelectString(mSQL, 1)
                dineHead = "Delivery Order" & "\par" & Microsoft.VisualBasic.vbCrLf & custFirst & "\par" & Microsoft.VisualBasic.vbCrLf & custPhone & "\par" & Microsoft.VisualBasic.vbCrLf & custAddress & "\par" & Microsoft.VisualBasic.vbCrLf & "Order should be ready at: " & readyDate
            Case "L"            'table service
                dineHead = "Table Service Order"
            Case "B"            'bar order
                dineHead = "Bar Order"
            Case "F"            'for here (fast)
                dineHead = "For Here"
            Case "G"            'to go (fast)
                dineHead = "To Go"
        End Select
        infoLine = ""
        mSQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID
        ' PAID is shown only when the order has at least one ticket and none of them is unpaid. An
        ' order with no tickets shows nothing.
        If mQuery.NumRows(mSQL) > 0 Then
            mSQL = "SELECT null FROM orders_tickets WHERE order_id = " & orderID & " AND paid = 'N'"
            If mQuery.NumRows(mSQL) = 0 Then
                infoLine = "*** PAID ***" & "\par" & Microsoft.VisualBasic.vbCrLf
            End If
        End If

        '***************
        orderNum = ""
        custom = ""
        mSQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
        ' Falls back to the numeric orderID when order_num is empty.
        If mQuery.SelectString(mSQL, 0) <> "" Then
            num = mQuery.SelectString(mSQL, 0)
        Else
            num = orderID
        End If
        ' The prefix letter does not always match the method code. Dine-in "D" and "F" both print
        ' "F", and delivery "V" prints "D". For example, orderID 57 with no order_num and method
        ' "V" gives D57. An unknown method gets no prefix.
        Select Case method
            Case "D", "F"
                num = "F" & num
            Case "T", "G"
                num = "T" & num
            Case "L"
                num = "S" & num
            Case "B"
                num = "B" & num
            Case "V"
                num = "D" & num
        End Select
        orderNum = "Order Number: \b " & num & "\b0" & "\par" & Microsoft.VisualBasic.vbCrLf

        '***TABLE AND GUESTS***
        If tableID <> 0 And method = "L" Then
            Dim tableNumber As String
            Dim guests As String
            guests = ""
            If mQuery.GetSetting("numGuests") = "Y" Then
                mSQL = "SELECT numGuests FROM tables_info WHERE table_id = '" & tableID & "'"
                guests = "Number of Guests: \b " & mQuery.SelectInteger(mSQL, 0) & "\b0" & "\par" & Microsoft.VisualBasic.vbCrLf
            End If
            mSQL = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
            ' RTF font sizes are in half-points, so \fs40 prints the table number at 20 pt and
            ' \fs20 returns to 10 pt.
            tableNumber = "Table #: \b\fs40 " & mQuery.SelectString(mSQL, 0) & "\b0\fs20\par" & Microsoft.VisualBasic.vbCrLf
            allLines = allLines & tableNumber & "\par" & Microsoft.VisualBasic.vbCrLf & "Server: \b " & employeeName & "\b0\par" & Microsoft.VisualBasic.vbCrLf & guests & "\par" & Microsoft.VisualBasic.vbCrLf
        Else
            allLines = allLines & "Employee: " & employeeName & "\par" & Microsoft.VisualBasic.vbCrLf & "\par" & Microsoft.VisualBasic.vbCrLf
        End If

        ' The font table sets f0 as monospaced Courier New for the receipt body and f1 as SimSun
        ' for encoded text. \ansicpg936 matches the code page used by AsciiEncode.
        returnString = "{\rtf1\ansi\ansicpg936\deff0\deflang1033{\fonttbl{\f0\fmodern\fprq1\fcharset0 Courier New;}{\f1\fmodern\fprq6\fcharset134 SimSun;}{\f2\fswiss\fcharset0 Cordia New;}}{\*\generator Msftedit 5.41.21.2508;}\viewkind4\uc1\pard\f0\fs20 "
        ' The kitchen ticket number is centred at \fs48 (24 pt). The next \pard resets the
        ' alignment to left before the order details.
        returnString = returnString & "Station: \b " & stationName & "\b0\par" & Microsoft.VisualBasic.vbCrLf & "\pard\qc\b\fs48 #" & kitchenID & "\b0\fs20\par" & Microsoft.VisualBasic.vbCrLf & "\pard\par" & Microsoft.VisualBasic.vbCrLf & infoLine & orderNum & "\b\fs30 " & dineHead & "\fs20\b0\par" & Microsoft.VisualBasic.vbCrLf & allLines
        ' A training banner is added when the connection string contains the given database
        ' marker.
        If InStr(mConnString, "melratra_trainer") <> 0 Then
            returnString = returnString & "\par" & Microsoft.VisualBasic.vbCrLf & "*** TRAINING MODE ***" & "\par" & Microsoft.VisualBasic.vbCrLf & "\par" & Microsoft.VisualBasic.vbCrLf
        End If

        Dim dr As String
        Dim eng As String
        Dim curr As Integer
        Dim specID As Integer
        Dim itemSQL As String
        Dim encoded As String
        Dim spacing As String
        Dim menuID As Integer
        Dim menuName As String
        Dim stringed As String
        Dim spec As String
        Dim selectPrint As String
        Dim tag As String
        Dim optModifier As String
        Dim optEncoded As String

        ' Rows already marked "Y" are never selected. A send-to-kitchen call takes only the W and
        ' X states, while a normal print also takes N and E.
        If sendKitchen Then
            selectPrint = "(printed = 'W' OR printed = 'X')"
        Else
            selectPrint = "(printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X')"
        End If

        ' classify is appended as raw RTF, so any control words it contains take effect.
        If classify <> "" Then returnString = returnString & classify

        '***appetizers / entrees***
        Select Case stationID
            ' A station outside 1 to 6 leaves eng as Nothing. Nothing never equals "Y", so
            ' translated text is then printed.
            Case 1
                eng = mQuery.GetSetting("engonly_station1")
            Case 2
                eng = mQuery.GetSetting("engonly_station2")
            Case 3
                eng = mQuery.GetSetting("engonly_station3")
            Case 4
                eng = mQuery.GetSetting("engonly_station4")
            Case 5
                eng = mQuery.GetSetting("engonly_station5")
            Case 6
                eng = mQuery.GetSetting("engonly_station6")
        End Select

        ' "Q" is a start value that is neither "Y" nor "N". It lets the first appetiser row print
        ' its header. The entrees header prints only right after a "Y" row, so an order with no
        ' appetisers never shows it.
        dr = "Q"
        printPriority = 0
        specID = 0

        '*****************************************
        mSQL = "SELECT unique_id, quantity, item_name, price, itemid, printed, print_priority, printer1, printer2, special_id, isApp FROM pending_order WHERE id = @orderID AND " & selectPrint & " AND (printer1 = @stationID OR printer2 = @stationID) ORDER BY special_id, print_priority"
        '*****************************************

        Try
            ' Uses the shared mConn, mCommand and mReader members. The Finally block disposes
            ' mConn on every path, including the early empty return.
            mConn.Open()
            mCommand = New MySqlCommand(mSQL, mConn)
            mCommand.Parameters.AddWithValue("@orderID", CStr(orderID))
            mCommand.Parameters.AddWithValue("@stationID", CStr(stationID))
            mReader = mCommand.ExecuteReader()
            ' With no matching rows, the whole header built so far is dropped and an empty string
            ' is returned.
            If mReader.HasRows = False Then
                returnString = ""
                mReader.Close()
                mConn.Close()
                mConn.Dispose() 'clean mConn
                Return returnString
            End If
            Do While mReader.Read
                curr = mReader.GetValue(1)
                ' Quantities of one digit get two spaces and larger ones get one, so names line
                ' up. For example, 3 gives "3  Name" and 12 gives "12 Name".
                If curr > 9 Then
                    spacer = " "        'spaces before qty
                Else
                    spacer = "  "       'spaces before qty
                End If
                string1 = ""
                ' itemid 0 marks a custom item. It gets a "CI - " prefix and its stored price in
                ' currency format, while menu items print no price.
                If mReader.GetValue(4) = 0 Then
                    string1 = "CI - "
                End If

                'USE PRICE IN PENDING IF IO IS 0, ELSE BLANK
                stringed = ""
                If mReader.GetValue(4) = 0 Then
                    stringed = Format(mReader.GetDecimal(3), "c")
                End If

                'GET ITEM ABB, IF BLANK THEN DONT DO IT 
                itemSQL = "SELECT item_abb FROM menu_items WHERE item_id = '" & mReader.GetValue(4) & "'"

                ' A non-empty menu abbreviation takes the place of the item name stored on the
                ' order row.
                If mQuery.SelectString(itemSQL, 0) <> "" Then
                    string1 = string1 & (mReader.GetValue(1) & spacer & mQuery.SelectString(itemSQL, 0) & " " & stringed)
                Else
                    string1 = string1 & (mReader.GetValue(1) & spacer & mReader.GetString(2) & " " & stringed)
                End If

                ' Rows come sorted by special_id and print_priority, not by isApp. A section
                ' header is written at each change between appetiser and non-appetiser rows.
                If mReader.GetString(10) = "Y" And dr = "Q" Then
                    returnString = returnString & "\b ----------APPETISERS-----------" & "\b0\par" & Microsoft.VisualBasic.vbCrLf
                End If
                If (mReader.GetString(10) = "" Or mReader.GetString(10) = "N") And dr = "Y" Then
                    returnString = returnString & "\b -----------ENTREES-------------" & "\b0\par" & Microsoft.VisualBasic.vbCrLf
                End If
                dr = mReader.GetString(10)

                '***KITCHEN READABLE ITEM - TEXT***
                If eng <> "Y" Then
                    itemSQL = "SELECT text FROM lang_items WHERE item_id = " & mReader.GetValue(4)
                    If mQuery.NumRows(itemSQL) <> 0 Then
                        spacing = mQuery.SelectString(itemSQL, 0)
                        encoded = ""
                        encoded = AsciiEncode(spacing)
                        string1 = string1 & "\par" & Microsoft.VisualBasic.vbCrLf & "\f1\fs40  " & spacer & encoded & " \f0\fs20"
                    End If
                End If
                '*********

                If mReader.GetValue(6) <> printPriority And printPriority <> 0 Then
                    returnString = returnString & "\par" & Microsoft.VisualBasic.vbCrLf & "------------------------------" & "\par" & Microsoft.VisualBasic.vbCrLf
                End If
                printPriority = mReader.GetValue(6)

                ' When a row begins a new non-zero special group, its menu name is printed as a
                ' group heading. A blank line separates it from the group before it.
                If mReader.GetValue(9) <> 0 And mReader.GetValue(9) <> specID Then
                    If specID <> 0 Then returnString = returnString & "\par" & Microsoft.VisualBasic.vbCrLf
                    mSQL = "SELECT special_id FROM orders_special_id WHERE special_uid = '" & mReader.GetValue(9) & "'"
                    menuID = mQuery.SelectInteger(mSQL, 0)
                    mSQL = "SELECT menu_name FROM menu_menus WHERE menu_id = '" & menuID & "'"
                    menuName = mQuery.SelectString(mSQL, 0)
                    mSQL = "SELECT SUM(price) FROM pending_order WHERE special_id = '" & mReader.GetValue(6) & "'"
                    returnString = returnString & menuName & "\par" & Microsoft.VisualBasic.vbCrLf
                End If
                specID = mReader.GetValue(9)

                '***EDITED***
                If mReader.GetString(5) = "E" Or mReader.GetString(5) = "X" Then
                    returnString = returnString & " ***** EDITED ITEM ***** " & "\par" & Microsoft.VisualBasic.vbCrLf
                End If

                '*********MAIN ITEM QTY AND NAME***************
                returnString = returnString & "\fs30 " & string1 & "\par" & Microsoft.VisualBasic.vbCrLf & "\fs20 "

                ' Adds up quantities, not rows, for the Station Items footer.
                count = count + curr

                ' An item with only one printer is marked printed at once. An item with two is
                ' marked only by the higher-numbered station. For example, with printer1 2 and
                ' printer2 4, station 2 leaves it pending and station 4 marks it Y.
                If mReader.GetValue(7) = 0 Or mReader.GetValue(8) = 0 Then
                    mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & mReader.GetValue(0) & "'"
                    mQuery.NonQuery(mSQL)
                ElseIf mReader.GetValue(7) <= stationID And mReader.GetValue(8) <= stationID Then
                    mSQL = "UPDATE pending_order SET printed = 'Y' WHERE unique_id = '" & mReader.GetValue(0) & "'"
                    mQuery.NonQuery(mSQL)
                End If

                '***********OPTIONS**************
                Dim mConnOption As New MySqlConnection(mConnString)
                mSQL = "SELECT option_name, modifier, optionID, qty_mod, optionID, price FROM pending_options WHERE unique_id = @uniqueID ORDER BY option_name, modifier DESC"
                Try
                    mConnOption.Open()
                    Dim mCommandOption As New MySqlCommand(mSQL, mConnOption)
                    mCommandOption.Parameters.AddWithValue("@uniqueID", mReader.GetValue(0).ToString())
                    Dim mReaderOption As MySqlDataReader = mCommandOption.ExecuteReader()
                    Do While mReaderOption.Read
                        ' A non-empty modifier is wrapped in dashes and a non-zero qty_mod follows
                        ' it. For example, modifier NO with qty_mod 0 gives "-NO-".
                        optModifier = mReaderOption.GetString(1)
                        If optModifier <> "" Then optModifier = "-" & optModifier & "-"
                        If mReaderOption.GetValue(3) <> 0 Then optModifier = optModifier & mReaderOption.GetString(3) & " "
                        ' Column 2 and column 4 both hold optionID. When it is 0, the option is
                        ' tagged "CO " and its own price is shown.
                        If mReaderOption.GetValue(2) = 0 Then tag = "CO " Else tag = ""
                        '***Option price to add
                        spec = ""
                        If mReaderOption.GetValue(4) = 0 Then
                            spec = Format(mReaderOption.GetDecimal(5), "c")
                        End If

                        Dim ostr As String = mReaderOption.GetString(0)
                        '***KITCHEN READABLE ITEM - TEXT***
                        itemSQL = "SELECT text FROM lang_options WHERE option_id = " & mReaderOption.GetValue(2)
                        optEncoded = ""
                        If mQuery.NumRows(itemSQL) <> 0 Then
                            string2 = mQuery.SelectString(itemSQL, 0)
                            optEncoded = AsciiEncode(string2)
                            optEncoded = "\f1\fs40  " & spacer & optEncoded & " \f0\fs20\par" & Microsoft.VisualBasic.vbCrLf
                        End If
                        '*********
                        returnString = returnString & "\fs24 " & tag & optModifier & " " & mReaderOption.GetString(0) & " " & spec & "\fs20\par" & Microsoft.VisualBasic.vbCrLf & optEncoded
                    Loop
                    mReaderOption.Close()
                    mConnOption.Close()
                    mConnOption.Dispose()
                Catch oEx As MySqlException
                    AppEventLog(oEx, "")
                    Throw
                Finally
                    mConnOption.Dispose()
                End Try

            Loop
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch oEx As MySqlException
            AppEventLog(oEx, "")
            Throw
        Finally
            mConn.Dispose()
        End Try

        ' The footer is added after all item rows have been read.
        returnString = returnString & "\par" & Microsoft.VisualBasic.vbCrLf _
                & "\par" & Microsoft.VisualBasic.vbCrLf _
                & "Station Items: " & count & "\par" & Microsoft.VisualBasic.vbCrLf _
                & "Total Items: " & totalItems & "\par" & Microsoft.VisualBasic.vbCrLf _
                & "\par" & Microsoft.VisualBasic.vbCrLf _
                & "Term: " & terminal & "\par" & Microsoft.VisualBasic.vbCrLf & dateNow

        ' Order notes are written after the footer.
        mSQL = "SELECT notes FROM orders WHERE order_id = " & orderID
        If mQuery.SelectString(mSQL, 0) <> "" Then
            ' Backslashes are escaped first so that the backslashes added before braces are not
            ' doubled. For example, a{b} becomes a\{b\}, which keeps user text from being read as
            ' RTF groups.
            returnString = returnString & "\par" & Microsoft.VisualBasic.vbCrLf & "\par" & Microsoft.VisualBasic.vbCrLf & "Order Notes: \par" & Microsoft.VisualBasic.vbCrLf & Replace(Replace(Replace(mQuery.SelectString(mSQL, 0), "\", "\\"), "{", "\{"), "}", "\}")
        End If

        Return returnString
    End Function

    ''' <summary>
    ''' Converts each character to its code page 936 bytes and writes each byte as an RTF \' hex
    ''' escape. A character with two bytes in that code page therefore produces two escapes in a
    ''' row.
    ''' </summary>
    Public Function AsciiEncode(ByVal value As String) As String
        Dim ch As Char
        Dim sb As New StringBuilder(value.Length * 6)
        Dim enc As Encoding
        Dim bytes() As Byte
        Dim hexValues() As String
        Dim i As Integer
        For Each ch In value
            enc = Encoding.GetEncoding(936)
            bytes = enc.GetBytes(CStr(ch))
            ' Each byte goes through ByteToHex, and its text is placed after \' to form an RTF hex
            ' escape.
            hexValues = Array.ConvertAll(bytes, New Converter(Of Byte, String)(AddressOf ByteToHex))
            For i = 0 To hexValues.Length - 1
                sb.Append("\'")
                sb.Append(hexValues(i))
            Next
        Next
        Return sb.ToString()
    End Function

End Class
