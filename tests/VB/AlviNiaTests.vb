Imports Xunit
Imports MiraZo

''' <summary>
''' AlviNia against MariaDB, called as MiraZo calls it: hosted VIP (VIPCard) and online gift cards
''' (frmCheckout, frmGiftcardOnline_History).
''' </summary>
<Collection("HKCU\SOFTWARE\MELRATRA")>
Public Class AlviNiaTests
    Implements IClassFixture(Of MariaDbServer)

    ''' <summary>
    ''' Connection string of the MariaDB server shared by every test in this class; AlviNia classes
    ''' and the hosted VIP settings both point at it.
    ''' </summary>
    Private ReadOnly cs As String

    Public Sub New(ByVal db As MariaDbServer)
        cs = db.ConnString
    End Sub

    ' From frmMain's VIP button with hosted VIP on: frmVIPHosted_Swipe -> frmVIPHosted_Add makes customer 4's card
    ' through VIPCard on the remote database; the button again opens frmVIPHosted, whose points are added there.
    <Fact>
    Public Sub HostedVipCardCreatedAndPointsAdded()
        Dim q As New MELRATRA.Query(PosDatabase.Create("hosted_vip"))
        ' Wraps a literal in ENCRYPTBYPASSPHRASE so the POS database stores it encrypted, the way
        ' the forms read these columns back.
        Dim secret = Function(v As String) "ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', '" & v & "')"
        ' The password and privilege rows refer to employee 1, so the new active employee must
        ' receive that id; the hosted settings send VIPCard to this test's MariaDB port.
        For Each s As String In {"INSERT INTO employees (active) VALUES ('Y')", "INSERT INTO employees_passwords VALUES (1, " & secret("1234") & ")",
                                 "INSERT INTO employees_privaledges (employee_id, vip_points) VALUES (1, 'Y')", "INSERT INTO customers (fname) VALUES (NULL), (NULL), (" & secret("Ann") & ")",
                                 "UPDATE settings_vip SET hosted_vip = 'Y', hosted_server = " & secret("127.0.0.1;port=" & New MySql.Data.MySqlClient.MySqlConnectionStringBuilder(cs).Port) &
                                 ", hosted_user = " & secret("pos") & ", hosted_pass = " & secret("pos") & ", hosted_db = " & secret("remote") & ", hosted_location = '7'"}
            ' Passing the statement as the message shows which setup row failed.
            Assert.True(q.NonQuery(s), s)
        Next
        ' Cleared first so the assertion below sees only what this drive raised.
        FormDriver.Messages.Clear()
        ' Each step answers the next form in order, so reordering them stalls the drive; the 1234
        ' password belongs to the employee holding vip_points.
        FormDriver.Drive(New frmMain With {.formLogin = Login(), .customerID = 4}, Tap(Of frmMain)("btnVipCard"), Press(Of frmVIPHosted_Swipe)("Button3"), Press(Of frmConfirm)("btnYes"),
                         Key(Of frmVIPHosted_Add)("txtNumber", "7001"), Press(Of frmVIPHosted_Add)("btnAccept"), Tap(Of frmMain)("btnVipCard"), Press(Of frmVIPHosted)("Button2"),
                         Key(Of frmNumPad)("txtDisplay", "50"), Press(Of frmNumPad)("btnOK"), Key(Of frmPassword)("txtPassword", "1234"), Press(Of frmPassword)("btnOK"),
                         Press(Of frmVIPHosted)("Button1"), CloseForm(Of frmMain)())

        Assert.Equal({"The VIP Card has been added to the customer."}, FormDriver.Messages.ToArray())
        Dim r As New AlviNia.Query(cs)
        ' customers.vip_customer_id links local customer 4 to the customer row made on the remote
        ' database.
        Dim vipID As Integer = q.SelectInteger("SELECT vip_customer_id FROM customers WHERE customer_id = 4", 0)
        ' The first name is stored encrypted and read back with AES_DECRYPT, while the card number
        ' is stored as keyed.
        Assert.Equal("Ann|7001", r.SelectString("SELECT CONCAT(AES_DECRYPT(c.fname,'ENCRYPTION_KEY'), '|', v.card_num) FROM customers c, customers_vip v WHERE v.customer_id = c.customer_id AND c.customer_id = " & vipID, 0))
        ' 50 is the amount keyed on the number pad; 7 comes from hosted_location.
        Assert.Equal("50|7", r.SelectString("SELECT CONCAT(SUM(points), '|', MAX(location_id)) FROM customers_vip_points WHERE customer_id = " & vipID, 0))
    End Sub

    ' Checkout records each paid order of a VIP card holder through VIPCard.AddOrder, which awards the qualifiers'
    ' points: 2 points for each whole 50.00 spent (D), 3 points for each 2 orders (O).
    <Fact>
    Public Sub HostedVipOrdersEarnTheQualifiersPoints()
        Dim q As New MELRATRA.Query(PosDatabase.Create("hosted_vip_orders"))
        Dim secret = Function(v As String) "ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', '" & v & "')"
        Assert.True(q.NonQuery("UPDATE settings_vip SET hosted_vip = 'Y', hosted_server = " & secret("127.0.0.1;port=" & New MySql.Data.MySqlClient.MySqlConnectionStringBuilder(cs).Port) &
                               ", hosted_user = " & secret("pos") & ", hosted_pass = " & secret("pos") & ", hosted_db = " & secret("remote") & ", hosted_location = '7'"))
        Dim r As New AlviNia.Query(cs)
        ' Customer 900 exists only on the remote database, where VIPCard writes the points.
        Assert.True(r.NonQuery("INSERT INTO customers (customer_id) VALUES (900)"))
        Assert.True(r.NonQuery("INSERT INTO customers_vip_points_qualifiers (points_id, type, points_received, points_condition, date) VALUES (901, 'D', 2, 50, '20000101000000'), (902, 'O', 3, 2, '20000101000000')"))
        ' The qualifiers live on the shared remote database, so Finally removes them even when an
        ' assertion fails.
        Try
            Dim vip As New VIPCard(900)
            ' Totals add up to 202.00; the two 1.00 orders add no whole 50.00 but complete the
            ' second pair of orders.
            For Each total As Decimal In {130D, 70D, 1D, 1D}
                ' Invoice ids follow the order count, giving 901, 902, 903 and 904 in turn.
                Dim invoice As Integer = q.SelectInteger("SELECT COUNT(*) + 901 FROM orders", 0)
                Assert.True(q.NonQuery("INSERT INTO orders (invoice_id, order_id, ticket, grand_total) VALUES (" & invoice & ", " & invoice & ", 1, " & total & ")"))
                ' Points are awarded per order added, so the expected sums come from all four
                ' calls together.
                vip.AddOrder(invoice)
            Next

            ' 202.00 spent holds 4 whole 50.00 (8 points); 4 orders hold 2 pairs (6 points).
            Assert.Equal("8|6", r.SelectString("SELECT CONCAT(SUM(CASE WHEN points_id = 901 THEN points ELSE 0 END), '|', SUM(CASE WHEN points_id = 902 THEN points ELSE 0 END)) FROM customers_vip_points WHERE customer_id = 900", 0))
        Finally
            r.NonQuery("DELETE FROM customers_vip_points_qualifiers WHERE points_id IN (901, 902)")
        End Try
    End Sub

    ' A paid ticket whose line cannot be copied to sales_items (the table is not there) is left open and unpaid,
    ' not closed with its sale lost.
    <Fact>
    Public Sub CloseOrderLeavesTheTicketOpenWhenItsLinesAreNotCopiedToSales()
        ' No sales_items table is created, so copying the ticket's line to sales must fail.
        Dim q As New AlviNia.Query(cs)
        For Each s As String In {"CREATE TABLE pending_order (id INT, itemID INT, price DECIMAL(18,2), quantity DECIMAL(18,2), unique_id INT, ticket INT, status VARCHAR(1))",
                                 "CREATE TABLE pending_options (unique_id INT, price DECIMAL(18,2))", "CREATE TABLE orders_tickets (order_id INT, ticket INT, paid VARCHAR(1))",
                                 "INSERT INTO pending_order VALUES (88, 5, 9.5, 1, 601, 1, 'O')", "INSERT INTO orders_tickets VALUES (88, 1, 'N')"}
            Assert.True(q.NonQuery(s), s)
        Next
        Call New AlviNia.Orders(cs).CloseOrder(88, 1, 1, 7)
        ' "O|N" means the line is still open and the ticket still unpaid.
        Assert.Equal("O|N", q.SelectString("SELECT CONCAT(p.status, '|', t.paid) FROM pending_order p, orders_tickets t WHERE p.id = 88 AND t.order_id = 88", 0))
    End Sub

    ' Sold, charged on an order (open until checkout closes it), balance and printed history.
    <Fact>
    Public Sub OnlineGiftcardSoldChargedAndBalanceRead()
        Dim q As New AlviNia.Query(cs)
        Dim cart As New AlviNia.Cart(cs)
        ' Sells a new card holding 50.00 and returns its giftcards_trans id, from which the card
        ' id is looked up.
        Dim transID As Integer = cart.GiftcardNew("6045123412349876", 50D, 3, 0, 0, 0)
        Dim gcID As Integer = q.SelectInteger("SELECT giftcard_id FROM giftcards_trans WHERE trans_id = " & transID, 0)
        Dim balance As String = "SELECT balance FROM giftcards WHERE giftcard_id = " & gcID

        cart.GiftcardAdd(gcID, -20D, 3, 0, 881)
        ' The -20.00 charge is still open on its order, so the balance stays 50.00.
        Assert.Equal(50D, q.SelectDecimal(balance, 0))

        ' Marking the charge 'C' closes it; only then does recomputing the balance count it,
        ' giving 50.00 - 20.00 = 30.00.
        q.NonQuery("UPDATE giftcards_trans SET status = 'C' WHERE giftcard_id = " & gcID & " AND unique_id = 881")
        cart.UpdateGiftcardBalance(gcID)
        Assert.Equal(30D, q.SelectDecimal(balance, 0))

        Dim history As String = CStr(New AlviNia.Orders(cs).CreateGiftcardHistory(gcID, ""))
        ' The 16-digit number prints as twelve X characters followed by its last four digits.
        Assert.Contains("XXXXXXXXXXXX9876", history)
        ' Formatting with "c" uses the current culture, so the expectation matches however the
        ' history formats amounts.
        Assert.Contains(Format(-20D, "c"), history)
    End Sub
End Class
