Imports System.IO
Imports System.Reflection
Imports Xunit
Imports MiraZo

' Payments at MiraZo's checkout, tips, refunds and the batch: cash, EBT and cards through the PCCharge
' stand-in (stubs/CardProcessor) or the card-payment queue, driven on MiraZo's own forms as a cashier does.
<Collection("HKCU\SOFTWARE\MELRATRA")>
Public Class CheckoutTests
    Private Shared databases As Integer
    Private ReadOnly q As MELRATRA.Query
    Private ReadOnly main As frmMain
    Private ReadOnly settings As Configuration.ApplicationSettingsBase

    Public Sub New()
        Dim dir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "pccharge")
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Environment.SetEnvironmentVariable("PCCHARGE_DIR", dir)
        ' MiraZo logs through GalleTia's ErrorLog, to logs\obtador.log under the current folder.
        Directory.CreateDirectory("logs")
        q = New MELRATRA.Query(PosDatabase.Create("checkout_tests" & Threading.Interlocked.Increment(databases)))
        Using splash As New frmSplash()
            splash.GetType().GetMethod("UpdateDatabase", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(splash, Nothing)
        End Using
        ' Ann, with an open till on register 1 of terminal 0001 whose drawer is "Drawer 1". credit_timeout is set
        ' because the script's default '0' is no valid timer interval (frmCredit_Charge could not open).
        For Each s As String In {"INSERT INTO employees (active, fname, lname) VALUES ('Y', ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Ann'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Lee'))",
                                 "INSERT INTO employees_passwords VALUES (1, ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', '1234'))",
                                 "INSERT INTO employees_privaledges (employee_id, cash_drawer, offline, all_tips, credit_unapplied) VALUES (1, 'Y', 'Y', 'Y', 'Y')",
                                 "UPDATE settings_pos SET accept_cash = 'Y', accept_ebt = 'Y', sale_cash = 'Y', credit = 'Y', accept_credit = 'Y', credit_timeout = '60000', refund_amount = '100'",
                                 "INSERT INTO settings_terminals (terminal, drawer1, station_printer) VALUES ('0001', 'Drawer 1', 'Receipt')",
                                 "INSERT INTO tills_register (terminal, register_id, employee_id, open_date, starting_funds, status) VALUES ('0001', 1, 1, '20261215080000', 100, 'O')",
                                 "INSERT INTO tills_register_users (till_id, user_id, active) VALUES (1, 1, 'Y')"}
            Assert.True(q.NonQuery(s), s)
        Next
        MiraZo.Settings.DownloadSettings(q.GetTerminalID("0001"))
        settings = CType(GetType(frmMain).Assembly.GetType("MiraZo.My.MySettings").GetProperty("Default", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(Nothing), Configuration.ApplicationSettingsBase)
        settings("terminal") = "0001"
        settings("pccharge_port") = "31419"
        settings("pccharge_user") = "User1"
        settings("credit_processor") = "PCCharge"
        FormDriver.Messages.Clear()
        main = New frmMain With {.formLogin = Login()}
        main._UserID = 1
        main._Method = "T"
    End Sub

    ''' <summary>A new order on terminal 0001 holding one line at the given price and tax code, of the given menu item (-1: a custom line).</summary>
    Private Shared Function NewOrder(ByVal price As Decimal, Optional ByVal taxcode As Integer = 0, Optional ByVal itemID As Integer = -1) As Integer
        Dim conn As String = MELRATRA.Security.returnConnStr("")
        Dim orderID As Integer = New MELRATRA.Orders(conn).CreateOrderID("0001")
        Call New MELRATRA.Cart(conn).AddCustomItem(orderID, price, New MELRATRA.Orders(conn).GetUniqueID("0001"), "0001", "Burger", 0, 0, 0, taxcode, 1, itemID)
        Return orderID
    End Function

    ''' <summary>The order checked out at frmCheckout with the given steps.</summary>
    Private Function Pay(ByVal orderID As Integer, ParamArray steps() As Action) As Integer
        Drive(New frmCheckout With {.formMain = main, ._OrderID = orderID, ._Chars = 42, ._Terminal = "0001", ._TicketID = 1}, steps)
        Return orderID
    End Function

    ''' <summary>A new order holding one untaxed line at the given price, checked out.</summary>
    Private Function Checkout(ByVal price As Decimal, ParamArray steps() As Action) As Integer
        Return Pay(NewOrder(price), steps)
    End Function

    <Fact>
    Public Sub EbtAndCashCheckoutGivesChangeAndOpensTheDrawer()
        ' The line is taxed 8% and EBT tax-free: 2.00 of EBT on 10.00 takes 2.00 / 10.00 of the 0.80 tax off.
        Assert.True(q.NonQuery("INSERT INTO menu_taxcodes (ebt_taxfree, reverse, taxrate) VALUES ('Y', 'N', 8)"))
        Dim change As String = Nothing
        Dim orderID As Integer = Pay(NewOrder(10D, 1), Key(Of frmCheckout)("txtInput", "2"), Press(Of frmCheckout)("btnEBT"), Key(Of frmCheckout)("txtInput", "20"), Press(Of frmCheckout)("btnCash"),
                                     Sub() change = Find(Of frmChange)("lblChange").Text, Press(Of frmChange)("btnOK"))

        Assert.Empty(FormDriver.Messages)
        Assert.Equal(Format(11.36D, "c"), change)
        Assert.Equal("8.64|2.00|10.64", q.SelectString("SELECT CONVERT(varchar(20), cash_paid) + '|' + CONVERT(varchar(20), ebt_paid) + '|' + CONVERT(varchar(20), grand_total) FROM orders WHERE order_id = " & orderID, 0))
        Assert.Equal("8.64|2.00", q.SelectString("SELECT CONVERT(varchar(20), SUM(cash_paid)) + '|' + CONVERT(varchar(20), SUM(ebt_paid)) FROM tills_register_trans WHERE order_id = " & orderID, 0))
        Assert.Equal(1, q.SelectInteger("SELECT COUNT(*) FROM printer_receipts WHERE type = 'D' AND printer_name = 'Drawer 1'", 0))
    End Sub

    <Fact>
    Public Sub EbtInTwoPartsTakesTheTaxOfBothOff()
        ' 1.00 of EBT twice on the 8% taxed, EBT tax-free 10.00 line takes 0.08 of tax off each time.
        Assert.True(q.NonQuery("INSERT INTO menu_taxcodes (ebt_taxfree, reverse, taxrate) VALUES ('Y', 'N', 8)"))
        Dim orderID As Integer = Pay(NewOrder(10D, 1), Key(Of frmCheckout)("txtInput", "1"), Press(Of frmCheckout)("btnEBT"), Key(Of frmCheckout)("txtInput", "1"), Press(Of frmCheckout)("btnEBT"),
                                     Key(Of frmCheckout)("txtInput", "20"), Press(Of frmCheckout)("btnCash"), Press(Of frmChange)("btnOK"))

        Assert.Empty(FormDriver.Messages)
        Assert.Equal("8.64|2.00|0.64|10.64", q.SelectString("SELECT CONVERT(varchar(20), cash_paid) + '|' + CONVERT(varchar(20), ebt_paid) + '|' + CONVERT(varchar(20), taxtotal) + '|' + CONVERT(varchar(20), grand_total) FROM orders WHERE order_id = " & orderID, 0))
    End Sub

    <Fact>
    Public Sub GiftcardPaidInTwoPartsCountsBoth()
        Assert.True(q.NonQuery("UPDATE settings_pos SET accept_giftcard = 'Y'"))
        Dim orderID As Integer = Checkout(20D, Key(Of frmCheckout)("txtInput", "10"), Press(Of frmCheckout)("btnGiftCard"), Key(Of frmCheckout)("txtInput", "10"), Press(Of frmCheckout)("btnGiftCard"),
                                          Press(Of frmChange)("btnOK"))

        Assert.Empty(FormDriver.Messages)
        Assert.Equal("0.00|20.00|20.00", q.SelectString("SELECT CONVERT(varchar(20), cash_paid) + '|' + CONVERT(varchar(20), giftcard_paid) + '|' + CONVERT(varchar(20), grand_total) FROM orders WHERE order_id = " & orderID, 0))
    End Sub

    ' Customer 4's VIP card earns 2 points for each whole 50.00 spent: 130.00 holds two, not three.
    <Fact>
    Public Sub VipCardEarnsPointsForEachWholeSpendCondition()
        For Each s As String In {"INSERT INTO customers (active) VALUES ('Y'), ('Y'), ('Y'), ('Y')", "UPDATE customers SET vip_card_id = 7 WHERE customer_id = 4",
                                 "INSERT INTO customers_vip_points_qualifier (type, points_received, points_condition, date) VALUES ('D', 2, 50, '20000101000000')"}
            Assert.True(q.NonQuery(s), s)
        Next
        main._CustID = 4
        Checkout(130D, Key(Of frmCheckout)("txtInput", "130"), Press(Of frmCheckout)("btnCash"), Press(Of frmChange)("btnOK"))

        Assert.Equal(4, q.SelectInteger("SELECT SUM(points) FROM customers_vip_points WHERE vip_card_id = 7", 0))
    End Sub

    ''' <summary>Opens the coupon panel from Checkout Functions, presses the coupon of the given title and takes the steps after.</summary>
    Private Shared Function Coupon(ByVal title As String, ParamArray after() As Action) As Action()
        Return {Press(Of frmCheckout)("Button4"), Press(Of frmCheckout)("Button33"),
                Sub() CType(Find(Of frmCheckout)("flwCoups").Controls.Cast(Of Control)().Single(Function(b) b.Text = title), Button).PerformClick()}.Concat(after).ToArray()
    End Function

    <Fact>
    Public Sub CouponsAtCheckoutTakeTheirDiscountOffTheBalance()
        ' A discountable 20.00 item; coupons 10% off, 5.00 off from 50.00 spent, and 1.00 off that may be used more than once.
        For Each s As String In {"INSERT INTO menu_items (discountable) VALUES ('Y')",
                                 "INSERT INTO coupons_advanced (title, type, type_variable, condition_coup, condition_variable, multiple, start_date, expiration_date) VALUES " &
                                 "('10% Off', 'P', '10', '', '', 'N', '20000101', '29991231'), ('Spend 50', 'A', '5', 'A', '50', 'N', '20000101', '29991231'), ('1.00 Off', 'A', '1', '', '', 'Y', '20000101', '29991231')",
                                 "INSERT INTO coupon_hours (coupon_id) SELECT coupon_id FROM coupons_advanced"}
            Assert.True(q.NonQuery(s), s)
        Next
        ' The balance shown, and the order's rows of the 10% and of the 1.00 coupon.
        Dim seen As New List(Of String), choices As String = Nothing
        Dim look As Action = Sub() seen.Add(Find(Of frmCheckout)("lblBalance").Text & "|" & q.NumRows("SELECT null FROM orders_coupons WHERE coupon_id = 1") & "|" & q.NumRows("SELECT null FROM orders_coupons WHERE coupon_id = 3"))
        Pay(NewOrder(20D, 0, 1), {Coupon("10% Off", Press(Of frmCheckout)("Button18"), look), Coupon("Spend 50", Press(Of frmCheckout)("Button18")), Coupon("1.00 Off", Press(Of frmCheckout)("Button18"), look),
                                  Coupon("1.00 Off", Sub() choices = String.Join("|", {"lblMessage", "btnYes", "btnNo"}.Select(Function(n) Find(Of frmConfirm)(n).Text)), Press(Of frmConfirm)("btnYes"), look),
                                  Coupon("1.00 Off", Press(Of frmConfirm)("btnNo"), look, CloseForm(Of frmCheckout)())}.SelectMany(Function(a) a).ToArray())

        Assert.Equal({"Minimum purchase has not been reached."}, FormDriver.Messages.ToArray())
        ' A used multiple-use coupon asks again; its Yes button adds another, its No button removes them.
        Assert.Equal("What would you like to do?|Add Additional|Remove Coupon", choices)
        ' 10% of 20.00; 1.00 and 10% of the 19.00 left; 1.00 more and 10% of 18.00; removing takes every coupon off.
        Assert.Equal({Format(18D, "c") & "|1|0", Format(17.1D, "c") & "|1|1", Format(16.2D, "c") & "|1|2", Format(20D, "c") & "|0|0"}, seen.ToArray())
    End Sub

    ''' <summary>The PCCharge stand-in's ledger: a line a transaction, its fields tab-separated.</summary>
    Private Shared Function Ledger() As String()
        Return File.ReadAllLines(Path.Combine(Environment.GetEnvironmentVariable("PCCHARGE_DIR"), "ledger.txt"))
    End Function

    ''' <summary>Chooses the card-payment queue (processor P1 on the payment-server stand-in) and puts the card (a good one unless given) in its reader.</summary>
    Private Sub OnThePaymentQueue(Optional ByVal card As String = PaymentTests.Good)
        PaymentTests.PointRegistry("payment_tests")
        Assert.True(q.NonQuery("INSERT INTO ocpp_servers (server_path, terminal) VALUES ('" & SqlStandIn.ServerName & "', 'P1')"))
        settings("credit_processor") = "OCPayment"
        PaymentTests.server.StandardInput.WriteLine(card)
    End Sub

    ''' <summary>Charges the amount on a card keyed in by hand at frmCredit_Charge (its last key press names the issuer).</summary>
    Private Shared Function Card(ByVal amount As String, ByVal number As String, ByVal expiry As String) As Action()
        Return {Key(Of frmCheckout)("txtInput", amount), Press(Of frmCheckout)("btnCredit"), Press(Of frmCredit_Charge)("Button1"),
                Key(Of frmCredit_Charge)("txtCard", number), Sub() GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Find(Of frmCredit_Charge)("txtCard"), {New KeyPressEventArgs(number.Last())}), Key(Of frmCredit_Charge)("txtExpDate", expiry), Key(Of frmCredit_Charge)("txtName", "ANN LEE"),
                Press(Of frmCredit_Charge)("Button27")}
    End Function

    <Fact>
    Public Sub CreditSaleApprovedRecordsTheProcessorsTransaction()
        ' With the terminal's tip_line_always off and Visa's tip line from 20.00, the 12.00 sale prints its guest copy alone, with no tip line.
        Assert.True(q.NonQuery("UPDATE settings_pos SET receipt_credit_merchant = '1', receipt_credit_guest = '1', tip_line_visa = '20'"))
        ' The sale is left unapplied by an order given up at checkout, and another order takes it from frmCredit_Unapplied.
        Checkout(20D, Card("12.00", "4111111111111111", "1230").Concat({CloseForm(Of frmCheckout)()}).ToArray())
        Dim orderID As Integer = Checkout(12D, Tap(Of frmCheckout)("Button26"), Key(Of frmPassword)("txtPassword", "1234"), Press(Of frmPassword)("btnOK"),
                                          Sub() CType(Find(Of frmCredit_Unapplied)("dgvCredit"), DataGridView).Rows(0).Selected = True, Press(Of frmCredit_Unapplied)("Button3"), Press(Of frmChange)("btnOK"))

        Assert.Empty(FormDriver.Messages)
        ' The processor's own record of the sale: TroutD, kind, result, last 4, amount, auth code.
        Dim sale() As String = Ledger().Single().Split(ControlChars.Tab)
        Assert.Equal({"SALE", "CAPTURED", "1111", "12.00"}, sale.Skip(1).Take(4).ToArray())
        Assert.Equal("12.00|A|Visa|" & sale(0) & "|" & sale(5), q.SelectString("SELECT CONVERT(varchar(20), amount) + '|' + approved + '|' + issuer + '|' + trans_id + '|' + auth_code FROM orders_credit", 0))
        Assert.Equal(12D, q.SelectDecimal("SELECT credit_paid FROM orders WHERE order_id = " & orderID, 0))
        Assert.Equal(1, q.NumRows("SELECT null FROM printer_receipts WHERE receipt LIKE '%COPY%'"))
        Assert.Equal(1, q.NumRows("SELECT null FROM printer_receipts WHERE receipt LIKE '%GUEST COPY%' AND receipt NOT LIKE '%TIP:%'"))
    End Sub

    <Fact>
    Public Sub CreditSlipBoxCentresAReceiptLineBetweenItsBorders()
        ' A 5-character line in the 40 places of the box leaves 35 spaces: 17 before it, 18 after.
        Assert.True(q.NonQuery("UPDATE settings_pos SET receipt_box = 'Y', receipt_credit_combined_merchant = '1'"))
        Assert.True(q.NonQuery("INSERT INTO receipt_lines (line_num, line_text) VALUES (1, 'Hello')"))
        Checkout(12D, Card("12.00", "4111111111111111", "1230").Concat({Press(Of frmChange)("btnOK")}).ToArray())
        Assert.Contains("*" & Space(17) & "Hello" & Space(18) & "*", q.SelectString("SELECT receipt FROM printer_receipts WHERE receipt LIKE '%MERCHANT COPY%'", 0))
    End Sub

    <Fact>
    Public Sub CreditSaleDeclinedForAnExpiredCardRecordsNoCharge()
        Dim orderID As Integer = Checkout(12D, Card("12.00", "4111111111111111", "0120").Concat({CloseForm(Of frmCheckout)()}).ToArray())

        Assert.Equal(0, q.NumRows("SELECT null FROM orders_credit WHERE order_id = " & orderID))
        Assert.Equal(0, q.NumRows("SELECT null FROM orders WHERE order_id = " & orderID))
    End Sub

    ''' <summary>A refund of the amount issued from the main screen, of the type at index in cmbType (Cash, Credit, Check, Giftcard); a card is keyed in by hand.</summary>
    Private Shared Function Refund(ByVal amount As String, ByVal type As Integer) As Action()
        Dim steps() As Action = {Tap(Of frmMain)("btnIssueRefund"), Key(Of frmMain)("txtAmount", amount), Key(Of frmMain)("txtReason", "Cold food"), Pick(Of frmMain)("cmbType", type),
                                 Tap(Of frmMain)("btnRefund"), Press(Of frmConfirm)("btnYes")}
        If type <> 1 Then Return steps
        Return steps.Concat({Tap(Of frmMain)("Button222"), Key(Of frmMain)("txtCard", "4111111111111111"), Key(Of frmMain)("txtExpDate", "1230"), Key(Of frmMain)("txtName", "ANN LEE"), Tap(Of frmMain)("Button220")}).ToArray()
    End Function

    <Fact>
    Public Sub RefundsFromTheMainScreenAreBookedUnderTheirTender()
        main.managerID = 1
        Drive(main, Refund("5", 1).Concat(Refund("4", 2)).Concat({CloseForm(Of frmMain)()}).ToArray())

        Assert.Equal({"The refund transaction has been processed."}, FormDriver.Messages.ToArray())
        Assert.Equal("CC|5.00|Cold food", q.SelectString("SELECT type + '|' + CONVERT(varchar(20), amount) + '|' + reason FROM refunds WHERE type = 'CC'", 0))
        Dim credit() As String = Ledger().Single().Split(ControlChars.Tab)
        Assert.Equal({"CREDIT", "CAPTURED", "1111", "5"}, credit.Skip(1).Take(4).ToArray())
        ' The card refund's row is marked 'R' with the amount refunded, as the batch report reads refunds.
        Assert.Equal("5.00|R|" & credit(0) & "|" & credit(5), q.SelectString("SELECT CONVERT(varchar(20), amount) + '|' + approved + '|' + trans_id + '|' + auth_code FROM orders_credit", 0))
        ' The check refund is booked as check in the till and in its refund order.
        For Each table As String In {"tills_register_trans", "orders"}
            Assert.Equal("-4.00|0.00", q.SelectString("SELECT CONVERT(varchar(20), check_paid) + '|' + CONVERT(varchar(20), giftcard_paid) FROM " & table & " WHERE check_paid <> 0 OR giftcard_paid <> 0", 0))
        Next
    End Sub

    <Fact>
    Public Sub CardRefundDeclinedOnThePaymentQueueIsNotBooked()
        ' The processor declines the refund to an expired card: its error is shown and nothing is booked.
        OnThePaymentQueue("4111111111111111 0120 J SMITH")
        main.managerID = 1
        Dim shown As String = Nothing
        Drive(main, Refund("5", 1).Take(6).Concat({Sub()
                                                        Dim box As Form = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.GetType().Name = "MessageBoxForm")
                                                        shown = box.Text
                                                        box.Close()
                                                    End Sub, CloseForm(Of frmMain)()}).ToArray())
        Assert.Equal("Error", shown)
        Assert.Equal(0, q.NumRows("SELECT null FROM refunds"))
        Assert.Equal(0, q.NumRows("SELECT null FROM tills_register_trans"))
    End Sub

    <Fact>
    Public Sub BatchSettlesTheApprovedSalesAndPrintsTheirTotals()
        Checkout(12D, Card("12.00", "4111111111111111", "1230").Concat({Press(Of frmChange)("btnOK")}).ToArray())
        ' A 2.00 tip on the sale, paid with the paycheck, and a 5.00 card refund.
        Assert.True(q.NonQuery("UPDATE orders_credit SET tip_added = 'Y', tip = 2"))
        main.managerID = 1
        Drive(main, Refund("5", 1).Concat({CloseForm(Of frmMain)()}).ToArray())
        Dim before As Integer = q.SelectInteger("SELECT MAX(receipt_id) FROM printer_receipts", 0)
        ' The script's default allow_batch 'N' (meant only after a possible duplicate) would refuse every batch.
        Assert.True(q.NonQuery("UPDATE settings_pos SET allow_batch = 'Y', tips_paycheck = 'Y'"))
        Drive(New frmBatch)

        Assert.Equal({"The refund transaction has been processed.", "Batch was successful! Settlement Accepted"}, FormDriver.Messages.ToArray())
        Assert.Equal(0, q.NumRows("SELECT null FROM orders_credit WHERE batched = 'N'"))
        Dim report As String = q.SelectString("SELECT receipt FROM printer_receipts WHERE receipt_id > " & before & " AND printer_name = 'Receipt'", 0)
        Assert.Matches("Visa # Transactions +1\r?\n", report)
        Assert.Matches("Refund # Transactions +1\r?\n", report)
        Assert.Matches("(?m)^Total +" & Text.RegularExpressions.Regex.Escape(Format(9D, "c")), report)
        Assert.Equal(2D, q.SelectDecimal("SELECT SUM(tip_amount) FROM employees_tips_paycheck WHERE employee_id = 1", 0))
    End Sub

    <Fact>
    Public Sub PreAuthThroughFrmCreditAuthIsCompletedAtCheckout()
        Assert.True(q.NonQuery("UPDATE settings_pos SET card_auth_amt = '20'"))
        Dim orderID As Integer = NewOrder(12D)
        main.orderID = orderID
        Drive(main, Sub() GetType(frmMain).GetMethod("AuthCard", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, Nothing),
              Key(Of frmCreditAuth)("txtCard", "4111111111111111"), Key(Of frmCreditAuth)("txtExpDate", "1230"), Key(Of frmCreditAuth)("txtName", "ANN LEE"),
              Press(Of frmCreditAuth)("btnAuthorize"), CloseForm(Of frmMain)())
        Dim auth() As String = Ledger().Single().Split(ControlChars.Tab)
        Assert.Equal({"PREAUTH", "APPROVED", "1111", "20"}, auth.Skip(1).Take(4).ToArray())
        Assert.Equal(auth(0), q.SelectString("SELECT CONVERT(varchar(20), trans_id) FROM orders_credit_auth WHERE order_id = " & orderID, 0))
        Assert.Equal("1111", q.SelectString("SELECT last4 FROM orders_credit_auth WHERE order_id = " & orderID, 0))

        ' The 12.00 due completes the held authorisation (a charge above the amount due is refused).
        Pay(orderID, Key(Of frmCheckout)("txtInput", "12.00"), Press(Of frmCheckout)("btnCredit"), Sub() CType(Find(Of frmCredit_Authed)("dgvCredit"), DataGridView).Rows(0).Selected = True,
            Press(Of frmCredit_Authed)("btnChargeSelected"), Press(Of frmChange)("btnOK"))
        Dim done() As String = Ledger().Last().Split(ControlChars.Tab)
        Assert.Equal({"POSTAUTH", "CAPTURED", "1111"}, done.Skip(1).Take(3).ToArray())
        Assert.Equal(12D, CDec(done(4)))
        Assert.Equal(12D, q.SelectDecimal("SELECT SUM(amount) FROM orders_credit WHERE order_id = " & orderID, 0))
    End Sub

    <Fact>
    Public Sub OfflineCreditTurnedOnFromTheControlPanelTakesCardsOffline()
        Drive(main, Tap(Of frmMain)("btnOffline"), Key(Of frmPassword)("txtPassword", "1234"), Press(Of frmPassword)("btnOK"),
              Press(Of frmOffline)("btnToggle"), Press(Of frmOffline)("Button7"), CloseForm(Of frmMain)())
        Assert.Equal({"Offline processing of transactions has been turned on."}, FormDriver.Messages.ToArray())
        Assert.Equal("Y", q.GetSetting("offline_credit", "settings_pos", False, ""))

        Dim orderID As Integer = Checkout(12D, Card("12.00", "4111111111111111", "1230").Concat({Press(Of frmChange)("btnOK")}).ToArray())
        Dim sale() As String = Ledger().Single().Split(ControlChars.Tab)
        Assert.Equal("OFFLINE", sale(5))
        Assert.Equal("Y|OFFLINE", q.SelectString("SELECT offline + '|' + auth_code FROM orders_credit WHERE order_id = " & orderID, 0))
    End Sub

    <Fact>
    Public Sub TipAddedFromTheControlPanelToAnApprovedSale()
        ' The ticket carries a 15% gratuity: 12.00 + 1.80 is charged to the card.
        Assert.True(q.NonQuery("UPDATE settings_pos SET tip_percentage_over = '25', gratuity_amt = '0.15'"))
        Dim orderID As Integer = NewOrder(12D)
        Assert.True(q.NonQuery("INSERT INTO orders_tickets (order_id, ticket, gratuity) VALUES (" & orderID & ", 1, 'Y')"))
        Pay(orderID, Card("13.80", "4111111111111111", "1230").Concat({Press(Of frmChange)("btnOK")}).ToArray())
        Assert.Equal("0.00|13.80|1.80", q.SelectString("SELECT CONVERT(varchar(20), cash_paid) + '|' + CONVERT(varchar(20), credit_paid) + '|' + CONVERT(varchar(20), tips) FROM orders WHERE order_id = " & orderID, 0))
        Drive(main, Tap(Of frmMain)("btnAddTips"), Sub() CType(Find(Of frmMain)("dgvUntipped"), DataGridView).Rows(0).Selected = True,
              Tap(Of frmMain)("btnAddTip"), Key(Of frmMain)("txtTipAmount", "2.00"), Tap(Of frmMain)("btnSumbitTip"), CloseForm(Of frmMain)())

        Assert.Equal({"The tip has been added to the transaction."}, FormDriver.Messages.ToArray())
        Dim lines() As String = Ledger()
        Dim tip() As String = lines.Last().Split(ControlChars.Tab)
        Assert.Equal({"GRATUITY", "GRATUITY ADDED"}, tip.Skip(1).Take(2).ToArray())
        Assert.Equal(2D, CDec(tip(4)))
        Assert.Equal("Y|2.00", q.SelectString("SELECT tip_added + '|' + CONVERT(varchar(20), tip) FROM orders_credit WHERE trans_id = " & lines.First().Split(ControlChars.Tab)(0), 0))
        ' The tip goes to Ann's open till, not to a personal bank.
        Assert.Equal(2D, q.SelectDecimal("SELECT SUM(credit_tips) FROM tills_register_trans WHERE till_id = 1", 0))
        Assert.Equal(0, q.NumRows("SELECT null FROM tills_employees"))
    End Sub

    <Fact>
    Public Sub PreAuthOnThePaymentQueueIsRecordedUnderItsCompletion()
        ' A card held on the queue (frmMain's card authorisation) and completed at checkout is recorded under the
        ' completion's transaction, the one a tip or a void must reach.
        OnThePaymentQueue()
        Assert.True(q.NonQuery("UPDATE settings_pos SET card_auth_amt = '20'"))
        main.orderID = NewOrder(12D)
        Assert.True(CBool(GetType(frmMain).GetMethod("AuthCard", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, Nothing)))
        Dim orderID As Integer = Pay(main.orderID, Key(Of frmCheckout)("txtInput", "12.00"), Press(Of frmCheckout)("btnCredit"), Sub() CType(Find(Of frmCredit_Authed)("dgvCredit"), DataGridView).Rows(0).Selected = True,
                                     Press(Of frmCredit_Authed)("btnChargeSelected"), Press(Of frmChange)("btnOK"))

        Assert.Empty(FormDriver.Messages)
        Assert.Matches("^12\.00\|A\|Visa\|P1\|\d+\|\d{6}$", q.SelectString("SELECT CONVERT(varchar(20), amount) + '|' + approved + '|' + issuer + '|' + ocpp_term + '|' + trans_id + '|' + auth_code FROM orders_credit WHERE order_id = " & orderID, 0))
        Assert.Equal(0, q.NumRows("SELECT null FROM orders_credit WHERE trans_id IN (SELECT trans_id FROM orders_credit_auth)"))
        Assert.Equal(12D, q.SelectDecimal("SELECT credit_paid FROM orders WHERE order_id = " & orderID, 0))
    End Sub

    <Fact>
    Public Sub OfflineSaleOnThePaymentQueueIsSentLaterFromTheControlPanel()
        Assert.True(q.NonQuery("UPDATE settings_pos SET offline_credit = 'Y'"))
        OnThePaymentQueue()
        Dim orderID As Integer = Checkout(9D, Key(Of frmCheckout)("txtInput", "9.00"), Press(Of frmCheckout)("btnCredit"), Press(Of frmChange)("btnOK"))
        Assert.Equal("Y|OFFLINE|N", q.SelectString("SELECT offline + '|' + auth_code + '|' + offline_processed FROM orders_credit WHERE order_id = " & orderID, 0))

        Drive(main, Tap(Of frmMain)("btnOffline"), Key(Of frmPassword)("txtPassword", "1234"), Press(Of frmPassword)("btnOK"),
              Press(Of frmOfflineTrans)("Button1"), Press(Of frmOfflineTrans)("btnDone"), CloseForm(Of frmMain)())
        Assert.Empty(FormDriver.Messages)
        Assert.Matches("^Y\|\d{6}$", q.SelectString("SELECT offline_processed + '|' + auth_code FROM orders_credit WHERE order_id = " & orderID, 0))
    End Sub
End Class
