Imports Xunit

''' <summary>
''' AlviNia against MariaDB, called as MiraZo calls it: hosted VIP (VIPCard) and online gift cards
''' (frmCheckout, frmGiftcardOnline_History).
''' </summary>
Public Class AlviNiaTests
    Implements IClassFixture(Of MariaDbServer)

    Private ReadOnly cs As String

    Public Sub New(ByVal db As MariaDbServer)
        cs = db.ConnString
    End Sub

    ' VIPCard.CreateCustomer, AddCard and CheckCard: the card finds its active customer, and no longer once inactive.
    <Fact>
    Public Sub HostedVipCustomerAddedAndFound()
        Dim q As New AlviNia.Query(cs)
        q.NonQuery("INSERT INTO customers (fname, lname, city) VALUES (AES_ENCRYPT('" & q.EscapeString("Ann") & "','ENCRYPTION_KEY'), AES_ENCRYPT('" & q.EscapeString("O'Neil") & "','ENCRYPTION_KEY'), 'Reno')")
        Dim custID As Integer = q.SelectInteger("SELECT MAX(customer_id) FROM customers", 0)
        q.NonQuery("INSERT INTO customers_vip (customer_id, card_num, percent_off) VALUES (" & custID & ", '" & q.EscapeString("7001") & "',0)")

        Dim checkCard As String = "SELECT customer_id FROM customers_vip WHERE card_num = '" & q.EscapeString(" 7001 ".Trim) & "' AND customer_id IN (SELECT customer_id FROM customers WHERE active = 'Y')"
        Assert.Equal(custID, q.SelectInteger(checkCard, 0))
        Assert.Equal("O'Neil", q.SelectString("SELECT AES_DECRYPT(fname,'ENCRYPTION_KEY'), AES_DECRYPT(lname,'ENCRYPTION_KEY') FROM customers WHERE customer_id = " & custID, 1))

        q.NonQuery("UPDATE customers SET active = 'N' WHERE customer_id = " & custID)
        Assert.Equal(0, q.SelectInteger(checkCard, 0))
    End Sub

    ' Sold, charged on an order (open until checkout closes it), balance and printed history.
    <Fact>
    Public Sub OnlineGiftcardSoldChargedAndBalanceRead()
        Dim q As New AlviNia.Query(cs)
        Dim cart As New AlviNia.Cart(cs)
        Dim transID As Integer = cart.GiftcardNew("6045123412349876", 50D, 3, 0, 0, 0)
        Dim gcID As Integer = q.SelectInteger("SELECT giftcard_id FROM giftcards_trans WHERE trans_id = " & transID, 0)
        Dim balance As String = "SELECT balance FROM giftcards WHERE giftcard_id = " & gcID

        cart.GiftcardAdd(gcID, -20D, 3, 0, 881)
        Assert.Equal(50D, q.SelectDecimal(balance, 0))

        q.NonQuery("UPDATE giftcards_trans SET status = 'C' WHERE giftcard_id = " & gcID & " AND unique_id = 881")
        cart.UpdateGiftcardBalance(gcID)
        Assert.Equal(30D, q.SelectDecimal(balance, 0))

        Dim history As String = CStr(New AlviNia.Orders(cs).CreateGiftcardHistory(gcID, ""))
        Assert.Contains("XXXXXXXXXXXX9876", history)
        Assert.Contains(Format(-20D, "c"), history)
    End Sub
End Class
