Option Explicit On

Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility
Imports MySqlX.XDevAPI.Relational

Partial Public Class Orders

    '***********************************************************************************************
    ' Object: CreatePayOutReceipt
    '
    ' Purpose: Creates the receipt for a pay in or pay out transaction that will print to the 
    '          register's receipt printer
    '
    ' Inputs: amount (decimal), type (string), terminal (string), manager ID (int), chars (int), notes (string)
    ' Returns: string containing the receipt text to print
    '
    ' Calls: mQuery.SelectString
    '
    ' Called by: Form Cash Register, method cmdPayOut_Click, method cmdPayIn_Click
    '
    '***********************************************************************************************
    Public Function CreatePayOutReceipt(ByVal amount As Decimal, ByVal type As String, ByVal terminal As String, ByVal managerID As Integer, ByVal chars As Integer, ByVal notes As String)
        ' Every printer control code here is ESC (Chr(27)) followed by a pipe sequence such as
        ' "|N" or "|cA". This one-character string supplies that ESC.
        Dim esc As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        esc.Value = Chr(27)

        Dim restaurant_name, restaurant_address, restaurant_address2, show_options, receiptLine As String
        Dim formatted_date As String
        Dim managerName As String
        Dim myText As String

        myText = ""

        ' MySQL CONCAT returns NULL if any part is NULL, so an empty address2, city, state or
        ' zipcode column blanks that whole printed line.
        mSQL = "SELECT restName, CONCAT(address1, ' ', address2) AS address1, CONCAT(city, ', ', state, ' ', zipcode) AS address2, show_options, receiptLine FROM settings_pos"
        'get restaurant's address information from the database
        restaurant_name = mQuery.SelectString(mSQL, 0)
        restaurant_address = mQuery.SelectString(mSQL, 1)
        restaurant_address2 = mQuery.SelectString(mSQL, 2)
        show_options = mQuery.SelectString(mSQL, 3)

        'Create string to hold receipt text and add the restaurant's address information to the top

        myText = esc.Value + "|cA" + esc.Value + "|bC" & restaurant_name & vbCrLf &
                 restaurant_address & vbCrLf & restaurant_address2 & vbCrLf & vbCrLf & esc.Value + "|4CPay In / Pay Out" & esc.Value & "|N" & vbCrLf & vbCrLf

        ' InStr returns 0 when the text is absent, which converts to False. The banner is added
        ' only when the connection string names the trainer database. The match is case-sensitive.
        If InStr(mConnString, "melratra_trainer") Then
            myText = myText & vbCrLf & esc.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N"
        End If

        mSQL = "SELECT AES_DECRYPT(fname,'" & My.Settings.aesKey & "') AS name FROM employees WHERE employee_id = '" & managerID & "'"
        managerName = mQuery.SelectString(mSQL, 0)

        ' "|N" resets the centred, bold heading style before the body lines.
        myText = myText & esc.Value + "|N" & "Amount: " & String.Format("{0:c}", amount) & vbCrLf & "Type: " & type & vbCrLf & "Authorized By: " & managerName & vbCrLf & "Notes: " & notes & vbCrLf & vbCrLf


        'print the terminal and the date
        Dim terminalString As String
        terminalString = "Terminal #: " & terminal
        ' "g" is the general short date and time pattern of the current culture, so the layout
        ' follows the register's regional settings.
        formatted_date = Format(Now, "g")
        ' chars is the printer's line width. MakePrintString uses it to place the terminal text
        ' and the date on one line.
        myText &= MakePrintString(chars, terminalString, formatted_date) & vbCrLf & vbCrLf & esc.Value & "|fP"

        Return myText

    End Function
    '***********************************************************************************************
    ' Object: CreateSlip
    '
    ' Purpose: Creates a receipt text that will print to the cc printer
    '
    ' Inputs: auth (string), transID (int), trackData (string), orderID (int), ticketID (int), total (int), copy (string)
    ' Returns: myText (string)
    '
    ' Called By:  OrderCardInfo.vb 
    '
    '***********************************************************************************************
    'Create a receipt for the credit card slips
    'Input: Payment Information from Heartland System. All cc transaction information, order information, ticket number, restaurant's address
    Public Function CreateSlip(ByVal auth As String, ByVal transID As Integer, ByVal trackData As String, ByVal orderID As Integer, ByVal ticketID As Integer, ByVal total As Integer, ByVal copy As String)
        Dim esc As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        esc.Value = Chr(27)
        Dim restaurant_name, restaurant_address, restaurant_address2, formatted_date As String
        Dim show_options, receiptLine As String
        Dim myText As String

        mSQL = "SELECT restName, CONCAT(address1, ' ', address2) AS address1, CONCAT(city, ', ', state, ' ', zipcode) AS address2, show_options, receiptLine FROM settings_pos"
        'get restaurant's address information from the database
        restaurant_name = mQuery.SelectString(mSQL, 0)
        restaurant_address = mQuery.SelectString(mSQL, 1)
        restaurant_address2 = mQuery.SelectString(mSQL, 2)
        show_options = mQuery.SelectString(mSQL, 3)
        receiptLine = mQuery.SelectString(mSQL, 4)

        'Create string to hold receipt text and add the restaurant's address information to the top
        myText = esc.Value + "|cA" & esc.Value + "|bC" & restaurant_name & vbCrLf & restaurant_address & vbCrLf & restaurant_address2 & vbCrLf & mQuery.GetSetting("restPhone") & vbCrLf & vbCrLf

        If InStr(mConnString, "melratra_trainer") Then
            myText = myText & vbCrLf & esc.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N"
        End If

        ' Track data is split on "^": the text between the first and second "^" is the cardholder
        ' name. If either "^" is missing, IndexOf gives -1 and Substring throws, so track text
        ' without both separators cannot produce a slip.
        Dim trackDataExpDate As String = trackData.Substring(trackData.IndexOf("^") + 1)
        Dim nameloc1 As String = trackDataExpDate.Substring(0, trackDataExpDate.IndexOf("^"))
        nameloc1 = nameloc1.Trim()
        ' The name field is read as LAST/FIRST and printed as "FIRST LAST". A name with no "/"
        ' makes Substring(0, -1) throw.
        Dim clientLName As String = nameloc1.Substring(0, nameloc1.IndexOf("/"))
        Dim clientFName As String = nameloc1.Substring(nameloc1.IndexOf("/") + 1)
        Dim cardholder As String = clientFName + " " + clientLName
        ' This takes the five characters at index 13 through 17, so trackData must be at least 18
        ' characters long. For example, if the text starts with a two-character start and format
        ' code followed by a 16-digit number, these are that number's last five digits.
        Dim cardnumEnd As String = trackData.Substring(13, 5)

        ' total is in cents: 1250 / 100 gives 12.5, and {0:c} prints it in the current culture's
        ' currency, such as $12.50. TIP and TOTAL are left blank for the cardholder to fill in by
        ' hand.
        myText = myText & esc.Value + "|N" & "Order Number: " & orderID & vbCrLf & "Ticket Number: " & ticketID & vbCrLf & "Cardholder: " & cardholder.ToUpper() & vbCrLf & "Card Number: XXXXXXXXXXX" & cardnumEnd _
                   & vbCrLf & "Trans ID: " & transID & vbCrLf & "Auth Code: " & auth & vbCrLf & vbCrLf & esc.Value + "|rA" & "SUBTOTAL: " & String.Format("{0:c}", CDec(total / 100)) & vbCrLf & vbCrLf + "TIP: ______________" & vbCrLf & vbCrLf + "TOTAL: ______________" & vbCrLf & vbCrLf _
                    + esc.Value + "|N" & "SIGNATURE: ______________________________" & vbCrLf & vbCrLf + esc.Value + "|cA" & copy & " COPY"
        ' Every slip in this class ends with the same "|fP" control code, which is sent after the
        ' copy label.
        myText = myText + esc.Value & "|fP"
        Return myText

    End Function

    ''' <summary>
    ''' Used for keyed card payments: the cardholder name and account number are passed in because
    ''' there is no track data to read them from.
    ''' </summary>
    Public Function CreateSlipManual(ByVal auth As String, ByVal transID As Integer, ByVal account As String, ByVal orderID As Integer, ByVal ticketID As Integer, ByVal total As Integer, ByVal copy As String, ByVal name As String)
        Dim esc As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        esc.Value = Chr(27)
        Dim restaurant_name, restaurant_address, restaurant_address2, formatted_date As String
        Dim show_options, receiptLine As String
        Dim myText As String

        mSQL = "SELECT restName, CONCAT(address1, ' ', address2) AS address1, CONCAT(city, ', ', state, ' ', zipcode) AS address2, show_options, receiptLine FROM settings_pos"
        'get restaurant's address information from the database
        restaurant_name = mQuery.SelectString(mSQL, 0)
        restaurant_address = mQuery.SelectString(mSQL, 1)
        restaurant_address2 = mQuery.SelectString(mSQL, 2)
        show_options = mQuery.SelectString(mSQL, 3)
        receiptLine = mQuery.SelectString(mSQL, 4)

        'Create string to hold receipt text and add the restaurant's address information to the top
        myText = esc.Value + "|cA" & esc.Value + "|bC" & restaurant_name & vbCrLf & restaurant_address & vbCrLf & restaurant_address2 & vbCrLf & mQuery.GetSetting("restPhone") & vbCrLf & vbCrLf

        If InStr(mConnString, "melratra_trainer") Then
            myText = myText & vbCrLf & esc.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N"
        End If

        ' This takes the five characters at index 10 through 14, so account must be at least 15
        ' characters long. Printed after the eleven X's, the card number shows 16 characters.
        Dim cardnumEnd As String = account.Substring(10, 5)

        myText = myText & esc.Value + "|N" & "Order Number: " & orderID & vbCrLf & "Ticket Number: " & ticketID & vbCrLf & "Cardholder: " & name.ToUpper() & vbCrLf & "Card Number: XXXXXXXXXXX" & cardnumEnd _
                   & vbCrLf & "Trans ID: " & transID & vbCrLf & "Auth Code: " & auth & vbCrLf & vbCrLf & esc.Value + "|rA" & "SUBTOTAL: " & String.Format("{0:c}", CDec(total / 100)) & vbCrLf & vbCrLf + "TIP: ______________" & vbCrLf & vbCrLf + "TOTAL: ______________" & vbCrLf & vbCrLf _
                    + esc.Value + "|N" & "SIGNATURE: ______________________________" & vbCrLf & vbCrLf + esc.Value + "|cA" & copy & " COPY"
        myText = myText + esc.Value & "|fP"
        Return myText


    End Function


    '***************************************************************************************
    '      Object:  CreateCancelReceipt
    '
    ' Purpose: Formats a receipt for a cancelled order. 
    '
    ' Inputs:  chars (int), orderID (int), invoiceID (string), stationID(int), stationName (string), terminal (string)
    ' Returns: myText (string)
    '
    '***************************************************************************************
    'Format a receipt for a cancelled order. 
    'Input: The maximum number of characters per line for the receipt printer (int)
    Public Function CreateCancelReceipt(ByVal chars As Integer, ByVal orderID As Integer, ByVal invoiceID As String, ByVal stationID As Integer, ByVal stationName As String, ByVal terminal As String)
        Dim esc As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        esc.Value = Chr(27)
        Dim restaurant_name, formatted_date As String
        Dim myText As String
        Dim dailyOrderNum As String
        mSQL = "SELECT restName, CONCAT(address1, ' ', address2) AS address1, CONCAT(city, ', ', state, ' ', zipcode) AS address2, show_options, receiptLine FROM settings_pos"
        'get restaurant's name from the database
        restaurant_name = mQuery.SelectString(mSQL, 0)


        'Create string to hold receipt text and add the restaurant's name to the top
        myText = esc.Value & "|cA" & esc.Value & "|bC" & restaurant_name & vbCrLf & "Station: " & stationName & vbCrLf & vbCrLf & "******CANCELLED ORDER******" & vbCrLf & vbCrLf

        If InStr(mConnString, "melratra_trainer") Then
            myText = myText & vbCrLf & esc.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N"
        End If

        ' If(invoiceID, "") turns Nothing into an empty string before escaping, so a missing
        ' invoice ID looks up an empty invoice_id.
        mSQL = "SELECT orderNum FROM orders WHERE invoice_id = '" & MySqlHelper.EscapeString(If(invoiceID, "")) & "'"
        ' When the invoice has no orderNum, the last two characters of the invoice ID stand in as
        ' the daily order number. For example, "104237" prints "37". An ID shorter than two
        ' characters prints whole.
        If mQuery.SelectString(mSQL, 0) <> "" Then
            dailyOrderNum = mQuery.SelectString(mSQL, 0)
        Else
            dailyOrderNum = Right(invoiceID, 2)
        End If
        myText = myText + esc.Value & "|N" & "Invoice #: " & invoiceID & vbCrLf & _
                 "Order #: " & esc.Value & "|bC" & esc.Value & "|4C" & dailyOrderNum & esc.Value & "|N" & vbCrLf & vbCrLf

        'print the terminal and the date
        Dim terminalString As String
        formatted_date = Format(Now, "g")
        myText &= esc.Value + "|N" & vbCrLf & vbCrLf & MakePrintString(chars, "Term: " & terminal, formatted_date)

        myText = myText & esc.Value + "|fP"

        Return myText

    End Function

    '***************************************************************************************
    ' Function Name: CreateDeleteItemSlip()
    ' Purpose: Prints the server name table number and item deleted from a kitchen
    ' Inputs: item name
    '           table number or invoice number based on where the order comes from
    ' 
    ' Returns:  the slip text
    '
    ' Called By: PostSale.vb
    '
    '****************************************************************************************
    Public Function CreateDeleteItemSlip(ByVal uniqueID As Integer, ByVal orderid As Integer, ByVal employeeID As Integer, Optional ByVal tableID As Integer = 0, Optional ByVal invoiceID As Integer = 0)

        Dim tableNum As String
        Dim employeeName As String
        Dim orderNum As String

        Dim esc As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        esc.Value = Chr(27)

        ' If either name fails to decrypt, CONCAT returns NULL and the server name is blank.
        mSQL = "SELECT CONCAT(AES_DECRYPT(fname,'" & My.Settings.aesKey & "'), ' ',AES_DECRYPT(lname,'" & My.Settings.aesKey & "')) AS name FROM employees WHERE employee_id = '" & employeeID & "'"
        employeeName = mQuery.SelectString(mSQL, 0)

        ' Create string to hold receipt text
        Dim myText As String

        If InStr(mConnString, "melratra_trainer") Then
            myText = myText & vbCrLf & esc.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & esc.Value & "|N"
        End If

        myText = myText & esc.Value & "|cA" & esc.Value & "|4C" & "!!! DELETED ITEM !!!" & vbCrLf & vbCrLf

            If tableID Then
                mSQL = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
                tableNum = "Table #: " & mQuery.SelectString(mSQL, 0) & vbCrLf & vbCrLf & "Server: " & employeeName & vbCrLf & vbCrLf
            ElseIf invoiceID Then
                mSQL = "SELECT orderNum FROM orders WHERE invoice_id = " & invoiceID
                If Not mQuery.SelectString(mSQL, 0) = "" Then
                    orderNum = mQuery.SelectString(mSQL, 0)
                Else
                    orderNum = Right(invoiceID, 2)
                End If
                tableNum = "Invoice ID: " & invoiceID & vbCrLf & "Order #: " & esc.Value + "|bC" & esc.Value + "|4C" & orderNum & esc.Value + "|N" & vbCrLf & vbCrLf & "Employee: " & employeeName & vbCrLf & vbCrLf
            Else
                tableNum = "Employee: " & employeeName & vbCrLf & vbCrLf
            End If

        myText = myText & tableNum
        Return myText

    End Function

End Class
