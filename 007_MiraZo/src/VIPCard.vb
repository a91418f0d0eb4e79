' Keeps a VIP loyalty customer in a hosted MySQL database in step with the point-of-sale database.
' It loads the customer's profile and point balances, records cards, points and orders, and awards
' points from per-item values and qualifier rules. The hosted database is reached through mQuery
' and the POS database through mQueryPOS. vipCustID is the state every method shares, so a
' customer has to be set by the id constructor, LoadVIP, CheckCard or CreateCustomer before the
' insert methods run. Point balances are kept in memory and adjusted by AddPoints and UsePoints
' without re-reading the database.
Imports MySql.Data.MySqlClient
Imports AlviNia
Imports MELRATRA
Imports System.Data.SqlClient

Public Class VIPCard
    Private mSQL As String
    ''' <summary>
    ''' Field initializers run in declaration order, so mQueryPOS must stay above mConnString, which
    ''' reads its settings through it.
    ''' </summary>
    Private mQueryPOS As MELRATRA.Query = New MELRATRA.Query(MELRATRA.Security.returnConnStr)
    ''' <summary>
    ''' The hosted server, user, password and database name all come from the settings_vip group in
    ''' the POS database.
    ''' </summary>
    Private mConnString As String = "server=" & mQueryPOS.GetSetting("hosted_server", "settings_vip", True) & ";" & _
                                    "username=" & mQueryPOS.GetSetting("hosted_user", "settings_vip", True) & ";" & _
                                    "password=" & mQueryPOS.GetSetting("hosted_pass", "settings_vip", True) & ";" & _
                                    "database=" & mQueryPOS.GetSetting("hosted_db", "settings_vip", True)
    ''' <summary>
    ''' Runs every hosted-database statement in the class and depends on mConnString being built
    ''' first.
    ''' </summary>
    Private mQuery As AlviNia.Query = New AlviNia.Query(mConnString)
    ''' <summary>
    ''' Written into every points and order row this class inserts.
    ''' </summary>
    Private locationID As Integer = mQueryPOS.GetSettingNum("hosted_location", "settings_vip")

    ''' <summary>
    ''' The hosted customers.customer_id; 0 means no customer is set.
    ''' </summary>
    Private vipCustID As Integer
    Private cardNum As String
    Private fName, lName, email, phone As String
    Private address1, address2, city, state, zipcode As String
    Private pointsTotal, pointsUsed, pointsAvailable As Integer

    ''' <summary>
    ''' The Integer field is converted implicitly to String, so 42 is returned as "42".
    ''' </summary>
    Public ReadOnly Property _CustID() As String
        Get
            Return vipCustID
        End Get
    End Property

    Public ReadOnly Property _fName() As String
        Get
            Return fName
        End Get
    End Property

    Public ReadOnly Property _lName() As String
        Get
            Return lName
        End Get
    End Property

    Public ReadOnly Property _email() As String
        Get
            Return email
        End Get
    End Property

    Public ReadOnly Property _phone() As String
        Get
            Return phone
        End Get
    End Property

    Public ReadOnly Property _address1() As String
        Get
            Return address1
        End Get
    End Property

    Public ReadOnly Property _address2() As String
        Get
            Return address2
        End Get
    End Property

    Public ReadOnly Property _city() As String
        Get
            Return city
        End Get
    End Property

    Public ReadOnly Property _state() As String
        Get
            Return state
        End Get
    End Property

    Public ReadOnly Property _zipcode() As String
        Get
            Return zipcode
        End Get
    End Property

    ''' <summary>
    ''' The point properties also convert their Integer fields to String.
    ''' </summary>
    Public ReadOnly Property _pointsTotal() As String
        Get
            Return pointsTotal
        End Get
    End Property

    Public ReadOnly Property _pointsUsed() As String
        Get
            Return pointsUsed
        End Get
    End Property

    Public ReadOnly Property _pointsAvailable() As String
        Get
            Return pointsAvailable
        End Get
    End Property

    ''' <summary>
    ''' Leaves vipCustID at 0 until CheckCard, CreateCustomer or LoadVIP sets it.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal mVipCustID As Integer)
        vipCustID = mVipCustID
        LoadVIP(vipCustID)
    End Sub

    ''' <summary>
    ''' Runs the same SELECT once per column index. Names, email, phone and address lines are
    ''' decrypted in SQL, while city, state and zipcode are stored unencrypted. Available points are
    ''' earned minus used: 120 earned and 45 used gives 75. Nothing is assigned to the function
    ''' result, so it returns 0.
    ''' </summary>
    Public Function LoadVIP(ByVal vipCustID As Integer) As Integer
        Me.vipCustID = vipCustID

        mSQL = "SELECT AES_DECRYPT(fname,'ENCRYPTION_KEY'), AES_DECRYPT(lname,'ENCRYPTION_KEY'), AES_DECRYPT(email,'ENCRYPTION_KEY'), AES_DECRYPT(phone,'ENCRYPTION_KEY'), AES_DECRYPT(address1,'ENCRYPTION_KEY'), AES_DECRYPT(address2,'ENCRYPTION_KEY'), city, state, zipcode FROM customers WHERE customer_id = " & vipCustID
        fName = mQuery.SelectString(mSQL, 0)
        lName = mQuery.SelectString(mSQL, 1)
        email = mQuery.SelectString(mSQL, 2)
        phone = mQuery.SelectString(mSQL, 3)
        address1 = mQuery.SelectString(mSQL, 4)
        address2 = mQuery.SelectString(mSQL, 5)
        city = mQuery.SelectString(mSQL, 6)
        state = mQuery.SelectString(mSQL, 7)
        zipcode = mQuery.SelectString(mSQL, 8)

        mSQL = "SELECT SUM(points) FROM customers_vip_points WHERE customer_id = " & vipCustID
        pointsTotal = mQuery.SelectInteger(mSQL, 0)

        mSQL = "SELECT SUM(points) FROM customers_vip_points_used WHERE customer_id = " & vipCustID
        pointsUsed = mQuery.SelectInteger(mSQL, 0)

        pointsAvailable = pointsTotal - pointsUsed
    End Function

    ''' <summary>
    ''' The card number is trimmed and matched only when its customer is active ('Y'). Only
    ''' vipCustID is reset on entry, so a miss returns 0 while the other fields keep their earlier
    ''' values.
    ''' </summary>
    Public Function CheckCard(ByVal cardNum As String) As Integer
        vipCustID = 0

        mSQL = "SELECT customer_id FROM customers_vip WHERE card_num = '" & mQuery.EscapeString(cardNum.Trim) & "' AND customer_id IN (SELECT customer_id FROM customers WHERE active = 'Y')"
        vipCustID = mQuery.SelectInteger(mSQL, 0)

        If vipCustID <> 0 Then
            LoadVIP(vipCustID)
        End If

        Return vipCustID
    End Function

    ''' <summary>
    ''' Mirrors the loaded VIP customer into the POS database, linked by vip_customer_id, and
    ''' returns the POS customer id. It copies the fields filled by LoadVIP, so those must be loaded
    ''' first. When a link already exists, nothing is written.
    ''' </summary>
    Public Function CheckCustomer() As Integer
        Dim custID As Integer = 0

        mSQL = "SELECT customer_id FROM customers WHERE vip_customer_id = " & vipCustID
        custID = mQueryPOS.SelectInteger(mSQL, 0)

        If custID = 0 Then
            ' Name, phone and email are encrypted by passphrase on the POS side, and regdate is
            ' stored as yyyyMMddHHmmss text.
            mSQL = "INSERT INTO customers (fname, lname, phone, email, regdate, vip_customer_id) VALUES (ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQueryPOS.EscapeString(fName) & "'),ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQueryPOS.EscapeString(lName) & "'),ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQueryPOS.EscapeString(phone) & "'),ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQueryPOS.EscapeString(email) & "'),'" & Format(Now, "yyyyMMddHHmmss") & "'," & vipCustID & ")"
            mQueryPOS.NonQuery(mSQL)

            ' The INSERT does not return the new id, so it is selected again through
            ' vip_customer_id before the address row can reference it.
            mSQL = "SELECT customer_id FROM customers WHERE vip_customer_id = " & vipCustID
            custID = mQueryPOS.SelectInteger(mSQL, 0)

            mSQL = "INSERT INTO customers_addresses (customer_id, address1, address2, city, state, zipcode, phone) VALUES (" & custID & ",ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQueryPOS.EscapeString(address1) & "'),ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQueryPOS.EscapeString(address2) & "'),'" & mQueryPOS.EscapeString(city) & "','" & mQueryPOS.EscapeString(state) & "','" & mQueryPOS.EscapeString(zipcode) & "',ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & mQueryPOS.EscapeString(phone) & "'))"
            mQueryPOS.NonQuery(mSQL)
        End If

        Return custID
    End Function

    ''' <summary>
    ''' Inserts into the hosted customers table with the same column encryption that LoadVIP
    ''' decrypts. It then makes the new id the current customer and reloads, so the fields and point
    ''' sums show the stored row.
    ''' </summary>
    Public Function CreateCustomer(ByVal custFName As String, ByVal custLName As String, ByVal custEmail As String, ByVal custPhone As String, ByVal custAddress1 As String, ByVal custAddress2 As String, ByVal custCity As String, ByVal custState As String, ByVal custZipcode As String) As Integer
        mSQL = "INSERT INTO customers (fname, lname, email, phone, address1, address2, city, state, zipcode) VALUES (AES_ENCRYPT('" & mQuery.EscapeString(custFName) & "','ENCRYPTION_KEY'), AES_ENCRYPT('" & mQuery.EscapeString(custLName) & "','ENCRYPTION_KEY'), AES_ENCRYPT('" & mQuery.EscapeString(custEmail) & "','ENCRYPTION_KEY'), AES_ENCRYPT('" & mQuery.EscapeString(custPhone) & "','ENCRYPTION_KEY'), AES_ENCRYPT('" & mQuery.EscapeString(custAddress1) & "','ENCRYPTION_KEY'), AES_ENCRYPT('" & mQuery.EscapeString(custAddress2) & "','ENCRYPTION_KEY'), '" & mQuery.EscapeString(custCity) & "', '" & mQuery.EscapeString(custState) & "', '" & mQuery.EscapeString(custZipcode) & "')"

        ' The customer_id is the one this insert generated.
        mSQL = mSQL & "; SELECT LAST_INSERT_ID()"
        vipCustID = mQuery.SelectInteger(mSQL, 0)

        LoadVIP(vipCustID)
        Return vipCustID
    End Function

    ''' <summary>
    ''' Ties the card to the current vipCustID. percent_off defaults to 0, and the new card's id is
    ''' returned.
    ''' </summary>
    Public Function AddCard(ByVal cardNum As String, Optional ByVal percentOff As Integer = 0) As Integer
        Dim vipCardID As Integer

        mSQL = "INSERT INTO customers_vip (customer_id, card_num, percent_off) VALUES (" & vipCustID & ", '" & mQuery.EscapeString(cardNum) & "'," & percentOff & ")"

        ' The vip_card_id is the one this insert generated.
        mSQL = mSQL & "; SELECT LAST_INSERT_ID()"
        vipCardID = mQuery.SelectInteger(mSQL, 0)

        Return vipCardID
    End Function

    ''' <summary>
    ''' The delete is keyed on vip_card_id alone and does not check vipCustID.
    ''' </summary>
    Public Sub DeleteCard(ByVal vipCardID As Integer)
        mSQL = "DELETE FROM customers_vip WHERE vip_card_id = " & vipCardID
        mQuery.NonQuery(mSQL)
    End Sub

    ''' <summary>
    ''' Adds one ledger row and adjusts the in-memory totals to match, so the balances stay current
    ''' without a LoadVIP call.
    ''' </summary>
    Public Sub AddPoints(ByVal points As Integer, ByVal points_id As Integer, ByVal orderID As Integer)
        Dim mDate As String = Format(Now, "yyyyMMddHHmmss")

        mSQL = "INSERT INTO customers_vip_points (customer_id, points, date, points_id, order_id, location_id) VALUES (" & vipCustID & ", " & points & ", '" & mDate & "', " & points_id & ", " & orderID & ", " & locationID & ")"
        mQuery.NonQuery(mSQL)

        pointsTotal = pointsTotal + points
        pointsAvailable = pointsAvailable + points
    End Sub

    ''' <summary>
    ''' No balance check is made: with 30 available, using 50 leaves pointsAvailable at -20.
    ''' </summary>
    Public Sub UsePoints(ByVal points As Integer, ByVal coupon_id As Integer, ByVal orderID As Integer)
        Dim mDate As String = Format(Now, "yyyyMMddHHmmss")

        mSQL = "INSERT INTO customers_vip_points_used (customer_id, points, date, coupon_id, order_id, location_id) VALUES (" & vipCustID & ", " & points & ", '" & mDate & "', " & coupon_id & ", " & orderID & ", " & locationID & ")"
        mQuery.NonQuery(mSQL)

        pointsUsed = pointsUsed + points
        pointsAvailable = pointsAvailable - points
    End Sub

    ''' <summary>
    ''' Stores the order in the hosted database, then awards item points, then awards qualifier
    ''' points. Each stage is inside its own Try, so a failure in item points still lets the
    ''' qualifier pass run.
    ''' </summary>
    Public Sub AddOrder(ByVal invoiceID As Integer)
        Dim mDate As String = Format(Now, "yyyyMMddHHmmss")
        Dim total As Decimal
        Dim orderID, ticket As Integer
        Dim conn1 As MySqlConnection
        Dim conn2 As SqlConnection

        ' The POS order is found by invoice, and its total, id and ticket are read by three runs
        ' of one query.
        mSQL = "SELECT grand_total, order_id, ticket FROM orders WHERE invoice_id = " & invoiceID
        total = mQueryPOS.SelectDecimal(mSQL, 0)
        orderID = mQueryPOS.SelectInteger(mSQL, 1)
        ticket = mQueryPOS.SelectInteger(mSQL, 2)

        ' This row is inserted before the qualifier pass, so the order counts and spend totals
        ' below already include this order.
        mSQL = "INSERT INTO customers_vip_orders (customer_id, invoice_id, date, location_id, total) VALUES (" & vipCustID & ",'" & invoiceID & "','" & mDate & "'," & locationID & "," & total & ")"
        mQuery.NonQuery(mSQL)

        ' Only items whose menu entry has non-zero vip_points are read. They come through a
        ' separate SQL Server connection built from My.Settings.
        mSQL = "SELECT itemID, quantity FROM pending_order WHERE id = " & orderID & " AND ticket = " & ticket & " AND itemID IN (SELECT item_id FROM menu_items WHERE vip_points <> 0)"

        Try
            conn2 = New SqlClient.SqlConnection("server=" & My.Settings.server & ";uid=" & My.Settings.username & ";pwd=" & My.Settings.password & ";database=" & My.Settings.database)
            conn2.Open()

            Dim cmd2 As New SqlCommand(mSQL, conn2)
            Dim reader2 As SqlDataReader = cmd2.ExecuteReader
            Dim itemPoints As Integer

            ' Each item earns its quantity times its vip_points, rounded by Convert.ToInt32 to the
            ' nearest integer with ties to even. Quantity 3 at 5 points gives 15, and quantity 1.5
            ' at 5 points gives 7.5, which becomes 8. mSQL is overwritten here, so a logged error
            ' shows the last item query.
            Do While reader2.Read
                mSQL = "SELECT vip_points FROM menu_items WHERE item_id = " & reader2.GetValue(0)
                itemPoints = Convert.ToInt32(reader2.GetDecimal(1) * mQueryPOS.SelectInteger(mSQL, 0))

                ' Item points use points_id -1. The qualifier checks below count only rows whose
                ' points_id equals a qualifier's own id.
                AddPoints(itemPoints, -1, orderID)
            Loop
            reader2.Close()
            cmd2.Dispose()
            conn2.Close()
            conn2.Dispose()
        Catch ex As Exception
            AppEventLog(ex, mSQL)
            If conn2 IsNot Nothing Then conn2.Dispose()
        End Try

        Dim points_type As String
        Dim points_qtyPer As Integer
        Dim points_amount, points_pointsReceived As Decimal

        ' Every qualifier row is read: 0 type, 1 points per award, 2 condition, 3 start date and 4
        ' points_id.
        mSQL = "SELECT type, points_received, points_condition, date, points_id FROM customers_vip_points_qualifiers"

        Try
            ' reader1 stays open on its own connection while the loop sends further statements
            ' through mQuery and AddPoints.
            conn1 = New MySqlConnection(mConnString)
            conn1.Open()

            Dim cmd1 As New MySqlCommand(mSQL, conn1)
            Dim reader1 As MySqlDataReader = cmd1.ExecuteReader

            Do While reader1.Read
                points_type = reader1.GetString(0)
                Select Case points_type
                    Case "O"
                        'get total number of orders since the qualifier's date
                        mSQL = "SELECT COUNT(*) FROM customers_vip_orders WHERE customer_id = " & vipCustID & " AND date > " & reader1.GetString(3)
                        points_qtyPer = mQuery.SelectInteger(mSQL, 0)
                        'minus points already cashed in
                        mSQL = "SELECT COUNT(*) FROM customers_vip_points WHERE customer_id = " & vipCustID & " AND points_id = " & reader1.GetValue(4)
                        ' Awards already recorded under this qualifier, times its condition, are
                        ' taken off the count. Condition 5, 12 orders, 1 award recorded: 12 - 5 =
                        ' 7, which is still at least 5, so it awards again.
                        points_qtyPer = points_qtyPer - (mQuery.SelectInteger(mSQL, 0) * reader1.GetValue(2))

                        ' A type O qualifier awards its flat points at most once per call to
                        ' AddOrder.
                        If points_qtyPer >= reader1.GetValue(2) Then
                            AddPoints(reader1.GetValue(1), reader1.GetValue(4), orderID)
                        End If
                    Case "D"
                        'get total amount since the qualifier's date
                        mSQL = "SELECT SUM(total) FROM customers_vip_orders WHERE customer_id = " & vipCustID & " AND date > " & reader1.GetString(3)
                        points_amount = mQuery.SelectDecimal(mSQL, 0)
                        'minus points already cashed in
                        mSQL = "SELECT SUM(points) FROM customers_vip_points WHERE customer_id = " & vipCustID & " AND points_id = " & reader1.GetValue(4)
                        ' Points already recorded under this qualifier, divided by the points per
                        ' threshold and times the condition, are treated as spend already used up.
                        points_pointsReceived = mQuery.SelectInteger(mSQL, 0) / reader1.GetValue(1) * reader1.GetValue(2)
                        points_amount = points_amount - points_pointsReceived

                        If points_amount >= reader1.GetValue(2) Then
                            ' Only whole thresholds count: condition 50, spend
                            ' 180, 1 point recorded gives 130 / 50 = 2.6, so mPoints is 2.
                            Dim mPoints As Integer = Fix(points_amount / reader1.GetValue(2))
                            ' Each whole threshold earns the qualifier's points: 2 thresholds at
                            ' 10 points each records 20. Qualifier types other than O and D award
                            ' nothing.
                            AddPoints(reader1.GetValue(1) * mPoints, reader1.GetValue(4), orderID)
                        End If
                End Select
            Loop
            reader1.Close()
            cmd1.Dispose()
            conn1.Close()
            conn1.Dispose()
        Catch ex As Exception
            AppEventLog(ex, mSQL)
            If conn1 IsNot Nothing Then conn1.Dispose()
        End Try
    End Sub
End Class

''' <summary>
''' A Sub-shaped delegate that takes one Object argument and is visible only within this assembly.
''' </summary>
Friend Delegate Sub FunctionCall(ByVal param As Object)
