' Builds printer-ready receipt text for pay-in/pay-out transactions and cancelled orders,
' returning it rather than printing it. Each function reads the store name from settings_pos
' through mQuery.SelectString and can add a training-mode banner. It then appends the transaction
' details and a terminal and date-time line from MakePrintString. The output is plain text mixed
' with escape-prefixed formatting codes for the receipt printer.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Web.Script.Serialization
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class Orders

    Function CreatePayOutReceipt(ByVal amount As Decimal, ByVal type As String, ByVal terminal As String, ByVal managerID As Integer, ByVal chars As Integer, ByVal notes As String)

        ' Holds the single ESC character (0x1B) that starts every formatting code in the receipt.
        Dim esc As New VB6.FixedLengthString(1)
        Dim storeName, manager, header As String

        esc.Value = Chr(&H1B)
        ' SelectString takes a column index, so this query runs once for each column that is read.
        ' Only columns 0 through 3 are read here.
        Dim query = "SELECT restName, address1 + ' ' + address2, city + ', ' + state + ' ' + CONVERT(VARCHAR(5), zipcode), show_options, receiptLine FROM settings_pos"

        storeName = mQuery.SelectString(query, 0)
        Dim address1 As String = mQuery.SelectString(query, 1)
        Dim address2 As String = mQuery.SelectString(query, 2)
        Dim logoon As String = mQuery.SelectString(query, 3)

        header = esc.Value & "|cA" & esc.Value & "|bC" & storeName & vbNewLine & address1 & vbNewLine & address2 & vbNewLine & vbNewLine & esc.Value & "|4CPay In / Pay Out" & esc.Value & "|N" & vbNewLine & vbNewLine

        ' InStr returns the match position, and any nonzero position counts as True. So the banner
        ' appears whenever the connection string contains the trainer database name anywhere.
        If InStr(mConnString, "melratra_trainer") Then
            header = header & vbNewLine & esc.Value & "|cA" & "*** TRAINING MODE ***" & vbNewLine & vbNewLine & esc.Value & "|N"
        End If

        'Get Amount, Type, Notes, Managers who responsible for the transaction
        'Create Receipt with the ff. info, print it.

        query = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS name FROM employees WHERE employee_id = '" & managerID & "'"
        manager = mQuery.SelectString(query, 0)

        ' The "{0:c}" format uses the current culture's currency style, so 25.5 becomes "$25.50"
        ' under en-US.
        header = header & esc.Value & "|NAmount: " & String.Format("{0:c}", amount) & vbNewLine & _
                 "Type: " & type & vbNewLine & _
                 "Authorized By: " & manager & vbNewLine & _
                 "Notes: " & notes & vbNewLine & vbNewLine

        Dim term As String = "Terminal #: " & terminal
        Dim dt As String = Format(Now, "g")

        ' chars goes straight to MakePrintString together with the terminal label and the short
        ' date-time from Format(Now, "g"). The final code closes out the receipt.
        header = header & MakePrintString(chars, term, dt) & vbNewLine & vbNewLine & esc.Value & "|fP"

        Return header
    End Function

    Function CreateCancelReceipt(ByVal chars As Integer, ByVal orderID As Integer, ByVal invoiceID As String, ByVal stationID As Integer, ByVal stationName As String, ByVal terminal As String)
        Dim receiptOriginal As String
        Dim query As String
        Dim orderNumber As String
        Dim esc As New VB6.FixedLengthString(1)

        esc.Value = Chr(&H1B)

        query = "SELECT restName, address1 + ' ' + address2, city + ', ' + state + ' ' + CONVERT(VARCHAR(5), zipcode), show_options, receiptLine FROM settings_pos"

        Dim storeName = mQuery.SelectString(query, 0)

        receiptOriginal = esc.Value & "|cA" & esc.Value & "|bC" & storeName _
             & vbNewLine & "Station: " & stationName & vbNewLine & vbNewLine _
             & "******CANCELLED ORDER******" & vbNewLine & vbNewLine

        If InStr(mConnString, "melratra_trainer") Then
            receiptOriginal = receiptOriginal & vbNewLine & esc.Value & "|cA" & "*** TRAINING MODE ***" & vbNewLine & vbNewLine & esc.Value & "|N"
        End If

        ' Single quotes in the invoice ID are doubled so they stay inside the SQL string literal.
        query = "SELECT orderNum FROM orders WHERE invoice_id = '" & Replace(invoiceID, "'", "''") & "'"

        ' When a stored order number is found, the query runs a second time to fetch it. Otherwise
        ' the last two characters of the invoice ID are used, so "INV1042" gives "42".
        If mQuery.SelectString(query, 0) <> "" Then
            orderNumber = mQuery.SelectString(query, 0)
        Else
            orderNumber = Right(invoiceID, 2)
        End If

        receiptOriginal = receiptOriginal & esc.Value & "|N" & "Invoice #: " & invoiceID & vbNewLine & "Order #: " _
            & esc.Value & "|bC" & esc.Value & "|4C" & orderNumber & esc.Value & "|N" & vbNewLine & esc.Value _
            & "|N" & "Order ID: " & DisplayOrderID(orderID) & vbNewLine & vbNewLine

        Dim dateTime As String = Format(Now, "g")

        receiptOriginal &= esc.Value & "|N" & vbNewLine & vbNewLine & _
                           MakePrintString(chars, "Term: " & terminal, dateTime)

        ' Ends with the same closing code as the pay-out receipt.
        receiptOriginal = receiptOriginal & esc.Value & "|fP"

        Return receiptOriginal

    End Function

End Class
