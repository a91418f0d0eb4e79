' Builds the text of a customer receipt for one order ticket as a single string of printer
' formatting sequences and text, and returns it without printing. Along the way it makes sure an
' open orders_lookup row exists for the order and ticket. It reads restaurant details, table,
' server and customer names through mQuery. Item lines come from ShowReceiptItems and totals from
' a Cart. The shared mSQL, mConn, mCommand and mReader fields are reused by each query in turn, so
' the steps run strictly one after another.
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class Orders

#Region "Initialize"
#Region "Declarations"

#End Region

#End Region

    ''' <summary>
    ''' Returns the finished receipt string. The preset totals are used only when subtotal, tax and
    ''' grand total are all nonzero; otherwise every figure comes from Cart for this orderID and
    ''' ticketID.
    ''' </summary>
    Public Function CreateTicket(ByVal chars As Integer, ByVal orderID As Integer, ByVal ticketID As Integer, ByVal taxRate As Decimal, ByVal terminal As String, ByVal employeeID As Integer, Optional ByVal tableID As Integer = 0, Optional ByVal setSubTotal As Decimal = 0, Optional ByVal setTaxTotal As Decimal = 0, Optional ByVal setGrandTotal As Decimal = 0, Optional ByVal gratuityRate As Decimal = 0, Optional ByVal customerID As Integer = 0)
        'chars as integer used to specify which type a char will be (regular, 4 inch)

        Dim custName As String
        Dim selRestaurant, selAddress1, selAddress2, selTerminal, selNewLine As String
        Dim totDiscount As Decimal
        Dim objCart As Cart
        Dim amount As Integer
        Dim strCartItems, strSubTotal, strTaxTotal, strCartCouponsUsed, gratuity, strCartDiscounts, strEOD, strTotal, strFiscal, selServerName, strCartTaxes, strTerm, strDate As String
        Dim strCartReverseItems As Object
        ' A one-character string holding ESC (Chr(27)), which starts every printer formatting
        ' sequence added below.
        Dim esc As New VB6.FixedLengthString(1) : esc.Value = Chr(27)
        Dim table As String
        Dim lookupID As Integer
        Dim methodCode As String

        ' The method code is stored on the lookup row: "L" when a table is given, "B" when tableID
        ' is 0.
        If tableID <> 0 Then
            methodCode = "L"
        Else
            methodCode = "B"
        End If

        mSQL = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & orderID & "' AND ticket_id = '" & ticketID & "' AND status = 'O'"
        ' A lookup row is added only when no open one exists for this order and ticket. The new id
        ' is one past the highest id among rows with an open eod_status; if that highest id is 41,
        ' the new row gets 42.
        If mQuery.SelectInteger(mSQL, 0) = 0 Then
            mSQL = "SELECT MAX(lookup_id) FROM orders_lookup WHERE eod_status = 'O'"
            lookupID = mQuery.SelectInteger(mSQL, 0) + 1
            mSQL = "INSERT INTO orders_lookup (lookup_id, order_id, ticket_id, method, table_id) VALUES ('" & lookupID & "','" & orderID & "','" & ticketID & "','" & methodCode & "','" & tableID & "')"
            mQuery.NonQuery(mSQL)
        End If

        mSQL = "SELECT restName, CONCAT(address1, ' ', address2) AS address1, CONCAT(city, ', ', state, ' ', zipcode) AS address2, show_options, receiptLine FROM settings_pos"
        ' The same settings query runs once per column, with the second argument choosing which
        ' column is read.
        selRestaurant = mQuery.SelectString(mSQL, 0)
        selAddress1 = mQuery.SelectString(mSQL, 1)
        selAddress2 = mQuery.SelectString(mSQL, 2)
        selTerminal = mQuery.SelectString(mSQL, 3)
        selNewLine = mQuery.SelectString(mSQL, 4)

        ' The ticket number is printed on its own line between formatting sequences, and the next
        ' line switches back to normal printing.
        strFiscal = esc.Value & "|rA" & esc.Value & "|4C" & esc.Value & "|bC" & ticketID & vbCrLf
        strFiscal = strFiscal & esc.Value & "|N" & esc.Value & "|cA" & esc.Value & "|bC" 'reset back to normal printing

        If mQuery.GetSetting("print_address") = "Y" Then
            strFiscal &= selRestaurant & vbCrLf & selAddress1 & vbCrLf & selAddress2 & vbCrLf & mQuery.GetSetting("restPhone") & vbCrLf & vbCrLf
        End If

        ' These lookups run even when tableID is 0, but their results are printed only for a table
        ' order.
        mSQL = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
        table = mQuery.SelectString(mSQL, 0)

        mSQL = "SELECT AES_DECRYPT(fname,'" & My.Settings.aesKey & "') AS name FROM employees WHERE employee_id IN (SELECT server_id FROM tables_info WHERE table_id = '" & tableID & "')"
        selServerName = mQuery.SelectString(mSQL, 0)

        If tableID <> 0 Then
            strFiscal &= esc.Value & "|N" & MakePrintString(chars, "Table #: " & table, "Server: " & selServerName)
        End If
        strFiscal = strFiscal & vbCrLf & vbCrLf

        If customerID <> 0 Then
            mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'),' ',AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM customers WHERE customer_id = '" & customerID & "'"
            custName = mQuery.SelectString(mSQL, 0)

            strFiscal = strFiscal & esc.Value & "|NCustomer: " & custName & vbCrLf & vbCrLf
        End If

        ' Training mode is detected only by the connection string containing "melratra_trainer"; a
        ' nonzero InStr position counts as True.
        If InStr(mConnString, "melratra_trainer") Then
            strFiscal = strFiscal & vbCrLf & esc.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N" 'reset back to normal printing
        End If

        ' strFiscal and amount are handed to ShowReceiptItems. amount is what prints later as
        ' "Total Items".
        ShowReceiptItems(orderID, ticketID, strFiscal, amount, chars)

        objCart = New Cart(mConnString)

        ' Preset totals are used only when subtotal, tax and grand total are all nonzero. On that
        ' path totDiscount stays 0, so no discount or coupon lines print, and the preset tax
        ' prints as one tax line.
        If setGrandTotal <> 0 And setSubTotal <> 0 And setTaxTotal <> 0 Then
            ' On the preset path the given values are only formatted as currency, and the tax is
            ' shown as a single line.
            strCartItems = String.Format("{0:c}", setSubTotal)
            strTaxTotal = String.Format("{0:c}", setTaxTotal)
            strCartTaxes = MakePrintString(chars, "          Tax:", strTaxTotal) & vbCrLf
            strEOD = String.Format("{0:c}", setGrandTotal)

        Else
            strCartItems = String.Format("{0:c}", objCart.GetSubTotal(orderID, ticketID, False, 0))
            mSQL = "SELECT taxcode_id, taxrate FROM menu_taxcodes"

            Try
                mConn = New MySql.Data.MySqlClient.MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader
                Do While mReader.Read
                    ' A tax code prints when this ticket has a nonzero total for it, or when its
                    ' rate is 0. A 0% code therefore always shows, even at $0.00, while a code
                    ' with a nonzero rate and no total is skipped. GetTaxCodeTotal is called again
                    ' to get the printed amount.
                    If objCart.GetTaxCodeTotal(orderID, ticketID, mReader.GetValue(0)) <> 0 Or mReader.GetValue(1) = 0 Then
                        strCartTaxes &= MakePrintString(chars, "          Tax (" & mReader.GetDecimal(1) & "%):", Format(objCart.GetTaxCodeTotal(orderID, ticketID, mReader.GetValue(0)), "c")) & vbCrLf
                    End If
                Loop
                mReader.Close()
                mConn.Close()
                mConn.Dispose()
            Catch ex As MySql.Data.MySqlClient.MySqlException
                mConn.Dispose()
                ErrorLog.AppEventLog(ex, "")
                Throw
            End Try

            strEOD = String.Format("{0:c}", objCart.GetGrandTotal(orderID, taxRate, ticketID, "menu_", False))

            ' The discount is read only on the computed path. With preset totals it stays 0, so
            ' neither the discount line nor the coupon list appears.
            totDiscount = objCart.getDiscount(orderID, ticketID)
        End If

        strSubTotal = MakePrintString(chars, "          Sub-total:", strCartItems)

        If tableID <> 0 Then
            ' Gratuity applies only to table orders whose orders_tickets row has gratuity = 'Y'.
            mSQL = "SELECT gratuity FROM orders_tickets WHERE order_id = '" & orderID & "' AND ticket = '" & ticketID & "'"
            If mQuery.SelectString(mSQL, 0) = "Y" Then
                gratuity = MakePrintString(chars, "          Gratuity:", String.Format("{0:c}", objCart.GetGratuity(orderID, taxRate, ticketID, gratuityRate))) & vbCrLf
                ' strEOD already holds a currency string. VB converts it back to a number when
                ' adding the gratuity, and the sum is formatted again as the new grand total.
                strEOD = String.Format("{0:c}", strEOD + objCart.GetGratuity(orderID, taxRate, ticketID, gratuityRate))
            End If
        End If
        strTotal = MakePrintString(chars, "          Total:", strEOD)
        If totDiscount > 0 Then
            strCartDiscounts = MakePrintString(chars, "         Discount:", String.Format("{0:c}", totDiscount)) & vbCrLf
        End If
        strCartReverseItems = ""

        ' The reverse-tax block prints only when a reverse tax total is positive. It shows the two
        ' taxable subtotals under their configured names, then the reverse tax negated as "Tax
        ' Included".
        If objCart.GetReverseTaxTotal(orderID, taxRate, ticketID, "menu_", False) > 0 Then
            strCartReverseItems &= vbCrLf & MakePrintString(chars, "          " & mQuery.GetSetting("reverse_tax_name") & ":", Format(objCart.GetSubTotalReverseTaxable(orderID, ticketID, False, 0), "c")) & vbCrLf
            strCartReverseItems &= MakePrintString(chars, "          " & mQuery.GetSetting("regular_tax_name") & ":", Format(objCart.GetSubTotalTaxable(orderID, ticketID, False, 0), "c")) & vbCrLf
            strCartReverseItems &= MakePrintString(chars, "          Tax Included:", Format(-objCart.GetReverseTaxTotal(orderID, taxRate, ticketID, "menu_", False), "c")) & vbCrLf
        End If
        ' Strings never assigned, such as the discount, tax or gratuity lines, are Nothing and
        ' concatenate as empty text. Lines that do not apply therefore simply drop out of the
        ' fixed order: reverse block, subtotal, discount, taxes, gratuity, total.
        strFiscal &= strCartReverseItems & vbCrLf & strSubTotal & vbCrLf & strCartDiscounts & strCartTaxes & gratuity & strTotal & vbCrLf & vbCrLf

        strFiscal = strFiscal & esc.Value & "|cA" & "Total Items: " & amount & vbCrLf & vbCrLf

        If totDiscount > 0 Then
            ' The coupon heading is printed in a different style, and each title below it resets
            ' to normal printing.
            strCartCouponsUsed = esc.Value & "|bC" & esc.Value & "|uC" & "Coupons Used" & vbCrLf

            mSQL = "SELECT title FROM coupons_advanced WHERE coupon_id IN (SELECT coupon_id FROM orders_coupons WHERE order_id = " & orderID & " AND ticket_id = " & ticketID & ")"

            Try
                mConn = New MySql.Data.MySqlClient.MySqlConnection(mConnString)
                mConn.Open()
                mCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader
                Do While mReader.Read
                    strCartCouponsUsed = strCartCouponsUsed & esc.Value & "|N" & mReader.GetString(0) & vbCrLf
                Loop
                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()
            Catch ex As Exception
                mConn.Dispose()
                ErrorLog.AppEventLog(ex, mSQL)
            End Try

            strFiscal = strFiscal & strCartCouponsUsed & vbCrLf & vbCrLf
        End If

        strTerm = "Term: " & terminal
        ' The footer pairs the terminal name with the current date and time in general short
        ' format. It then adds the configured receiptLine text.
        strDate = Format(Now, "g")
        strFiscal &= MakePrintString(chars, strTerm, strDate) & vbCrLf & vbCrLf & selNewLine & vbCrLf & vbCrLf

        Return strFiscal
    End Function

End Class
