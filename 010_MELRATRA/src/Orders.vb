Imports System.Data.SqlClient

Partial Public Class Orders
#Region "Variables"
    Private mQuery As Query
    Private mCommand As SqlCommand
    Private mReader As SqlDataReader
    Private mConnString As String
    Private mConn As SqlConnection
    Private mError As String
    Private red As String = ""
    Private Time As New Time()
#End Region
#Region "Constructors"
    ''' <summary>
    ''' Keeps the connection string and builds from it both the SqlConnection that CloseOrder
    ''' replaces per call and the shared Query that runs most statements here.
    ''' </summary>
    Public Sub New(ByVal myConnString As String)
        MyBase.New()
        mConnString = myConnString
        mConn = New SqlConnection(mConnString)
        mQuery = New Query(mConnString)
    End Sub
#End Region
#Region "Functions"
    ''' <summary>
    ''' Draws random numbers in 0 to 9,999,999 until one is absent from orders_id. It then inserts
    ''' that number with the terminal and returns the highest order_id recorded for that terminal.
    ''' </summary>
    Public Function CreateOrderID(ByVal terminal As String)
        Dim sql, orderTerm As String
        Dim orderID As Integer
        Dim myRand As New Random
        Dim randomID As Integer = myRand.Next(0, 10000000)
        Dim quer As Query
        Dim unique As Boolean = True
        ' The loop runs while unique is True and stops once NumRows reports no row holding
        ' randomID, so the flag's meaning is inverted.
        Do Until unique = False
            Dim checkTerm As String = "SELECT null FROM orders_id WHERE random = " & randomID
            ' Each pass builds a fresh Query from Security.returnConnStr instead of using mQuery.
            quer = New Query(Security.returnConnStr(""))
            If quer.NumRows(checkTerm) = 0 Then
                unique = False
            Else
                randomID = myRand.Next(0, 10000000)
            End If
        Loop
        orderTerm = "INSERT INTO orders_id (terminal, random) VALUES ('" & terminal & "', '" & randomID & "')"
        mQuery.NonQuery(orderTerm)
        sql = "SELECT MAX(order_id) AS maximum FROM orders_id WHERE terminal = '" & terminal & "'"
        orderID = mQuery.SelectInteger(sql, 0)
        Return orderID
    End Function
    ''' <summary>
    ''' When the random_order_id setting is "Y" and the input parses as an integer, this maps an
    ''' internal order_id to its random number. For example, order 42 stored with random 5093
    ''' returns 5093. Otherwise, or when the lookup yields 0, the input comes back unchanged.
    ''' </summary>
    Public Function DisplayOrderID(ByVal orderID As String)
        Dim sql As String
        Dim iD As Integer
        Dim orderNum As Integer
        If mQuery.GetSetting("random_order_id", "settings_pos", False, "") = "Y" AndAlso Integer.TryParse(orderID, orderNum) Then
            sql = "SELECT random FROM orders_id WHERE order_id = " & orderNum
            iD = mQuery.SelectInteger(sql, 0)
            If iD <> 0 Then orderID = iD
        End If
        Return orderID
    End Function
    ''' <summary>
    ''' Reverses DisplayOrderID: under the same setting, a random number such as 5093 maps back to
    ''' order_id 42, and a failed lookup returns the input.
    ''' </summary>
    Public Function findOrderID(ByVal orderID As String)
        Dim sql As String
        Dim iD As Integer
        Dim randomNum As Integer
        If mQuery.GetSetting("random_order_id", "settings_pos", False, "") = "Y" AndAlso Integer.TryParse(orderID, randomNum) Then
            sql = "SELECT order_id FROM orders_id WHERE random = " & randomNum
            iD = mQuery.SelectInteger(sql, 0)
            If iD <> 0 Then orderID = iD
        End If
        Return orderID
    End Function
    ''' <summary>
    ''' Adds a row for the terminal and returns the highest unique_id stored for that terminal.
    ''' </summary>
    Public Function GetUniqueID(ByVal terminal As String)
        Dim sql As String
        Dim uniqueID As Integer
        sql = "INSERT INTO orders_unique (terminal) VALUES ('" & terminal & "')"
        mQuery.NonQuery(sql)
        sql = "SELECT MAX(unique_id) AS maximum FROM orders_unique WHERE terminal = '" & terminal & "'"
        uniqueID = mQuery.SelectInteger(sql, 0)
        Return uniqueID
    End Function
    ''' <summary>
    ''' Records the special_id and order pairing for the terminal, then returns the highest
    ''' special_uid for that terminal.
    ''' </summary>
    Public Function GetOrderSpecialID(ByVal terminal As String, ByVal orderID As Integer, ByVal specialID As Integer)
        Dim sqlSpec As String
        Dim specialUID As Integer
        sqlSpec = "INSERT INTO orders_special_id (special_id, order_id, terminal) VALUES ('" & specialID & "','" & orderID & "','" & terminal & "')"
        mQuery.NonQuery(sqlSpec)
        sqlSpec = "SELECT MAX(special_uid) AS maximum FROM orders_special_id WHERE terminal = '" & terminal & "'"
        specialUID = mQuery.SelectInteger(sqlSpec, 0)
        Return specialUID
    End Function
    ''' <summary>
    ''' Copies each open, non-modifier item (itemID &gt; 0) of one order ticket into sales_items,
    ''' together with its options total. Only after that does it mark the pending rows closed and
    ''' the ticket paid.
    ''' </summary>
    Public Sub CloseOrder(ByVal orderID As Integer, ByVal userID As Integer, ByVal ticketID As Integer, ByVal invoiceID As Integer)
        Dim sql As String
        Dim price As Decimal
        Dim saleTime As String
        'Get every item in the closed order that isn't a modifier
        sql = "SELECT itemID, price, quantity, unique_id, timestamp FROM pending_order WHERE id = '" & orderID & "' AND ticket = '" & ticketID & "' AND itemID > 0 AND status = 'O'"

        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()

            mCommand = New SqlCommand(sql, mConn)
            mReader = mCommand.ExecuteReader

            ' Reader columns by index are 0 itemID, 1 price, 2 quantity, 3 unique_id and 4
            ' timestamp, matching the SELECT order.
            While mReader.Read()
                'Get the total cost of the options connected to the item
                saleTime = Format(Now(), "yyyyMMddHHmmss")
                sql = "SELECT SUM(price) AS total FROM pending_options WHERE unique_id = '" & mReader.GetValue(3) & "'"
                price = mQuery.SelectDecimal(sql, 0)
                'Get the original item_id ref
                sql = "SELECT item_ref FROM menu_item_ref WHERE item_sold = '" & mReader.GetValue(0) & "'"

                ' When menu_item_ref maps the sold item to a nonzero ref, that ref is recorded.
                ' For example, sold item 17 with ref 5 is stored as item 5. Otherwise the sold
                ' itemID is kept.
                If mQuery.SelectInteger(sql, 0) <> 0 Then
                    sql = "INSERT INTO sales_items (date, item_id, qty, price, options, employee_id, invoice_id, timestamp_sold) VALUES ('" & saleTime & "','" & mQuery.SelectInteger(sql, 0) & "','" & mReader.GetValue(2) & "','" & mReader.GetDecimal(1) & "','" & price & "','" & userID & "'," & invoiceID & "," & mReader.GetValue(4) & ")"
                    ' An insert failure returns at once, so the status updates below never run and
                    ' the order's rows stay 'O'.
                    If Not mQuery.NonQuery(sql) Then Return
                Else
                    sql = "INSERT INTO sales_items (date, item_id, qty, price, options, employee_id, invoice_id, timestamp_sold) VALUES ('" & saleTime & "','" & mReader.GetValue(0) & "','" & mReader.GetValue(2) & "','" & mReader.GetDecimal(1) & "','" & price & "','" & userID & "'," & invoiceID & "," & mReader.GetValue(4) & ")"
                    If Not mQuery.NonQuery(sql) Then Return
                End If

            End While

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

        Catch Ex As SqlException
            ' A SqlException is logged and the method exits before any status update.
            mConn.Dispose()
            ErrorLog.AppEventLog(Ex, "")
            Return

        Finally
            ' Runs on normal exit and on both early returns, so the reader and connection are
            ' released either way.
            If mReader IsNot Nothing AndAlso Not mReader.IsClosed Then mReader.Close()
            mConn.Dispose()
        End Try
        ' These updates run only after every item has been copied, because changing the status
        ' earlier would hide rows from the 'O' filter above.
        sql = "UPDATE pending_order SET status = 'C', datetime_sold = CURRENT_TIMESTAMP, invoice_id = '" & invoiceID & "' WHERE id = '" & orderID & "' AND ticket = '" & ticketID & "'"
        mQuery.NonQuery(sql)
        ' Closes the options whose unique_id belongs to any item row of this order ticket,
        ' modifiers included.
        sql = "UPDATE pending_options SET status = 'C', invoice_id = '" & invoiceID & "' WHERE unique_id IN (SELECT unique_id FROM pending_order WHERE  id = '" & orderID & "' AND ticket = '" & ticketID & "')"
        mQuery.NonQuery(sql)
        'Update the ticket to paid.
        sql = "UPDATE orders_tickets SET paid = 'Y' WHERE order_id = " & orderID & " AND ticket = " & ticketID
        mQuery.NonQuery(sql)
    End Sub
    ''' <summary>
    ''' Follows the same pattern for invoices: insert a row for the terminal, then return the
    ''' highest invoice_id stored for it.
    ''' </summary>
    Public Function CreateInvoiceID(ByVal terminal As String)
        Dim sql As String
        Dim invoiceNum As Integer
        sql = "INSERT INTO orders_invoice (terminal) VALUES ('" & terminal & "')"
        mQuery.NonQuery(sql)
        sql = "SELECT MAX(invoice_id) AS invoice FROM orders_invoice WHERE terminal = '" & terminal & "'"
        invoiceNum = mQuery.SelectInteger(sql, 0)
        Return invoiceNum
    End Function
#End Region
End Class
