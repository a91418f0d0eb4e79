Imports Xunit
Imports MiraZo

''' <summary>
''' An online order left by the ordering site in the remote MySQL database (MariaDB), picked up by
''' frmLogin's online-orders timer (its worker's OnlineOrderCheck) into the local pending orders.
''' </summary>
<Collection("HKCU\SOFTWARE\MELRATRA")>
Public Class OnlineOrderTests
    Implements IClassFixture(Of MariaDbServer)

    Private ReadOnly cs As String

    Public Sub New(ByVal db As MariaDbServer)
        cs = db.ConnString
    End Sub

    <Fact>
    Public Sub OnlineOrderPickedUpIntoPendingOrders()
        Dim q As New MELRATRA.Query(PosDatabase.Create("online_orders"))
        Using splash As New frmSplash()
            splash.GetType().GetMethod("UpdateDatabase", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(splash, Nothing)
        End Using
        ' The site's server is reached on the fixture's port, given with the server setting.
        Dim port As UInteger = New MySql.Data.MySqlClient.MySqlConnectionStringBuilder(cs).Port
        For Each s As String In {"UPDATE settings_online SET online_active = 'Y', terminal = '0001', db_server = '127.0.0.1;port=" & port & "', db_username = 'pos', db_password = 'pos', db_database = 'remote', db_custdb = 'remote'",
                                 "UPDATE settings_pos SET print_address = 'Y', restName = 'Corner Cafe'",
                                 "INSERT INTO menu_menus (menu_name) VALUES ('Mains')",
                                 "INSERT INTO menu_items (item_name, item_price, menu_id) VALUES ('Burger', 9.50, 1)"}
            Assert.True(q.NonQuery(s), s)
        Next
        Dim r As New AlviNia.Query(cs)
        For Each s As String In {"INSERT INTO customers (userID, fname, lname, email, phone, regdate) VALUES (77, AES_ENCRYPT('Ann','PASSPHRASE_PLACEHOLDER'), AES_ENCRYPT('Lee','PASSPHRASE_PLACEHOLDER'), AES_ENCRYPT('a@b.c','PASSPHRASE_PLACEHOLDER'), AES_ENCRYPT('5550100','PASSPHRASE_PLACEHOLDER'), '20261215080000')",
                                 "INSERT INTO customers_addresses (address_id, customer_id, address1, city, state, zipcode, phone) VALUES (5, 77, AES_ENCRYPT('1 Main St','PASSPHRASE_PLACEHOLDER'), 'Reno', 'NV', '89501', AES_ENCRYPT('5550100','PASSPHRASE_PLACEHOLDER'))",
                                 "INSERT INTO orders_pending (id, method, paid, ready_date, customer_id, address_id) VALUES (900, 'P', 'N', '20261215090000', 77, 5)",
                                 "INSERT INTO online_order (id, terminal, itemID, quantity, special_id) VALUES (900, 'Online', 1, 2, 0)"}
            Assert.True(r.NonQuery(s), s)
        Next
        CType(GetType(frmLogin).Assembly.GetType("MiraZo.My.MySettings").GetProperty("Default", Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(Nothing), Configuration.ApplicationSettingsBase)("terminal") = "0001"
        FormDriver.ResetLogin()

        GetType(frmLogin).GetMethod("OnlineOrderCheck", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(FormDriver.Login(), Nothing)

        Dim orderID As Integer = q.SelectInteger("SELECT id FROM orders_pending WHERE online = 'Y' AND terminal = 'Online'", 0)
        Assert.NotEqual(0, orderID)
        ' Printed by the same pass (PrintOnline), which moves it from ready to printed.
        Assert.Equal("P", q.SelectString("SELECT status FROM orders_pending WHERE id = " & orderID, 0))
        Assert.Equal("Burger|2", q.SelectString("SELECT item_name + '|' + CONVERT(varchar(10), CONVERT(int, quantity)) FROM pending_order WHERE id = " & orderID, 0))
        ' Its receipt totals the two burgers.
        Dim receipt As String = q.SelectString("SELECT receipt FROM printer_receipts WHERE receipt LIKE '%Sub-total%'", 0)
        Assert.Matches("Sub-total: +" & Text.RegularExpressions.Regex.Escape(Format(19D, "c")), receipt)
        Assert.Matches("  Total: +" & Text.RegularExpressions.Regex.Escape(Format(19D, "c")), receipt)
        ' Unpaid, the order has no invoice yet: its stored receipt is filed under none (0), not another invoice.
        Assert.Equal("0", q.SelectString("SELECT STRING_AGG(CONVERT(varchar(20), invoice_id), '|') FROM orders_receipts", 0))
        ' Under print_address the restaurant's header heads it, above the online banner.
        Assert.Matches("Corner Cafe(.|\n)*ONLINE ORDER", receipt)
        Assert.Equal("Ann", q.SelectString("SELECT CONVERT(varchar(20), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', fname)) FROM customers WHERE online_id = 77", 0))
        Assert.Equal("C|C", r.SelectString("SELECT CONCAT(p.status, '|', o.status) FROM orders_pending p, online_order o WHERE o.id = p.id", 0))
    End Sub
End Class
