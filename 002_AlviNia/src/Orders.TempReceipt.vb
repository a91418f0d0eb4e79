' Builds a pending order's receipt as one string with embedded printer formatting codes, and also
' supplies a bounded random integer. CreateTempReceipt reads restaurant settings, the order's
' scheduled and paid flags, customer details and the order number through mQuery. ShowReceiptItems
' then adds the item lines, and a Cart object supplies the sub-total, tax and total. Each part is
' appended in print order, so the order of the concatenations is the receipt layout. The shared
' mSQL field is overwritten before each lookup, so each query must be set just before the reads
' that use it.
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class Orders

    Public Function CreateTempReceipt(ByVal orderID As Integer, ByVal terminal As String, ByVal method As String, ByVal customerID As Integer, Optional ByVal addressID As Integer = 0)
        Dim restName, addr1, addr2, showOptions, miscRecLine, miscLine, phone As String
        Dim receiptItems, subTotal, taxTotal, grandTotal, subTotalStr, taxTotalStr, grandTotalStr, tNumber, cNum, receiptHead, scheduled, pTerminal, orderType, cName, cAddress, varStr, readyDate As String
        Dim totalItems As Integer
        Dim ctrl As Cart
        ' Passed to ShowReceiptItems and to every MakePrintString call, so changing it here
        ' changes the width of all aligned lines together.
        Dim printWidth As Integer = 42
        ' Holds the single character with code 27 that starts every formatting code appended
        ' below.
        Dim esc As New VB6.FixedLengthString(1)
        esc.Value = Chr(27)

        '*********************************
        '   GETS RESTAURANT SETTINGS INFO
        '*********************************
        mSQL = "SELECT restName, CONCAT(address1, ' ', address2) AS address1, CONCAT(city, ', ', state, ' ', zipcode) " & _
               "AS address2, show_options, receiptLine FROM settings_pos"

        '*********************************
        '   CREATES RECEIPT - GETS HEADER
        '*********************************
        restName = mQuery.SelectString(mSQL, 0)
        ' Each read takes the column at that position in the SELECT list, 0 to 4, so reordering
        ' the columns in the query changes which value lands in which variable.
        addr1 = mQuery.SelectString(mSQL, 1)
        addr2 = mQuery.SelectString(mSQL, 2)
        showOptions = mQuery.SelectString(mSQL, 3)
        miscRecLine = mQuery.SelectString(mSQL, 4)

        miscLine = ""
        ' The restaurant name and address block is printed only when print_address is exactly "Y".
        ' Otherwise miscLine starts empty, and the online banner or the status lines open the
        ' receipt.
        If mQuery.GetSetting("print_address") = "Y" Then
            miscLine = esc.Value & "|cA" + esc.Value & "|bC" + restName + vbNewLine + addr1 + vbNewLine + addr2 + vbNewLine & _
                                    mQuery.GetSetting("restPhone") & vbNewLine & vbNewLine
        End If

        '*********************************
        '   CHECKS IF MARKED PAID
        '*********************************
        mSQL = "SELECT scheduled, paid FROM orders_pending WHERE id = " & orderID
        scheduled = mQuery.SelectString(mSQL, 0)

        ' cNum collects the scheduled banner and the paid banner. It is printed at the top through
        ' miscLine and again at the very end of the receipt.
        If scheduled = "Y" Then
            cNum = esc.Value + "|4C" + esc.Value + "|cA***** SCHEDULED ORDER *****" + vbNewLine
            mSQL = "SELECT ready_date FROM orders_pending WHERE id = " & orderID
            ' ready_date is read as a digit string: characters 1–4 are the year, 5–6 the month,
            ' 7–8 the day, 9–10 the hour and 11–12 the minute. These are rearranged into
            ' month/day/year hour:minute, and a shorter stored value leaves the missing pieces
            ' empty.
            readyDate = Mid(mQuery.SelectString(mSQL, 0), 5, 2) & "/" & _
            Mid(mQuery.SelectString(mSQL, 0), 7, 2) & "/" & _
            Mid(mQuery.SelectString(mSQL, 0), 1, 4) & " " & _
            Mid(mQuery.SelectString(mSQL, 0), 9, 2) & ":" & _
            Mid(mQuery.SelectString(mSQL, 0), 11, 2)
            cNum += esc.Value + "|NReady Date/Time: " & readyDate & vbNewLine & vbNewLine
        Else
            cNum = ""
        End If

        ' The query text is set again because the scheduled branch replaced mSQL with the
        ' ready_date query; column 1 here is the paid flag.
        mSQL = "SELECT scheduled, paid FROM orders_pending WHERE id = " & orderID
        If mQuery.SelectString(mSQL, 1) = "Y" Then
            cNum = cNum + esc.Value & "|cA*** PAID ***" & vbNewLine & vbNewLine
        End If

        If terminal = "Online" Then
            ' The online banner is placed after the restaurant block and before the scheduled and
            ' paid lines.
            miscLine = miscLine & esc.Value & "|cA" + esc.Value & "|4C**** ONLINE ORDER ****" & vbNewLine & vbNewLine
        End If
        ' The trailing code returns printing to normal after the centred, bold and enlarged
        ' sections above.
        miscLine = miscLine & cNum & esc.Value & "|N"
        '*********************************
        '   DETERMINES ORDER TYPE
        '*********************************
        Select Case method
            Case "T"
                ' Names and phone are decrypted inside the query with the configured key. Column 0
                ' is the joined name and column 1 is the phone.
                mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ', AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name, " & _
                "AES_DECRYPT(phone,'" & My.Settings.aesKey & "') AS phone FROM customers WHERE customer_id = '" & customerID & "'"
                cName = mQuery.SelectString(mSQL, 0)
                phone = mQuery.SelectString(mSQL, 1)
                orderType = esc.Value & "|NTakeout Order" & vbNewLine & cName & vbNewLine & phone & vbNewLine & vbNewLine
            Case "V"
                mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ', AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name, " & _
                "AES_DECRYPT(phone,'" & My.Settings.aesKey & "') AS phone FROM customers WHERE customer_id = '" & customerID & "'"
                cName = mQuery.SelectString(mSQL, 0)
                phone = mQuery.SelectString(mSQL, 1)

                ' Column 0 is the two street lines joined and column 1 is city, state and zip,
                ' both looked up by addressID, which is 0 when the caller omits it.
                mSQL = "SELECT CONCAT(AES_DECRYPT(address1,'" & My.Settings.aesKey & "'),' ',AES_DECRYPT(address2,'" & My.Settings.aesKey & _
                "')), CONCAT(city, ', ', state, ' ', zipcode) FROM customers_addresses WHERE address_id = '" & addressID & "'"
                cAddress = mQuery.SelectString(mSQL, 0)
                varStr = mQuery.SelectString(mSQL, 1)


                '*********************************
                '   EXTRA BLANK LINE NEEDED SO 
                '   CUSTOMER NAME DOESN'T SHOW
                '   BELOW CUSTOMER ADDRESS WHEN
                '   PRINTING.
                '*********************************
                orderType = esc.Value & "|NDelivery Order" & vbNewLine & cName & vbNewLine & _
                phone & vbNewLine & cAddress & vbNewLine & varStr & vbNewLine & vbNewLine

            Case "D"
                orderType = esc.Value & "|NDine In Order" & vbNewLine & vbNewLine
            ' The F, G and U labels carry no formatting code or line break, so the Order # line
            ' prints directly after them.
            Case "F"
                orderType = "For Here"
            Case "G"
                orderType = "To Go Order"
            Case "U"
                orderType = "Drive Thru"
            Case Else
                orderType = ""
        End Select

        '*********************************
        '   GENERATES ORDER NUMBER
        '*********************************
        mSQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
        ' A stored order_num is preferred. When it is empty, the last two digits of orderID are
        ' used instead: orderID 1234 gives "34" and orderID 7 gives "7".
        If mQuery.SelectString(mSQL, 0) <> "" Then
            tNumber = mQuery.SelectString(mSQL, 0)
        Else
            tNumber = Right(orderID, 2)
        End If

        ' Each method gets its own prefix: method "T" with number "34" prints "T34", and "V"
        ' prints "D34". U and any unlisted method get no prefix, while L and B are prefixed even
        ' though the order-type selection gives them an empty label.
        Select Case method
            Case "D", "F"
                tNumber = "F" & tNumber
            Case "T", "G"
                tNumber = "T" & tNumber
            Case "L"
                tNumber = "S" & tNumber
            Case "B"
                tNumber = "B" & tNumber
            Case "V"
                tNumber = "D" & tNumber
        End Select
        receiptHead = MakePrintString(printWidth, "Order #:", esc.Value & "|bC" & esc.Value & "|4C" & tNumber) & esc.Value & "|N" & vbNewLine & vbNewLine


        '*********************************
        '   FORMATES ORDERS AMOUNTS
        '   - GETS SUB, TAX, AND TOTAL
        '*********************************
        receiptItems = miscLine & orderType & receiptHead & vbNewLine & vbNewLine

        ' Training mode is detected only by the connection string naming the melratra_trainer
        ' database.
        If InStr(mConnString, "melratra_trainer") <> 0 Then
            ' The training banner lands after the order number and before the item lines.
            receiptItems = receiptItems + vbNewLine + esc.Value & "|cA*** TRAINING MODE ***" & vbNewLine & vbNewLine & esc.Value & "|N"
        End If

        ' ShowReceiptItems receives the header text and totalItems, which starts at 0. Nothing
        ' else here assigns totalItems, so the printed "Total Items" count comes only from this
        ' call.
        ShowReceiptItems(orderID, 0, receiptItems, totalItems, printWidth)
        ctrl = New Cart(mConnString)
        ' The three amounts come from a Cart opened on the same connection string and are printed
        ' as returned, with no number formatting applied here.
        subTotal = ctrl.GetSubTotal(orderID, 1, False, 0)
        taxTotal = ctrl.GetTaxTotal(orderID, 0, 1, "menu_", False)
        grandTotal = ctrl.GetGrandTotal(orderID, 0, 1, "menu_", False)
        subTotalStr = MakePrintString(printWidth, "          Sub-total:", subTotal)
        taxTotalStr = MakePrintString(printWidth, "          Tax:", taxTotal)
        grandTotalStr = MakePrintString(printWidth, "          Total:", grandTotal)

        receiptItems = receiptItems & vbNewLine & subTotalStr & vbNewLine & taxTotalStr & vbNewLine & grandTotalStr & _
                       vbNewLine & vbNewLine

        receiptItems = receiptItems + esc.Value & "|cA" & "Total Items: " & totalItems & vbNewLine & vbNewLine

        '*********************************
        '   GETS TERMINAL 
        '*********************************
        pTerminal = "Term: " & terminal


        '*********************************
        '   ADD MISC LINE HERE AND AFTER 
        '   GENERATION OF ORDER TYPE
        '*********************************

        receiptItems = receiptItems & (MakePrintString(printWidth, pTerminal, Format(Now, "g"))) & vbNewLine & vbNewLine & miscRecLine

        '*********************************
        '   GETS DELIVERY INSTRUCTIONS
        '*********************************
        If method = "V" Then
            ' Driver instructions are added only for delivery and use the same addressID as the
            ' address lines. The heading prints even when the notes are empty.
            mSQL = "SELECT notes FROM customers_addresses WHERE address_id = '" & CStr(addressID) & "'"
            receiptItems = receiptItems & vbNewLine & vbNewLine & "Driver Instructions:" & vbNewLine & mQuery.SelectString(mSQL, 0)
        End If

        '*********************************
        '   GETS ORDER NOTES
        '*********************************
        mSQL = "SELECT notes FROM orders WHERE order_id = " & orderID
        ' Order notes get a heading only when non-empty, and the query is run a second time to
        ' fetch the text itself.
        If mQuery.SelectString(mSQL, 0) <> "" Then
            receiptItems = receiptItems & vbNewLine + vbNewLine + esc.Value & "|cA" & esc.Value & "|4C**** ORDER NOTES ****" _
                                    & vbNewLine & esc.Value & "|N" & mQuery.SelectString(mSQL, 0)
        End If

        '*********************************
        '   ADDS PAID AND MISC LINE
        '   - HERE SO MISC LINE IS
        '     BELOW CUSTOMER DETAILS
        '     AND NOT BELOW MISC LINE
        '     OF RESTAURANT
        '*********************************


        receiptItems = receiptItems + vbNewLine + vbNewLine + vbNewLine + cNum & vbNewLine & esc.Value & "|fP"


        ' The string ends with cNum repeated after three blank lines, followed by a final
        ' formatting code. Nothing is sent to a printer here.
        Return receiptItems
    End Function

    ' One generator is shared by all calls, so calls made close together continue the same
    ' sequence.
    Private Shared ReadOnly SharedGenerator As New System.Random()

    ''' <summary>
    ''' Returns a value from MinNumber up to but not including MaxNumber, because Random.Next
    ''' excludes the upper bound. Reversed bounds are swapped first, so RandomNumber(3, 10) becomes
    ''' min 3 and max 10 and yields 3 to 9, while RandomNumber(5) yields 0 to 4 and equal bounds
    ''' return that value.
    ''' </summary>
    Function RandomNumber(ByVal MaxNumber As Integer, Optional ByVal MinNumber As Integer = 0) As Integer
        Dim tmp As Integer

        If MinNumber > MaxNumber Then
            tmp = MinNumber
            MinNumber = MaxNumber
            MaxNumber = tmp
        End If
        Return SharedGenerator.Next(MinNumber, MaxNumber)
    End Function

End Class
