' Builds the text for a credit-card payment slip for the receipt printer as one string of escape
' codes and lines. CreateSlipDetailed reads settings and lookups through mQuery. It picks an
' order-type block and a table or order-number block from formMain._Method and formMain.tableID,
' then lets ShowReceiptItems append item lines and the item count. It goes on to add cart totals,
' coupons, card details, tip and signature lines, a copy label, a terminal line and an optional
' boxed footer. mSQL, conn, myCommand and myReader are reused by each query in turn. balance,
' serverID, customerID, gratuity and the four *_paid values are read from members not declared in
' this method.
Imports System.Text
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class frmCheckout
    Inherits System.Windows.Forms.Form
	
	'Variables used in current class/form only
	


    Function CreateSlipDetailed(ByVal custName As String, ByVal cardNum As String, ByVal authCode As String, ByVal transID As Integer, ByVal orderID As Integer, ByVal ticketID As Integer, ByVal totalCharged As Decimal, ByVal result As String, ByVal copy As String, ByVal showTip As Boolean)
        'function will generate and return a print string for the receipt printer when a credt card payment is made

        'controls
        '0 - no length for text modification
        '1 - reset text
        '2 - regular text
        '2A - regular bold
        '2B - regular italic
        '2C - regular underline
        '4 - regular large
        '4C - regular extra-large
        '4A - regular italic large
        'a - regular condensed
        'A - regular condensed bold
        'C - regular condensed large
        'cA - centered bold
        'rA - right bold
        '|xE - 48 spaces
        '_ - underscores


        Dim esc As FixedLengthString
        ' Holds the single ESC character, Chr(27); every formatting code below is written as
        ' esc.Value followed by a pipe and a code from the list above.
        esc = New FixedLengthString(1)
        esc.Value = Chr(27)

        Dim itemCount As Integer
        Dim itemcost As Decimal
        Dim total As String


        ' The five SelectString calls below read columns 0 to 4 of this one query, so the SELECT
        ' column order must match those indexes.
        mSQL = "SELECT restName, address1 + ' ' + address2 AS address1, city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) AS address2, show_options, receiptLine FROM settings_pos"
        Dim restName As String = mQuery.SelectString(mSQL, 0)
        Dim address1 As String = mQuery.SelectString(mSQL, 1)
        Dim address2 As String = mQuery.SelectString(mSQL, 2)
        Dim maxLength As Integer
        Dim showOptions As String = mQuery.SelectString(mSQL, 3)
        Dim receiptLine As String = mQuery.SelectString(mSQL, 4)


        'determine if we should print the address/phone
        Dim strPrintHeader As String
        ' When the setting is not Y, strPrintHeader stays Nothing; the & operator treats Nothing
        ' as empty, so the slip then starts at the order-type line.
        If mQuery.GetSetting("print_address", "settings_pos", False, "") = "Y" Then
            strPrintHeader = esc.Value & "|cA" & _
                             esc.Value & "|bC" & _
                             restName & vbNewLine & _
                             address1 & vbNewLine & _
                             address2 & vbNewLine & _
                             mQuery.GetSetting("restPhone", "settings_pos", False, "") & _
                             vbNewLine & _
                             vbNewLine
        End If


        'format the order type line
        Dim orderTypeLine As String
        ' Only T, V and D start with an escape code and end with a blank line. F, G, U and B give
        ' bare text, ended later by the vbNewLine appended after orderTypeLine. Any other method
        ' leaves the line empty.
        Select Case formMain._Method

            Case "T" 'takeout
                'get customer info
                mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + " & _
                "CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name, " & _
                "CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) AS phone " & _
                    "FROM   customers " & _
                    "WHERE  customer_id = '" & customerID & "'"

                ' Kept in custName1 so the custName parameter, the cardholder name printed in the
                ' card block, is not overwritten.
                Dim custName1 As String = mQuery.SelectString(mSQL, 0)
                Dim custPhone As String = mQuery.SelectString(mSQL, 1)

                orderTypeLine = esc.Value & "|NTakeout Order" & vbNewLine & custName1 & vbNewLine & custPhone & vbNewLine & vbNewLine

            Case "V" 'delivery
                'get customer info
                mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + " & _
                "CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name, " & _
                "CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) AS phone " & _
                    "FROM   customers " & _
                    "WHERE  customer_id = '" & customerID & "'"

                Dim custName1 As String = mQuery.SelectString(mSQL, 0)
                Dim custPhone As String = mQuery.SelectString(mSQL, 1)

                'get the address info
                mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) " & _
                       "FROM   customers_addresses " & _
                       "WHERE  address_id = '" & Replace(CStr(formMain._AddressID), "'", "''") & "'"

                ' Column 0 is the two street lines joined by a space; column 1 is city, state and
                ' zip.
                Dim fullAddress1 As String = mQuery.SelectString(mSQL, 0)
                Dim fullAddress2 As String = mQuery.SelectString(mSQL, 1)

                orderTypeLine = esc.Value & "|NDelivery Order" & vbNewLine & _
                    custName1 & vbNewLine & custPhone & vbNewLine & _
                fullAddress1 & vbNewLine & fullAddress2 & vbNewLine & vbNewLine

            Case "D" 'dine in
                orderTypeLine = esc.Value & "|NDine In Order" & vbNewLine & vbNewLine

            Case "F" 'for here
                orderTypeLine = "For Here"

            Case "G" 'to go
                orderTypeLine = "To Go Order"

            Case "U" 'drive thru
                orderTypeLine = "Drive Thru"

            Case "B" 'bar order
                orderTypeLine = "Bar Order"

                'get bar tab name
                mSQL = "SELECT customer_fname " & _
                "FROM orders_tabs " & _
                "WHERE order_id = " & orderID

                ' An empty tab name leaves plain Bar Order; otherwise the first name is appended,
                ' giving Bar Order - <first name>.
                If mQuery.SelectString(mSQL, 0) <> "" Then
                    orderTypeLine = orderTypeLine & " - " & mQuery.SelectString(mSQL, 0)
                End If

            Case Else 'none of the above
                orderTypeLine = ""

        End Select


        'get table number and server
        Dim strTable As String
        ' A nonzero tableID prints the table number and that table's server. Zero falls back to an
        ' order number shown in large type.
        If formMain.tableID <> 0 Then
            'get table server name
            mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS name " & _
               "FROM employees " & _
               "WHERE employee_id IN (SELECT server_id FROM tables_info WHERE table_id = '" & formMain.tableID & "')"
            Dim tableServer As String = mQuery.SelectString(mSQL, 0)

            'get table number
            mSQL = "SELECT table_number FROM tables_info WHERE table_id = '" & formMain.tableID & "'"

            strTable = MakePrintString(42, "", "Table #: " & mQuery.SelectString(mSQL, 0)) & vbNewLine & _
                "Server: " & tableServer & vbNewLine & _
            vbNewLine

        Else 'no tables, display server and order number
            mSQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
            Dim strOrderNum As String
            ' Prefers order_num from orders_pending. If that is empty, it takes the last two
            ' digits of orderID, so 1537 gives 37. A one-digit ID makes Substring throw, and the
            ' Catch uses the whole ID, so 7 stays 7.
            If mQuery.SelectString(mSQL, 0) <> "" Then
                strOrderNum = mQuery.SelectString(mSQL, 0)
            Else
                Try
                    strOrderNum = orderID.ToString.Substring(orderID.ToString.Length - 2, 2)
                Catch
                    strOrderNum = orderID
                End Try
            End If

            ' append order source char
            Select Case formMain._Method
                ' Adds a prefix letter by method, so takeout order 37 prints as T37 and delivery
                ' as D37. L maps to S, and unlisted methods such as U get no prefix.
                Case "D", "F"
                    strOrderNum = "F" & strOrderNum

                Case "T", "G"
                    strOrderNum = "T" & strOrderNum

                Case "L"
                    strOrderNum = "S" & strOrderNum

                Case "B"
                    strOrderNum = "B" & strOrderNum

                Case "V"
                    strOrderNum = "D" & strOrderNum

            End Select

            ' The order number is wrapped in bold and extra-large codes. The |N after it returns
            ' to normal text before the blank line.
            strTable = MakePrintString(42, "Order #:", esc.Value & "|bC" & esc.Value & "|4C" & strOrderNum) & esc.Value & "|N" & vbNewLine & _
             vbNewLine

        End If

        'set the first part of the print string
        strPrintHeader = strPrintHeader & esc.Value & "|N" & orderTypeLine & vbNewLine & strTable


        ' Training mode is detected only by "melratra_trainer" appearing in the connection string.
        If InStr(CStr(MELRATRA.Security.returnConnStr("")), "melratra_trainer") <> 0 Then
            ' The banner ends with |N so the item lines added next start in normal text.
            strPrintHeader = strPrintHeader & vbNewLine & esc.Value & "|cA" & "*** TRAINING MODE ***" & vbNewLine & vbNewLine & esc.Value & "|N"
        End If

        'show order/item detail (qty and options)
        ShowReceiptItems(orderID, ticketID, strPrintHeader, itemCount)

        'variables we need to calculate our totals
        Dim checkoutCart As New MELRATRA.Cart(CStr(MELRATRA.Security.returnConnStr("")))
        Dim subTotal As Decimal
        Dim subTotalLine As String
        Dim grandTotal As String
        Dim taxTotal As String

        'get tax total
        taxTotal = ""

        'get tax and make print string
        mSQL = "SELECT taxcode_id, taxrate FROM menu_taxcodes"
        ' Each tax code is checked against the cart. Codes whose total is zero are skipped, and a
        ' nonzero one adds a line such as Tax (8.25%): $1.65. GetTaxCodeTotal runs twice for each
        ' printed code: once for the test and once for the amount.
        Try
            conn = New SqlConnection(myConnString)
            conn.Open()
            myCommand = New SqlCommand(mSQL, conn)
            myReader = myCommand.ExecuteReader()

            Do While myReader.Read

                If checkoutCart.GetTaxCodeTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID, CInt(myReader.GetValue(0))) <> 0 Then
                    taxTotal = taxTotal & _
                       MakePrintString(42, "      Tax (" & myReader.GetDecimal(1) & "%):", _
                                Format(checkoutCart.GetTaxCodeTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID, CInt(myReader.GetValue(0))), "c")) & _
                       vbNewLine

                End If


            Loop
            myReader.Close()


            conn.Close()
            conn.Dispose()

        Catch myerror As SqlException
            ' Only SqlException is caught. The error is logged, and taxTotal keeps any lines
            ' already built, so the slip still prints; other exception types leave the function.
            conn.Dispose()
            ErrorLog.AppEventLog(myerror, "")

        End Try

        ' Matches the width 42 passed literally to MakePrintString elsewhere in this method, so
        ' both must change together if the paper width changes.
        Dim maxChars As Integer = 42

        'get subtotal
        subTotal = CDec(checkoutCart.GetSubTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID, False))

        'get final total
        itemcost = CDec(checkoutCart.GetGrandTotal(orderID, formMain.cartItems, formMain.cartOptions, ticketID))
        ' The discount line appears only when getDiscount returns more than zero. Total is the
        ' cart's grand total in currency format.
        subTotalLine = MakePrintString(42, "     Sub-total:", Format(subTotal, "c"))
        Dim disc As String = ""
        If checkoutCart.getDiscount(orderID, ticketID) > 0 Then
            disc = MakePrintString(maxChars, "     Discount:", _
                            String.Format("{0:c}", checkoutCart.getDiscount(orderID, ticketID))) & vbNewLine
        End If
        total = MakePrintString(maxChars, "     Total:", Format(itemcost, "c"))

        ' add totals to string
        strPrintHeader = strPrintHeader & vbNewLine & subTotalLine & vbNewLine & disc & taxTotal & _
            grandTotal & total & vbNewLine

        'show if person/or was paid previously
        Dim paid As Object = cash_paid + credit_paid + giftcard_paid + check_paid
        ' paid sums earlier cash, credit, gift card and check payments. When it is nonzero, both
        ' the Payments line and the balance before this charge are printed.
        If paid <> 0 Then
            strPrintHeader = strPrintHeader & MakePrintString(maxChars, "      Payments:", String.Format("{0:c}", paid)) & vbNewLine
        End If
        If paid <> 0 Then
            strPrintHeader = strPrintHeader & MakePrintString(maxChars, "      Previous Balance:", String.Format("{0:c}", balance)) & vbNewLine
        End If
        strPrintHeader = strPrintHeader & MakePrintString(maxChars, "     Credit Paid:", String.Format("{0:c}", totalCharged)) & vbNewLine
        ' The remaining balance subtracts this charge, so a balance of 50.00 with totalCharged of
        ' 30.00 prints Balance: $20.00.
        strPrintHeader = strPrintHeader & MakePrintString(maxChars, "     Balance:", String.Format("{0:c}", balance - totalCharged)) & vbNewLine & vbNewLine


        'add total number of items to receipt
        strPrintHeader = strPrintHeader & esc.Value & "|cA" & "Total Items: " & itemCount & vbNewLine & vbNewLine


        'add list of discounts applied
        If checkoutCart.getDiscount(orderID, ticketID) > 0 Then

            Dim discString As String
            ' The coupon heading gets its own bold and styling codes; each title read below
            ' follows in normal text.
            discString = esc.Value & "|bC" & esc.Value & "|uCCoupons Used" & vbNewLine

            mSQL = "SELECT title FROM coupons_advanced " & _
                   "WHERE coupon_id IN " & _
                   "(SELECT coupon_id FROM orders_coupons WHERE order_id = @orderID AND ticket_id = @ticketID)"

            conn = New SqlConnection(myConnString)
            Try

                conn = New SqlConnection(myConnString)
                conn.Open()
                myCommand = New SqlCommand(mSQL, conn)
                ' Binds the order and ticket IDs so that only coupons recorded for this ticket are
                ' listed.
                myCommand.Parameters.AddWithValue("@orderID", orderID)
                myCommand.Parameters.AddWithValue("@ticketID", ticketID)
                myReader = myCommand.ExecuteReader()

                Do While myReader.Read
                    discString = discString & esc.Value & "|N" & myReader.GetString(0) & vbNewLine

                Loop

                myReader.Close()
                myCommand.Dispose()
                conn.Close()
                conn.Dispose()

            Catch ex As Exception
                ' On any failure, the error and the SQL text are logged, and the heading is still
                ' appended, with whatever titles were read before the failure.
                conn.Dispose()
                ErrorLog.AppEventLog(ex, mSQL)
            End Try

            strPrintHeader = strPrintHeader & discString & vbNewLine & vbNewLine
        End If


        Dim employeeID As Integer
        ' A serverID of zero means no server is assigned, so the logged-in user's name is printed
        ' instead.
        If serverID <> 0 Then
            'server assigned to the order
            employeeID = serverID
        Else
            'currently logged in user
            employeeID = CInt(formMain._UserID)
        End If

        'get server name
        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS fname " & _
           "FROM employees " & _
           "WHERE employee_id = '" & employeeID & "'"

        Dim serverName As String = mQuery.SelectString(mSQL, 0)

        strPrintHeader = strPrintHeader & vbNewLine
        'get last 4 of card num
        Try
            ' Keeps the last four characters, so a 16-digit number shows only its final 4 after
            ' the twelve-X mask. A shorter string makes Substring throw, and the empty Catch
            ' leaves it unchanged.
            cardNum = cardNum.Substring(cardNum.Length - 4, 4)
        Catch
            'card num must be 4 chars or less already (manual entry)
        End Try


        ' Delivery slips get an extra-large, centred DELIVERY ORDER banner before the card
        ' details.
        If formMain._Method = "V" Then
            strPrintHeader = strPrintHeader & esc.Value & "|cA" & esc.Value & "|4CDELIVERY ORDER" & vbNewLine & vbNewLine
        End If

        'actually create the slip now
        strPrintHeader = strPrintHeader & esc.Value & "|NOrder Number: " & orderID & vbNewLine & _
            "Ticket Number: " & ticketID & vbNewLine & vbNewLine & _
            "Status: " & result & vbNewLine & _
            "Card Member: " & custName & vbNewLine & _
            "Card Number: " & "XXXXXXXXXXXX" & cardNum & vbNewLine & _
            "Trans ID: " & transID & vbNewLine & _
            "Auth Code: " & authCode & vbNewLine & _
            "Date/Time: " & Format(Now, "g") & vbNewLine & _
            "Server: " & serverName & vbNewLine & vbNewLine

        ' The gratuity_amt setting is multiplied by 100 for display, so a value of 0.18 prints as
        ' 18% Gratuity was added to this ticket.
        If gratuity Then
            mSQL = "SELECT gratuity_slip FROM settings_pos"
            If mQuery.SelectString(mSQL, 0) = "Y" Then
                strPrintHeader = strPrintHeader & (Query.GetSettingNum("gratuity_amt", "settings_pos") * 100) & "% Gratuity was added to this ticket." & vbNewLine & vbNewLine
            End If
        End If

        Dim subtotalTitle As String
        Dim underscore As String
        'need to take out underscores on the dot matrix
        If My.Settings.dot_matix = True Then
            ' Dot-matrix printers get a shorter title and no extra underscores on the signature
            ' line.
            subtotalTitle = "SUBTTL"
            underscore = ""
        Else
            subtotalTitle = "SUBTOTAL"
            underscore = "________"
        End If

        ' This right-aligned amount is totalCharged, the amount of this card payment, not the
        ' order subtotal computed above.
        strPrintHeader = strPrintHeader & esc.Value & "|rA" & subtotalTitle & ": " & String.Format("{0:c}", totalCharged) & "   " & vbNewLine & vbNewLine

    
        'print credit tip/signature and total line  if option is set
        mSQL = "SELECT credit_tip_show FROM settings_pos"
        ' Tip and total lines print unless credit_tip_show is exactly N, and only when showTip is
        ' True; an empty setting still shows them.
        If mQuery.SelectString(mSQL, 0) <> "N" And showTip = True Then
            'add set signature lines
            strPrintHeader = strPrintHeader & esc.Value & "|rATIP: ______________" & vbNewLine & vbNewLine & _
            esc.Value & "|rATOTAL: ______________" & vbNewLine & vbNewLine
        End If

        ' The signature line needs credit_sig_show to be exactly Y and showTip to be True, so an
        ' empty setting hides it, unlike the tip lines.
        If mQuery.GetSetting("credit_sig_show", "settings_pos", False, "") = "Y" And showTip = True Then
            strPrintHeader = strPrintHeader & esc.Value & "|NSIGNATURE: ______________________" & underscore & vbNewLine & vbNewLine
        End If

        'show if a duplicate copy
        strPrintHeader = strPrintHeader & esc.Value & "|cA" & copy & " COPY" & vbNewLine & vbNewLine

        'print date and get end point from database
        Dim termLine As String = "Term: " & My.Settings.terminal
        Dim formattedDate As String = Format(Now, "g")
        ' The terminal name and the current date share one 42-column line. The receiptLine text
        ' from settings_pos follows it.
        strPrintHeader = strPrintHeader & MakePrintString(maxChars, termLine, formattedDate) & vbNewLine & vbNewLine & receiptLine & vbNewLine & vbNewLine

        ' option for adding additional end for receipt for details such as coupons that were used
        If mQuery.GetSetting("receipt_box", "settings_pos", False, "") = "Y" Then
            ' The box opens with 42 stars, then a line with a star at each edge; the same pair in
            ' reverse order closes it after the rows.
            strPrintHeader = strPrintHeader & esc.Value & "|N" & New String("*"c, 42) & vbNewLine & MakePrintString(maxChars, "*", "*") & vbNewLine
            mSQL = "SELECT line_text FROM receipt_lines ORDER BY line_num"

            Try
                conn = New SqlConnection(myConnString)
                conn.Open()
                myCommand = New SqlCommand(mSQL, conn)
                myReader = myCommand.ExecuteReader()

                Do While myReader.Read

                    ' Empty rows are skipped rather than printed as blank box lines.
                    If myReader.GetString(0) <> "" Then
                        ' Centres a box line between the two border stars. The text gets maxChars
                        ' - 2 - length padding, and halves round up. For a 13-character
                        ' line, maxLength is 27, startAmt is Ceiling(13.5) = 14, and the odd
                        ' remainder trims endAmt to 13.
                        maxLength = maxChars - 2 - myReader.GetString(0).Length
                        Dim startAmt As Integer = CInt(Math.Ceiling((maxLength) / 2))
                        Dim endAmt As Integer = CInt(Math.Ceiling((maxLength) / 2))
                        Dim tempRemainder As Integer
                        Math.DivRem(maxLength, 2, tempRemainder)

                        If tempRemainder = 1 Then
                            endAmt = endAmt - 1
                        End If

                        ' Text longer than 40 characters gives a negative pad, and Space throws.
                        ' The Catch below logs it, and no further rows are added.
                        strPrintHeader = strPrintHeader & "*" & Space(startAmt) & myReader.GetString(0) & Space(endAmt) & "*" & vbNewLine

                    End If

                Loop
                myReader.Close()
                myCommand.Dispose()
                conn.Close()
                conn.Dispose()

            Catch ex As Exception
                ' Even after a failure, the closing border below is still appended, so the box
                ' frame is always complete.
                ErrorLog.AppEventLog(ex, mSQL)
                conn.Dispose()
            End Try

            strPrintHeader = strPrintHeader & MakePrintString(maxChars, "*", "*") & vbNewLine & New String("*"c, 42) & vbNewLine
        End If


        'reset the printer and eject the form
        strPrintHeader = strPrintHeader & vbNewLine & esc.Value & "|fP"

        'return the results
        CreateSlipDetailed = strPrintHeader

    End Function
End Class
