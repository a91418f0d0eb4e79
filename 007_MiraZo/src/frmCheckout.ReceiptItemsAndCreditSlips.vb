' Builds the text for the receipt printer at checkout: the item list of an order or ticket, a card
' signature slip, and a slip for a declined card. Each builder joins plain text with ESC-prefixed
' UnifiedPOS control codes into one string. ShowReceiptItems appends to a receipt string passed in
' by reference and raises a running item count. CreateSlip and CreateDeclinedSlip return a
' complete slip that ends in a paper-cut code. All three read order, menu, employee, customer and
' settings rows through SQL, and MakePrintString pads their two-column lines to the configured
' width.
Imports GalleTia
Imports AxCASSCALELib
Imports System.Data.SqlClient
Imports Microsoft.SqlServer.Management.Smo

Partial Public Class frmCheckout
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one line per pending order row of orderID, limited to ticketID when one is given, to
    ''' receiptStr, and adds each row's quantity to cnt, so both carry totals across calls. Database
    ''' errors are written to ErrorLog and swallowed, and receiptStr keeps whatever was appended
    ''' before the failure.
    ''' </summary>
    Private Sub ShowReceiptItems(ByVal orderID As Integer, ByVal ticketID As Integer, ByRef receiptStr As String, ByRef cnt As Integer)
        '-----------------------------------------------
        ' Summary:
        ' Shows all items for specificed ticket ID receipt/control total
        '-----------------------------------------------
        Dim sTemp1 As String
        Dim sQuantity As String, gNetTtl As Double, gSvcChg As Decimal
        Dim lTextCtr As Integer
        Dim esc As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        Dim lRecLineChars As Integer
        Dim showOptions As String
        Dim specialID As Integer, specialName As String
        Dim myConnC As SqlConnection
        Dim myCommandC As SqlCommand
        Dim myReaderC As SqlDataReader
        Dim pass As String
        Dim ex As SqlException
        Dim compDiff As Decimal
        Dim exc As SqlException

        ' Nominal line width handed to MakePrintString, whose padding actually follows the
        ' receipt_chars setting.
        lRecLineChars = 42

        ' show_options controls option handling: "Y" lists each option with its own price, and "N"
        ' folds option prices into the item price and lists no options. Any other value folds the
        ' prices in and still lists the options, without prices.
        showOptions = mQuery.GetSetting("show_options", "settings_pos", False, "")

        ' ESC followed by a |code is a printer control sequence, not printed text. esc holds that
        ' single ESC character.
        esc.Value = ChrW(27) 'esc key
        ' Column header in the UnifiedPOS codes for underline and bold, with |N returning to
        ' normal text before the item lines.
        receiptStr &= esc.Value & "|uC" & esc.Value & "|bC" & MakePrintString(lRecLineChars, "QTY  ITEM", "PRICE") & esc.Value & "|N" & vbNewLine

        lTextCtr = 0
        pass = ""
        ' For an Integer, Nothing is 0, so a ticket filter is added only for a nonzero ticketID;
        ' otherwise every open row of the order is read.
        If ticketID <> Nothing Then pass = " AND ticket = " & ticketID & ""
        ' Only rows with status 'O' are listed, and ordering by special_id keeps each special's
        ' items together so its group header prints once.
        mSQL = "SELECT unique_id, quantity, item_name, price, itemID, isComped, special_id FROM pending_order WHERE id = '" & orderID & "' AND status = 'O' " & pass & " ORDER BY special_id"

        Try

            ' The reader stays open on conn for the whole loop, which is why the option lookup
            ' further down opens its own connection.
            conn = New SqlConnection(myConnString)
            conn.Open()
            myCommand = New SqlCommand(mSQL, conn)
            myReader = myCommand.ExecuteReader
            Do While myReader.Read
                gNetTtl = myReader.GetValue(1)
                ' Pads so item names line up after one- or two-digit quantities: 2 gets four
                ' spaces and 12 gets three, both putting the name in the sixth column.
                If myReader.GetValue(1) > 9 Then
                    sQuantity = "   "
                Else
                    sQuantity = "    "
                End If
                sTemp1 = CStr(gNetTtl) & sQuantity & myReader.GetString(2)
                ' Caps quantity and name at 35 characters, leaving room for a price on the same
                ' line.
                If sTemp1.Length > 35 Then
                    sTemp1 = sTemp1.Substring(0, 35)
                End If
                'Price
                gSvcChg = myReader.GetDecimal(3)
                ' For a comped row the item line uses the menu price, not the stored one, and the
                ' comp line at the end of the loop takes the difference back off.
                If myReader.GetValue(5) = "Y" Then 'Item is comped, gets its price from the menu table
                    mSQL = "SELECT item_price FROM menu_items WHERE item_id = '" & myReader.GetValue(4) & "'"
                    gSvcChg = mQuery.SelectDecimal(mSQL, 0)
                End If
                If showOptions <> "Y" Then

                    ' Unit price plus the summed option prices, later multiplied by quantity:
                    ' quantity 2, price 5.00 and options totalling 1.50 print as $13.00.
                    mSQL = "SELECT SUM(price) AS price FROM pending_options WHERE unique_id = '" & myReader.GetValue(0) & "'"
                    gSvcChg = gSvcChg + mQuery.SelectDecimal(mSQL, 0)


                End If
                ' A nonzero special_id that differs from the previous row's starts a new special
                ' group; specialID still holds the previous row's value here.
                If myReader.GetValue(6) <> 0 And myReader.GetValue(6) <> specialID Then
                    ' A blank line separates this group from a preceding one and is printed only
                    ' when the previous row was itself in a special.
                    If specialID <> Nothing Then
                        receiptStr = receiptStr & vbNewLine
                    End If

                    mSQL = "SELECT special_id FROM orders_special_id WHERE special_uid = '" & myReader.GetValue(6) & "'"
                    specialID = mQuery.SelectInteger(mSQL, 0)
                    mSQL = "SELECT menu_name FROM menu_menus WHERE menu_id = '" & specialID & "'"
                    specialName = mQuery.SelectString(mSQL, 0)

                    ' The bold group header shows the special's menu name and the summed price of
                    ' every pending_order row sharing this special_id.
                    mSQL = "SELECT SUM(price) FROM pending_order WHERE special_id = '" & myReader.GetValue(6) & "'"

                    receiptStr &= esc.Value & "|bC" & MakePrintString(lRecLineChars, specialName, Format(mQuery.SelectDecimal(mSQL, 0), "c")) & vbNewLine & esc.Value & "|N"
                End If
                ' Remembers this row's special_id for the group-change test on the next row,
                ' replacing the menu id looked up above.
                specialID = myReader.GetValue(6)
                ' Items inside a special print without a price because the group header carries
                ' the total; other items show quantity times unit price.
                If myReader.GetValue(6) <> 0 Then
                    receiptStr &= MakePrintString(lRecLineChars, sTemp1, "") & vbNewLine
                Else
                    receiptStr &= MakePrintString(lRecLineChars, sTemp1, String.Format("{0:c}", gNetTtl * CDbl(gSvcChg))) & vbNewLine
                End If
                ' cnt counts units, not lines: a row with quantity 3 adds 3.
                cnt += gNetTtl


                If showOptions <> "N" Then

                    ' Opens a separate connection because the outer reader still occupies conn.
                    myConnC = New SqlConnection(myConnString)
                    mSQL = "SELECT option_name, modifier, price, optionID FROM pending_options WHERE unique_id = '" & myReader.GetValue(0) & "' ORDER BY modifier DESC"
                    Try
                        myConnC.Open()
                        myCommandC = New SqlCommand(mSQL, myConnC)
                        myReaderC = myCommandC.ExecuteReader
                        While myReaderC.Read
                            mSQL = "SELECT null FROM menu_options WHERE option_id = " & myReaderC.GetValue(3) & " AND (optionset_id IN (SELECT optionset_id FROM menu_optionsets WHERE print_options = 'Y') OR optionset_id = 0)"

                            ' An option prints only if its option set is flagged print_options =
                            ' 'Y', it belongs to option set 0, or its optionID is 0.
                            If mQuery.NumRows(mSQL) > 0 Or myReaderC.GetValue(3) = 0 Then
                                Dim modifier As String
                                modifier = myReaderC.GetString(1)
                                ' A non-empty modifier is wrapped in dashes, so X prints as -X-,
                                ' and the option is indented eight spaces under its item.
                                If modifier <> "" Then modifier = "-" & modifier & "-"
                                Dim mPrice2 As String
                                If showOptions <> "Y" Then
                                    mPrice2 = ""
                                Else
                                    ' With show_options "Y" each option shows quantity times its
                                    ' own price, because those prices were not folded into the
                                    ' item line.
                                    mPrice2 = Format(gNetTtl * CDbl(myReaderC.GetDecimal(2)), "c")
                                End If


                                receiptStr &= MakePrintString(lRecLineChars, "        " & modifier & " " & myReaderC.GetString(0), mPrice2) & vbNewLine
                            End If
                        End While
                        myReaderC.Close()
                        myConnC.Close()
                        myConnC.Dispose()
                    Catch ex

                        myConnC.Dispose()
                        ErrorLog.AppEventLog(ex, "")
                    Finally
                        myConnC.Dispose()
                    End Try

                End If

                If myReader.GetValue(5) = "Y" Then
                    mSQL = "SELECT item_price FROM menu_items WHERE item_id = '" & myReader.GetValue(4) & "'"
                    ' compDiff is the stored price minus the menu price, so an item stored at 0.00
                    ' with a menu price of 8.00 prints a comp line of -$8.00 under the full-price
                    ' item line.
                    compDiff = -(mQuery.SelectDecimal(mSQL, 0) - myReader.GetDecimal(3))
                    receiptStr &= MakePrintString(lRecLineChars, "***** COMPED ITEM *****", Format(compDiff, "c")) & vbNewLine
                End If

            Loop

            myReader.Close()
            conn.Close()
            conn.Dispose()
        Catch exc
            conn.Dispose()
            ErrorLog.AppEventLog(exc, "")
        Finally
            If conn IsNot Nothing Then conn.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Pads between text and price to the receipt_chars setting, not to lRecLineChars. With a width
    ''' of 42, an 11-character text and "$13.00" get 25 spaces between them. When text and price
    ''' together exceed the width, they are joined with no space.
    ''' </summary>
    Public Function MakePrintString(ByRef lRecLineChars As Integer, ByRef sBuf As String, ByRef sPrice As String)
        '-----------------------------------------------
        'Summary:
        'Pads the text so the price is right-aligned on the receipt line
        '-----------------------------------------------
        If mQuery.GetSettingNum("receipt_chars", "settings_pos") < Len(sBuf) + Len(sPrice) Then
            MakePrintString = sBuf & sPrice
        Else
            MakePrintString = sBuf & Space(mQuery.GetSettingNum("receipt_chars", "settings_pos") - (Len(sBuf) + Len(sPrice))) & sPrice
        End If
    End Function


    ''' <summary>
    ''' Returns a card slip made of a restaurant header, an order-type block, the transaction
    ''' details and a subtotal. It can add gratuity, tip, total and signature lines, and it ends
    ''' with the copy label and a paper-cut code. showTip gates both the tip and total lines and the
    ''' signature line.
    ''' </summary>
    Public Function CreateSlip(ByVal custName As String, ByVal cardNum As String, ByVal authCode As String, ByVal transID As Integer, ByVal orderID As Integer, ByVal ticketID As Integer, ByVal total As Decimal, ByVal result As String, ByVal copy As String, ByVal showTip As Boolean)
        '-----------------------------------------------
        'Summary:
        'creates the signature slip
        '-----------------------------------------------
        Dim server As String, restName As String, address1 As String, address2 As String
        Dim esc As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        Dim custFName As String, custPhone As String, fullAddress1 As String, fullAddress2 As String, orderTypeLine As String
        Dim serverNum As Integer
        Dim receiptStr As String


        esc.Value = ChrW(27) 'esc key

        'get the server name
        If serverID <> Nothing Then
            ' A serverID of 0 counts as Nothing, so the slip falls back to the logged-in user.
            serverNum = serverID
        Else
            serverNum = formMain._UserID
        End If
        ' The employee first name is stored encrypted and is decrypted in SQL with
        ' DECRYPTBYPASSPHRASE.
        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS fname FROM employees WHERE employee_id = '" & serverNum & "'"
        server = mQuery.SelectString(mSQL, 0)

        'header info
        mSQL = "SELECT restName, address1 + ' ' + address2 AS address1, city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) AS address2 FROM settings_pos"
        ' The three header fields are columns 0, 1 and 2 of one settings_pos query.
        restName = mQuery.SelectString(mSQL, 0)
        address1 = mQuery.SelectString(mSQL, 1)
        address2 = mQuery.SelectString(mSQL, 2)

        ' The header is centered and bold, and the restaurant phone comes from the restPhone
        ' setting.
        receiptStr = esc.Value & "|cA" & esc.Value & "|bC" & restName & vbNewLine & address1 & vbNewLine & address2 & vbNewLine & mQuery.GetSetting("restPhone", "settings_pos", False, "") & vbNewLine & vbNewLine

        'remove all but the last 4 digits of card number
        Try
            ' Keeps only the last four characters; for a number shorter than four, Substring
            ' throws and the empty Catch leaves cardNum as passed.
            cardNum = cardNum.Substring(cardNum.Length - 4, 4)
        Catch
        End Try

        'customer info for takeout (T)/delivery (V)
        orderTypeLine = ""
        ' The order method chooses the customer block. Takeout and delivery print the decrypted
        ' name and phone, and delivery adds the address. Dine-in prints only a heading, while F,
        ' G, U and B print a one-line label.
        Select Case formMain._Method
            Case "T"
                mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) AS phone FROM customers WHERE customer_id = '" & customerID & "'"
                custFName = mQuery.SelectString(mSQL, 0)
                custPhone = mQuery.SelectString(mSQL, 1)

                orderTypeLine = esc.Value & "|NTakeout Order" & vbNewLine & custFName & vbNewLine & custPhone & vbNewLine & vbNewLine
            Case "V"
                mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) AS phone FROM customers WHERE customer_id = '" & customerID & "'"
                custFName = mQuery.SelectString(mSQL, 0)
                custPhone = mQuery.SelectString(mSQL, 1)

                mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) FROM customers_addresses WHERE address_id = '" & formMain._AddressID & "'"
                fullAddress1 = mQuery.SelectString(mSQL, 0)
                fullAddress2 = mQuery.SelectString(mSQL, 1)

                orderTypeLine = esc.Value & "|NDelivery Order" & vbNewLine & custFName & vbNewLine & custPhone & vbNewLine & fullAddress1 & vbNewLine & fullAddress2 & vbNewLine & vbNewLine
            Case "D"
                orderTypeLine = esc.Value & "|NDine In Order" & vbNewLine & vbNewLine
            Case "F"
                orderTypeLine = "For Here"
            Case "G"
                orderTypeLine = "To Go Order"
            Case "U"
                orderTypeLine = "Drive Thru"
            Case "B"
                orderTypeLine = "Bar Order"
                mSQL = "SELECT customer_fname FROM orders_tabs WHERE order_id = " & orderID
                ' A bar order gets the tab's customer first name appended when the tab has one.
                If mQuery.SelectString(mSQL, 0) <> "" Then orderTypeLine &= " - " & mQuery.SelectString(mSQL, 0)
            Case Else
                orderTypeLine = ""
        End Select

        receiptStr &= orderTypeLine
        'order info top
        receiptStr = receiptStr & esc.Value & "|NOrder Number: " & orderID & vbNewLine & "Ticket Number: " & ticketID & vbNewLine & vbNewLine & "Status: " & result & vbNewLine & "Card Member: " & custName & vbNewLine & "Card Number: XXXXXXXXXXXX" & cardNum & vbNewLine & "Trans ID: " & transID & vbNewLine & "Auth Code: " & authCode & vbNewLine & "Date/Time: " & Format(Now, "g") & vbNewLine & "Server: " & server & vbNewLine & vbNewLine


        ' Needs both the gratuity flag and gratuity_slip = 'Y'. The percentage is the gratuity_amt
        ' setting times 100, so 0.18 prints as 18.
        If gratuity = True Then 'show there was a gratuity added
            mSQL = "SELECT gratuity_slip FROM settings_pos"
            If mQuery.SelectString(mSQL, 0) = "Y" Then
                receiptStr = receiptStr & Query.GetSettingNum("gratuity_amt", "settings_pos") * 100 & "% Gratuity was added to this ticket." & vbNewLine & vbNewLine
            End If
        End If

        Dim subtotalTitle As String
        subtotalTitle = "SUBTOTAL"
        Dim underscore As String
        underscore = "________"
        ' The dot_matix setting picks a shorter subtotal label and drops the extra underscores
        ' from the signature line, giving shorter lines.
        If My.Settings.dot_matix Then
            subtotalTitle = "SUBTTL"
            underscore = ""
        End If

        ' The subtotal is right-aligned by |rA and formatted as currency.
        receiptStr = receiptStr & esc.Value & "|rA" & subtotalTitle & ": " & String.Format("{0:c}", total) & "   " & vbNewLine & vbNewLine

        'add the tip section for credit sale if showTip is enabled by user
        mSQL = "SELECT credit_tip_show FROM settings_pos"
        ' Tip and total blanks appear unless credit_tip_show is "N", and only when showTip is set.
        If mQuery.SelectString(mSQL, 0) <> "N" And showTip = True Then
            receiptStr = receiptStr & esc.Value & "|rATIP: ______________" & vbNewLine & vbNewLine & esc.Value & "|rATOTAL: ______________" & vbNewLine & vbNewLine
        End If

        If mQuery.GetSetting("credit_sig_show", "settings_pos", False, "") = "Y" And showTip = True Then 'only show signature when the initial sale was being made
            receiptStr = receiptStr & esc.Value & "|NSIGNATURE: ______________________" & underscore & vbNewLine & vbNewLine

        End If

        ' The copy label is centered, so "CUSTOMER" prints "CUSTOMER COPY", and |fP then cuts the
        ' paper.
        receiptStr &= esc.Value & "|cA" & copy & " COPY"
        receiptStr &= vbNewLine & esc.Value & "|fP"
        Return receiptStr
    End Function

    ''' <summary>
    ''' Returns a slip for a failed card transaction, with the same header and card masking as
    ''' CreateSlip and a large UNSUCCESSFUL TRANSACTION heading. It adds the reason and the order
    ''' and card details and ends in the paper-cut code. It has no subtotal, tip or signature lines.
    ''' </summary>
    Public Function CreateDeclinedSlip(ByVal custName As String, ByVal cardNum As String, ByVal authCode As String, ByVal transID As Integer, ByVal orderID As Integer, ByVal ticketID As Integer, ByVal result As String)
        '-----------------------------------------------
        'Summary:
        'creates the declined slip
        '-----------------------------------------------
        Dim restName As String, address1 As String, address2 As String
        Dim esc As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        Dim reasonText As String
        Dim receiptStr As String

        esc.Value = ChrW(27) 'esc key

        'header info
        mSQL = "SELECT restName, address1 + ' ' + address2 AS address1, city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) AS address2 FROM settings_pos"
        restName = mQuery.SelectString(mSQL, 0)
        address1 = mQuery.SelectString(mSQL, 1)
        address2 = mQuery.SelectString(mSQL, 2)

        receiptStr = esc.Value & "|cA" & esc.Value & "|bC" & restName & vbNewLine & address1 & vbNewLine & address2 & vbNewLine & mQuery.GetSetting("restPhone", "settings_pos", False, "") & vbNewLine & vbNewLine

        'remove all but the last 4 digits of card number
        Try
            cardNum = cardNum.Substring(cardNum.Length - 4, 4)
        Catch
        End Try

        'get the reson
        If authCode = "IP Init" Then
            ' An authCode of "IP Init" is shown as a connection error; any other authCode is
            ' printed as the reason itself.
            reasonText = "Internet Connection Error"
        Else
            reasonText = authCode
        End If

        'order info top
        receiptStr = receiptStr & esc.Value & "|cA" & esc.Value & "|4CUNSUCCESSFUL" & vbNewLine & "TRANSACTION" & vbNewLine & vbNewLine
        ' Status and reason print in bold, then |N returns to normal text for the order and card
        ' lines.
        receiptStr = receiptStr & esc.Value & "|N" & esc.Value & "|bCStatus: " & result & vbNewLine & "Reason: " & reasonText & vbNewLine & vbNewLine _
                        & esc.Value & "|NOrder Number: " & orderID & vbNewLine _
                        & "Ticket Number: " & ticketID & vbNewLine & vbNewLine _
                        & "Card Member: " & custName & vbNewLine _
                        & "Card Number: XXXXXXXXXXXX" & cardNum & vbNewLine _
                        & "Trans ID: " & transID & vbNewLine _
                        & "Date/Time: " & Format(Now, "g") & vbNewLine

        receiptStr &= esc.Value & "|fP"
        Return receiptStr
    End Function

End Class
