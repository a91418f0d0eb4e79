' Builds the full text of a temporary order receipt as one string, with ESC (character 27) control
' sequences mixed into it for the printer. CreateTempReceipt reads store settings, order flags,
' customer details, items and totals through mQuery, ShowReceiptItems and Cart, and appends each
' section to header in a fixed top-to-bottom order. It then copies header into footer and adds the
' terminal line, the closing text, notes and the repeated scheduled/paid banners. RandomNumber is
' separate: it returns a value from a single Random instance shared by all Orders objects.
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Security.Cryptography
Imports System.Math
Imports System.Web.Script.Serialization
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.Compatibility


Partial Public Class Orders

    ''' <summary>
    ''' Returns the receipt text without printing it; method is the one-letter order type code that
    ''' chooses both the order type block and the order number prefix, and addressID matters only
    ''' for delivery ("V").
    ''' </summary>
    Public Function CreateTempReceipt(ByVal orderID As Integer, ByVal terminal As String, ByVal method As String, ByVal customerID As Integer, Optional ByVal addressID As Integer = 0)
        Dim ct As Cart,
            rows As System.Data.DataTable,
            adp As System.Data.DataTable,
            numChars As Integer = mQuery.GetSettingNum("receipt_chars", "settings_pos"),
            itemCount As Integer,
            discount As String
        ' Holds the single ESC character that starts each printer control sequence below.
        Dim esc As New VB6.FixedLengthString(1)
        esc.Value = Chr(27)
        Dim spaces As Integer,
            spacesStr As String

        ' Print Header Information
        Dim sql As String = "SELECT restName, address1 + ' ' + address2, city + ', ' + state + ' ' + CONVERT(VARCHAR(5), zipcode), show_options, receiptLine FROM settings_pos",
            restName As String = mQuery.SelectString(sql, 0),
            address1 As String = mQuery.SelectString(sql, 1),
            address2 As String = mQuery.SelectString(sql, 2),
            subtotal As String,
            tax As String,
            total As String,
            options As String = mQuery.SelectString(sql, 3),
            receiptEnding As String = mQuery.SelectString(sql, 4)

        Dim str As String
        Dim strArr As String()

        ' Print restaurant name/address
        Dim header As String = ""
        ' The store name and address block is added only when print_address is exactly "Y";
        ' otherwise header starts out empty.
        If (mQuery.GetSetting("print_address", "settings_pos", False, "") = "Y") Then
            header = esc.Value & "|cA" & esc.Value & "|bC" & restName & vbCrLf & address1 & vbCrLf & address2 & vbCrLf & mQuery.GetSetting("restPhone", "settings_pos", False, "") & vbCrLf & vbCrLf
        End If

        ' Scheduled/paid order
        sql = "SELECT scheduled, paid FROM orders_pending WHERE id = " & orderID
        Dim scheduled As String,
            ordernum As String,
            paid As String,
            scheduledStr As String
        ' Column 0 is the scheduled flag; a scheduled order gets a banner plus its ready date and
        ' time.
        If (mQuery.SelectString(sql, 0) = "Y") Then

            ' Build the scheduled string
            scheduled = esc.Value & "|4C" & esc.Value & "|cA***** SCHEDULED ORDER *****" & vbCrLf

            sql = "SELECT ready_date FROM orders_pending WHERE id = " & orderID
            ' Slices the stored ready_date by character position: characters 5-6, 7-8, 1-4, 9-10
            ' and 11-12, so a twelve-character value "abcdwwxxyyzz" prints as "ww/xx/abcd yy:zz".
            Dim readyDate As String = Mid(mQuery.SelectString(sql, 0), 5, 2) & "/" & Mid(mQuery.SelectString(sql, 0), 7, 2) & "/" & Mid(mQuery.SelectString(sql, 0), 1, 4) & " " & Mid(mQuery.SelectString(sql, 0), 9, 2) & ":" & Mid(mQuery.SelectString(sql, 0), 11, 2)
            scheduledStr = scheduled & esc.Value & "|NReady Date/Time: " & readyDate & vbCrLf & vbCrLf
        Else
            scheduledStr = ""
        End If

        ' Mark if order is paid
        sql = "SELECT scheduled, paid FROM orders_pending WHERE id = " & orderID
        ' Column 1 of the same row is the paid flag; the PAID banner is appended to scheduledStr,
        ' so it also appears when the order is not scheduled.
        If (mQuery.SelectString(sql, 1) = "Y") Then
            scheduledStr += esc.Value & "|cA*** PAID ***" & vbCrLf & vbCrLf
        End If

        If terminal = "Online" Then
            header = header & esc.Value & "|cA" & esc.Value & "|4C**** ONLINE ORDER ****" & vbCrLf & vbCrLf
        End If

        ' scheduledStr is also added again near the end of the receipt, so these banners print at
        ' both the top and the bottom.
        header = header & scheduledStr & esc.Value & "|N"

        ' Set order type
        Dim orderType As String = "Take Out"
        Select Case (method)
            ' Takeout adds the customer name and phone, decrypted by the database from the
            ' customers row.
            Case "T"
                ' takeout, add name and phone
                sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) AS phone FROM customers WHERE customer_id = '" & customerID & "'"
                Dim cName As String = mQuery.SelectString(sql, 0),
                    cPhone As String = mQuery.SelectString(sql, 1)

                orderType = esc.Value & "|NTakeout Order" & vbCrLf & cName & vbCrLf & cPhone & vbCrLf & vbCrLf
            ' Delivery also needs the address row chosen by addressID, whose notes are used again
            ' for the driver instructions.
            Case "V"
                ' delivery, add name, phone, address
                Dim cName As String, cPhone As String, cAddress As String, cAddress2 As String
                sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) AS phone FROM customers WHERE customer_id = '" & customerID & "'"
                cName = mQuery.SelectString(sql, 0)
                cPhone = mQuery.SelectString(sql, 1)

                sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) FROM customers_addresses WHERE address_id = '" & addressID & "'"
                cAddress = mQuery.SelectString(sql, 0)
                cAddress2 = mQuery.SelectString(sql, 1)

                orderType = esc.Value & "|NDelivery Order" & vbCrLf & cName & vbCrLf & cPhone & vbCrLf & cAddress & vbCrLf & cAddress2 & vbCrLf & vbCrLf
            Case "D"
                orderType = esc.Value & "|NDine In Order" & vbCrLf & vbCrLf
            Case "F"
                orderType = "For Here"
            Case "G"
                orderType = "To Go Order"
            Case "U"
                orderType = "Drive Thru"
            ' For a bar order the tab's first name is added when one exists, so "Bar Order"
            ' becomes "Bar Order - " followed by that name.
            Case "B"
                orderType = "Bar Order"
                sql = "SELECT customer_fname FROM orders_tabs WHERE order_id = " & orderID
                If mQuery.SelectString(sql, 0) <> "" Then
                    orderType = orderType & " - " & mQuery.SelectString(sql, 0)
                End If
            ' Any other code, including "L", gets no order type text, although "L" still receives
            ' a prefix below.
            Case Else
                orderType = ""
        End Select

        ' Get the order number
        sql = "SELECT order_num FROM orders_pending WHERE id = " & orderID
        If mQuery.SelectString(sql, 0) <> "" Then
            ordernum = mQuery.SelectString(sql, 0)
        Else
            ' Without a stored order_num, the last two digits of the id are used: orderID 1234
            ' gives "34".
            ordernum = Right(orderID, 2)
        End If

        ' Get the prefix to add to the order num
        Select Case method
            ' The prefix groups the codes: a takeout order "T" with order number 34 prints as
            ' "T34", and dine-in and for-here orders share "F".
            Case "D", "F"
                ordernum = "F" & ordernum
            Case "T", "G"
                ordernum = "T" & ordernum
            Case "L"
                ordernum = "S" & ordernum
            Case "B"
                ordernum = "B" & ordernum
            Case "V"
                ordernum = "D" & ordernum
        End Select

        ' The order number is sent in two extra formatting sequences, and "|N" follows it before
        ' the line breaks.
        Dim printStr As String = MakePrintString(numChars, "Order #:", esc.Value & "|bC" & esc.Value & "|4C" & ordernum) & esc.Value & "|N" & vbCrLf & vbCrLf

        header = header & orderType & printStr & vbCrLf & vbCrLf

        ' Display the order id.
        header = header & esc.Value & "|NOrder ID: " & DisplayOrderID(orderID) & vbCrLf & vbCrLf

        ' If we're using the Trainer database
        If InStr(mConnString, "melratra_trainer") <> 0 Then
            ' The training banner depends only on the connection string containing
            ' melratra_trainer.
            header = header & vbCrLf & esc.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N"
        End If


        ' Print ordered items
        ShowReceiptItems(orderID, 0, header, itemCount, numChars)

        ' Show totals
        ct = New Cart(mConnString)
        ' rows and adp go in unset and are then passed to each totals call, so all three totals
        ' work from what LoadCart gives them.
        ct.LoadCart(rows, adp, orderID)
        subtotal = ct.GetSubTotal(orderID, rows, adp, 1, False)
        tax = ct.GetTaxTotal(orderID, rows, adp, 1)
        total = ct.GetGrandTotal(orderID, rows, adp, 1)

        ' Subtotal
        Dim subtotalStr As String = MakePrintString(numChars, "          Sub-total:", Format(CDec(subtotal), "c"))

        ' Tax
        Dim taxStr As String = MakePrintString(numChars, "          Tax:", Format(CDec(tax), "c"))

        ' Total
        Dim totalStr As String = MakePrintString(numChars, "          Total:", Format(CDec(total), "c"))


        ' Look for discount
        Dim disocuntStr = ""
        ' The discount line is added only for a positive amount and goes between the subtotal and
        ' the tax.
        If ct.getDiscount(orderID, 1) > 0 Then
            disocuntStr = MakePrintString(numChars, "     Discount:", String.Format("{0:c}", ct.getDiscount(orderID, 1))) & vbCrLf
        End If

        ' Add to receipt data
        header = header & vbCrLf & subtotalStr & vbCrLf & disocuntStr & taxStr & vbCrLf & totalStr & vbCrLf & vbCrLf

        ' Print total item count
        header = header & esc.Value & "|cATotal Items: " & itemCount & vbCrLf & vbCrLf

        ' footer begins as a copy of everything built so far, and from here on only footer is
        ' extended and returned.
        Dim footer As String = header,
        terminalStr As String = "Term: " & terminal,
        currDate As String = Format(Now, "g")

        ' Terminal name
        footer = footer & MakePrintString(numChars, terminalStr, currDate) & vbCrLf & vbCrLf & receiptEnding

        ' Add driver instructions
        If method = "V" Then
            ' Driver instructions come from the notes of the delivery address, so they are added
            ' only for method "V".
            sql = "SELECT notes FROM customers_addresses WHERE address_id = '" & addressID & "'"
            footer = footer & vbCrLf & vbCrLf & "Driver Instructions:" & vbCrLf & mQuery.SelectString(sql, 0)
        End If

        ' Add the order notes (if any)
        sql = "SELECT notes FROM orders WHERE order_id = " & orderID
        ' The order notes section is added only when the notes are not empty.
        If mQuery.SelectString(sql, 0) <> "" Then
            footer = footer & vbCrLf & vbCrLf & esc.Value & "|cA" & esc.Value & "|4C**** ORDER NOTES ****" & vbCrLf & esc.Value & "|N" & mQuery.SelectString(sql, 0)
        End If

        ' Add the footer to the print string
        footer = footer & vbCrLf & vbCrLf & vbCrLf & scheduledStr & vbCrLf

        Return footer
    End Function

    ''' <summary>
    ''' Shared by all Orders instances, so every call draws from one generator.
    ''' </summary>
    Private Shared ReadOnly SharedGenerator As New Random()

    Public Function RandomNumber(ByVal MaxNumber As Integer, Optional ByVal MinNumber As Integer = 0) As Integer
        'if passed incorrect arguments, swap them
        If (MinNumber > MaxNumber) Then
            ' Swapping makes the order of the arguments irrelevant: RandomNumber(3, 10) and
            ' RandomNumber(10, 3) both call Next(3, 10) and return 3 through 9, because the upper
            ' bound of Next is exclusive.
            Dim t As Integer = MinNumber
            MinNumber = MaxNumber
            MaxNumber = t
        End If

        ' Calls made close together continue the one generator's sequence.
        RandomNumber = SharedGenerator.Next(MinNumber, MaxNumber)
    End Function

End Class
