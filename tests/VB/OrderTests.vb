Imports System.Configuration
Imports System.Reflection
Imports Xunit
Imports MiraZo

' frmMain's order jobs, driven as a user drives them: the test clicks frmMain's buttons (through
' their Click handlers) against a database made from the schema script, upgraded by frmSplash's
' own migration, with a one-item menu entered through SQL. Dialogs that a click opens are answered
' from a timer: frmDialog is closed (its message recorded), other dialogs get the queued button presses.
<Collection("HKCU\SOFTWARE\MELRATRA")>
Public Class OrderTests
    ''' <summary>
    ''' Text of every frmDialog the timer closed, in order, plus the message of any exception from a
    ''' failed press. Tests compare it whole, so a test that expects a second message clears it
    ''' first.
    ''' </summary>
    Private ReadOnly messages As New List(Of String)
    ''' <summary>
    ''' Names or "control=value" entries to press in the dialogs a click opens. They are consumed
    ''' one per timer tick in first-in order, and any left unused stay queued.
    ''' </summary>
    Private ReadOnly answers As New Queue(Of String)
    Private ReadOnly q As MELRATRA.Query
    Private ReadOnly main As frmMain
    ''' <summary>
    ''' The application's My.Settings default instance, reached by reflection. It is a single shared
    ''' object, so a value a test writes here stays for later tests unless restored.
    ''' </summary>
    Private ReadOnly settings As ApplicationSettingsBase
    ''' <summary>
    ''' Shared counter giving each instance its own database name. xUnit creates an instance per
    ''' test, so it goes up by one per test.
    ''' </summary>
    Private Shared created As Integer

    Public Sub New()
        IO.Directory.CreateDirectory("logs") ' ErrorLog writes logs\obtador.log here
        ' A database of its own per test: the stand-in keeps a used one open.
        created += 1
        ' For example, the third test run gets mirazo_order_tests3, created from
        ' PosDatabase.Script.
        Dim db As String = "mirazo_order_tests" & created
        Dim cs As String = SqlStandIn.CreateDatabase(db, PosDatabase.Script)
        Dim reader As New MELRATRA.RegistryReader()
        ' Connection values for this test's database are written through RegistryReader before any
        ' form is built. The class's xUnit Collection keeps the tests sharing that registry key
        ' from running in parallel.
        For Each kv As String() In {({"server", SqlStandIn.ServerName}), ({"database", db}), ({"uid", "sa"}), ({"pwd", "standin"}), ({"terminal", "0001"})}
            reader.SetValue(kv(0), kv(1))
        Next
        q = New MELRATRA.Query(cs)
        Using splash As New frmSplash()
            ' frmSplash's private UpdateDatabase is invoked by reflection, so the schema is
            ' upgraded by the start-up migration before any seed row goes in.
            splash.GetType().GetMethod("UpdateDatabase", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(splash, Nothing)
        End Using
        ' Seeds employees 1 and 2, with a password for 2 that tests type as four btn2 presses. It
        ' also adds terminal 0001 printing every order type to Kitchen, an 8% taxcode, one
        ' category, menu and item (Burger at 10.00), and Cheese at 1.00 with a modifier price of
        ' 0.50. Ids follow insert order, which is what btnCat1, btnMenu1 and btnOptions1 reach.
        For Each sql As String In {
            "INSERT INTO employees (active, fname, lname) VALUES ('Y', ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','Ann'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','Server'))",
            "INSERT INTO employees (active, fname, lname) VALUES ('Y', ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','Dan'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','Driver'))",
            "INSERT INTO settings_terminals (terminal, station_dinein, station_takeout, station_delivery, station_bartab, num_printers, printer1_dinein, printer1_takeout, printer1_delivery, printer1_bar) VALUES ('0001', 'Y', 'Y', 'Y', 'Y', '1', 'Kitchen', 'Kitchen', 'Kitchen', 'Kitchen')",
            "UPDATE settings_pos SET bank_takeout = 'Y', bank_delivery = 'Y', bank_dinein = 'Y', bank_bar = 'Y', station1 = 'Kitchen', station1_active = 'Y'",
            "INSERT INTO customers (fname, lname, phone) VALUES (ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','Pat'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','Pickup'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','5550100'))",
            "INSERT INTO employees_passwords (employee_id, password) VALUES (2, ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','2222'))",
            "INSERT INTO menu_taxcodes (taxcode_name, taxrate, selectable, reverse) VALUES ('Sales', 8, 'N', 'N')",
            "INSERT INTO menu_modifiers (modifier_abb, modifier_name) VALUES ('XTRA', 'Extra')",
            "INSERT INTO menu_category (cat_name, color, hasdinein, hastakeout, hasdelivery, hasbar, hastable, page, slot) VALUES ('Food', 'Blue', 'Y', 'Y', 'Y', 'Y', 'Y', 1, 0)",
            "INSERT INTO menu_menus (cat_id, active, color, hasdinein, hastakeout, hasdelivery, hasbar, hastable, menu_name, slot, sub_items, unavailable, pos_image) VALUES (1, 'Y', 'Blue', 'Y', 'Y', 'Y', 'Y', 'Y', 'Burger', 0, 'N', 'N', 'N')",
            "INSERT INTO menu_items (menu_id, active, item_name, item_price, taxable, printer) VALUES (1, 'Y', 'Burger', 10.00, '1', 1)",
            "INSERT INTO menu_optionsets (optionset_name, type, has_dinein, has_takeout, has_delivery, has_bar, has_table) VALUES ('Toppings', 'O', 'Y', 'Y', 'Y', 'Y', 'Y')",
            "INSERT INTO menu_item2optionset (item_id, optionset_id) VALUES (1, 1)",
            "INSERT INTO menu_options (optionset_id, option_name, option_price, hasmod1, mod1) VALUES (1, 'Cheese', 1.00, 'Y', 0.50)"}
            ' Each seed statement must succeed; the failing SQL becomes the assertion message.
            Assert.True(q.NonQuery(sql), sql)
        Next
        settings = CType(GetType(frmMain).Assembly.GetType("MiraZo.My.MySettings").GetProperty("Default", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(Nothing), ApplicationSettingsBase)
        ' The terminal setting must match the seeded settings_terminals row. DownloadSettings
        ' loads that terminal's settings by id before frmMain exists, so the form sees the seeded
        ' stations and printers.
        settings("terminal") = "0001"
        MiraZo.Settings.DownloadSettings(q.GetTerminalID("0001"))
        main = New frmMain()
        ' User 1 acts in every test, so comps and tabs below record employee 1.
        main._UserID = 1
        ' The login form's default instance, which frmMain itself themes through.
        Dim forms As Object = GetType(frmMain).Assembly.GetType("MiraZo.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        main.formLogin = CType(forms.GetType().GetProperty("frmLogin").GetValue(forms), frmLogin)
        ' Show runs inside Run so any dialog the form opens while loading is answered by the timer
        ' instead of blocking the constructor.
        Run(Sub() main.Show())
    End Sub

    ''' <summary>Runs the action with the dialog answering timer going, then closes any leftovers.</summary>
    Private Sub Run(ByVal action As Action)
        ' A Windows Forms timer ticks on the UI thread, and a modal dialog's loop keeps pumping
        ' those ticks, so dialogs opened during a click are answered while the click is still
        ' running. pending stops a second answer being posted before the first has run.
        Dim t As New Timer With {.Interval = 30}, pending As Boolean = False
        AddHandler t.Tick, Sub()
                               ' The open forms are copied to a list, so closing one during the
                               ' tick does not change the collection being read.
                               Dim open As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
                               Dim d As frmDialog = open.OfType(Of frmDialog)().FirstOrDefault()
                               ' A frmDialog is handled first and ends the tick. Its lblMessage
                               ' text is recorded before it is closed.
                               If d IsNot Nothing Then
                                   messages.Add(d.Controls.Find("lblMessage", True)(0).Text)
                                   d.Close()
                                   Return
                               End If
                               ' OpenForms lists forms in the order they opened, so the last modal
                               ' one other than main is the topmost dialog.
                               Dim top As Form = open.LastOrDefault(Function(f) f IsNot main AndAlso f.Modal)
                               If top IsNot Nothing AndAlso answers.Count > 0 AndAlso Not pending Then ' one answer at a time: the next goes to the form the last one opened
                                   Dim name As String = answers.Dequeue()
                                   pending = True
                                   ' BeginInvoke posts the press to run after this tick returns.
                                   ' If the press opens another modal dialog, it blocks inside
                                   ' that posted call while the timer keeps ticking to answer the
                                   ' new one.
                                   top.BeginInvoke(New Action(Sub()
                                                                  ' pending is cleared before pressing, so when this
                                                                  ' press opens a dialog the next tick may answer it.
                                                                  pending = False
                                                                  Try
                                                                      Press(top, name)
                                                                  Catch ex As Exception ' recorded, and the dialogs closed, so the test fails rather than hangs
                                                                      messages.Add(ex.GetBaseException().Message)
                                                                      answers.Clear()
                                                                      ' Closing the open modal forms newest-first unwinds
                                                                      ' each nested ShowDialog, so the action returns and
                                                                      ' the assertions run.
                                                                      open.Where(Function(f) f IsNot main AndAlso f.Modal).Reverse().ToList().ForEach(Sub(f) f.Close())
                                                                  End Try
                                                              End Sub))
                               End If
                           End Sub
        t.Start()
        Try
            action()
        Finally
            ' The timer goes away as soon as the action returns. Answers not used stay in the
            ' queue for the next Click.
            t.Dispose()
        End Try
    End Sub

    Private Shared Sub Press(ByVal f As Form, ByVal name As String)
        If name.Contains("=") Then ' "control=value" picks value in a list, ticks a grid's first column, or types it
            Dim c As Control = f.Controls.Find(name.Split("="c)(0), True)(0)
            ' The text after the first '=' is the value.
            Dim v As String = name.Split("="c)(1)
            If TypeOf c Is ComboBox Then
                ' The value must equal an item in the list; for example, cmbComp=50% picks the 50%
                ' entry.
                CType(c, ComboBox).SelectedItem = v
            ElseIf TypeOf c Is DataGridView Then
                ' Every row's first cell gets the value; for example, dgvDelivery=1 ticks each
                ' row's check column.
                For Each r As DataGridViewRow In CType(c, DataGridView).Rows
                    r.Cells(0).Value = v
                Next
            Else
                ' Any other control gets the text typed in, for example txtInput2=2.
                c.Text = v
            End If
            Return
        End If
        Dim found As Control() = f.Controls.Find(name, True)
        If found.Length > 0 AndAlso TypeOf found(0) Is DataGridView Then CType(found(0), DataGridView).Rows(0).Selected = True : Return ' a grid's name picks its first row
        ' A button made at run time has no name: it is found by its first line of text.
        Dim b As Button = If(found.Length > 0, CType(found(0), Button), Descendants(f).First(Function(c) TypeOf c Is Button AndAlso c.Text.Split(ControlChars.Cr)(0) = name))
        ' OnClick is protected, so it is invoked by reflection. It raises Click without the
        ' visible-and-enabled check that PerformClick makes.
        GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, {EventArgs.Empty})
    End Sub

    Private Shared Function Descendants(ByVal c As Control) As IEnumerable(Of Control)
        ' Walks the tree lazily, depth-first, parent before its children, so buttons made at run
        ' time are found at any depth.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Descendants(x)))
    End Function

    ''' <summary>Clicks a frmMain button by name, as the user's tap does, answering dialogs.</summary>
    Private Sub Click(ByVal name As String, ParamArray confirm() As String)
        For Each a As String In confirm
            ' Answers are queued before the press because the dialogs they answer open during it.
            answers.Enqueue(a)
        Next
        Run(Sub() Press(main, name))
    End Sub

    Private Function Ctl(Of T As Control)(ByVal name As String) As T
        ' Searches main's whole control tree and takes the first match; a name not found throws an
        ' index error.
        Return CType(main.Controls.Find(name, True)(0), T)
    End Function

    Private Function Rows(ByVal sql As String) As Integer
        ' Only the number of matching rows matters, which is why the queries select null.
        Return q.NumRows(sql)
    End Function

    <Fact>
    Public Sub DineInOrderTakesAnItemWithOptionAndModifierAndIsSaved()
        ' Cheese is ticked; a second set's option, on the same button, is taken by quantity.
        For Each sql As String In {
            "UPDATE menu_options SET option_type = 'O' WHERE option_id = 1",
            "INSERT INTO menu_optionsets (optionset_name, type, quantity, sort_order, has_dinein) VALUES ('Sauce', 'W', 2, 1, 'Y')",
            "INSERT INTO menu_item2optionset (item_id, optionset_id) VALUES (1, 2)",
            "INSERT INTO menu_options (optionset_id, option_name, option_price, option_type) VALUES (2, 'Ranch', 0.25, 'W')"}
            Assert.True(q.NonQuery(sql), sql)
        Next
        ' btnDineIn starts a new order and sets main.orderID.
        Click("btnDineIn")
        Dim orderID As Integer = CInt(main.orderID)
        Assert.True(orderID > 0)
        Click("btnCat1")
        Click("btnMenu1")
        Assert.Equal(1, Rows("SELECT null FROM pending_order WHERE id = " & orderID & " AND item_name = 'Burger'"))
        ' Picking the modifier before the option stores Cheese with modifier XTRA at the modifier
        ' price 0.50 instead of its option price 1.00.
        Click("btnMod1")
        Click("btnOptions1")
        Dim opt As String = q.SelectString("SELECT option_name + '|' + modifier + '|' + CONVERT(varchar(20), price) FROM pending_options WHERE id = " & orderID)
        Assert.Equal("Cheese|XTRA|0.50", opt)
        ' Worked totals: 10.00 + 0.50 = 10.50; 8% tax on 10.50 is 0.84; 10.50 + 0.84 = 11.34.
        Assert.Equal(Format(10.5D, "c"), Ctl(Of Label)("lblSubtotal").Text)
        Assert.Equal(Format(0.84D, "c"), Ctl(Of Label)("lblTaxTotal").Text)
        Assert.Equal(Format(11.34D, "c"), Ctl(Of Label)("lblTotal").Text)
        ' btnSizeType2 switches the option buttons to the second set, so btnOptions1 now offers
        ' Ranch. Its 'W' type opens a quantity prompt, answered with 2 and then btnSubmit, and
        ' stored as qty_mod 2.
        Click("btnSizeType2")
        Click("btnOptions1", "txtInput2=2", "btnSubmit")
        Assert.Equal("Ranch|2", q.SelectString("SELECT option_name + '|' + CONVERT(varchar(9), qty_mod) FROM pending_options WHERE optionID = 2 AND id = " & orderID))
        Click("btnSaveOrder", "btnYes")
        ' Only the save message appears, so none of the option steps opened a frmDialog.
        Assert.Equal({"Order Submitted."}, messages.ToArray())
        Assert.Equal(1, Rows("SELECT null FROM orders_pending WHERE id = " & orderID & " AND method = 'D'"))
        ' The ticket goes to Kitchen because printer1_dinein is Kitchen for terminal 0001.
        Assert.Equal(1, Rows("SELECT null FROM printer_receipts WHERE type = 'K' AND printer_name = 'Kitchen' AND receipt LIKE '%Burger%'"))
    End Sub

    ' With kitchen grouping on, an order of regular items goes to the kitchen under the item's
    ' abbreviation, with the item's option.
    <Fact>
    Public Sub GroupedKitchenTicketPrintsTheItemByItsAbbreviation()
        Assert.True(q.NonQuery("UPDATE settings_pos SET kitchen_group = 'Y'"))
        Assert.True(q.NonQuery("UPDATE menu_items SET item_abb = 'BRG' WHERE item_id = 1"))
        Assert.True(q.NonQuery("UPDATE menu_options SET option_type = 'O' WHERE option_id = 1"))
        Click("btnDineIn")
        Click("btnCat1")
        Click("btnMenu1")
        Click("btnOptions1")
        Click("btnSaveOrder", "btnYes")
        ' The kitchen line is matched as quantity 1, four spaces, then the abbreviation BRG in
        ' place of the item's name.
        Assert.Equal(1, Rows("SELECT null FROM printer_receipts WHERE type = 'K' AND printer_name = 'Kitchen' AND receipt LIKE '%1    BRG%'"))
        Assert.Equal(1, Rows("SELECT null FROM printer_receipts WHERE type = 'K' AND printer_name = 'Kitchen' AND receipt LIKE '%Cheese%'"))
    End Sub

    <Fact>
    Public Sub UnavailableMenuIsLeftOffItsCategory()
        ' Fries takes the second slot but is unavailable, so the button for that slot, btnMenu2,
        ' stays hidden while Burger's shows.
        Assert.True(q.NonQuery("INSERT INTO menu_menus (cat_id, active, color, hasdinein, hastakeout, hasdelivery, hasbar, hastable, menu_name, slot, sub_items, unavailable, pos_image) VALUES (1, 'Y', 'Blue', 'Y', 'Y', 'Y', 'Y', 'Y', 'Fries', 1, 'N', 'Y', 'N')"))
        Click("btnDineIn")
        Click("btnCat1")
        Assert.True(Ctl(Of Button)("btnMenu1").Visible)
        Assert.False(Ctl(Of Button)("btnMenu2").Visible)
    End Sub

    <Fact>
    Public Sub TakeoutOrderIsPaidOutAndCancelledFromThePendingList()
        Click("btnTakeout")
        ' btnDefault gives the takeout order a customer without one being entered; that customer
        ' is later stored as 2.
        Click("btnDefault")
        Click("btnCheckout")
        ' Checkout on an order with no items is refused with only this message.
        Assert.Equal({"In order to checkout, you must have at least 1 item in the order."}, messages.ToArray())
        ' Cleared so the next assertion sees only messages raised from here on.
        messages.Clear()
        Dim orderID As Integer = CInt(main.orderID)
        Click("btnCat1")
        Click("btnMenu1")
        Click("btnSaveOrder", "btnYes")
        Assert.Equal({"Order Submitted."}, messages.ToArray())
        Assert.Equal("T|2", q.SelectString("SELECT method + '|' + CONVERT(varchar(9), customer_id) FROM orders_pending WHERE id = " & orderID))

        Click("btnPendTakeout")
        Dim list As DataGridView = Ctl(Of DataGridView)("dgvTakeout")
        ' Opening the pending list selects the newly saved order first.
        Assert.Equal(orderID, CInt(list.SelectedRows(0).Cells(0).Value))
        Click("btnPayOut")
        Assert.True(Ctl(Of Panel)("pnlTickets").Visible)
        ' Pay Out opens the tickets panel with one unpaid ticket for the order.
        Assert.Equal(1, Rows("SELECT null FROM orders_tickets WHERE paid = 'N' AND order_id = " & orderID))

        ' The takeout cancel asks for a manager under the takeout setting; the kitchen gets a slip
        ' also in a new session, where no order type has been chosen yet.
        Assert.True(q.NonQuery("UPDATE settings_pos SET override_takeout_cancel = 'Y'"))
        ' Employee 2 holds takeout_cancel, so that employee's password answers the manager prompt.
        Assert.True(q.NonQuery("INSERT INTO employees_privaledges (employee_id, takeout_cancel) VALUES (2, 'Y')"))
        ' An empty _Method stands for a new session with no order type chosen yet.
        main._Method = ""
        Click("btnPendTakeout")
        Assert.Equal("Ready Date / Time", Ctl(Of DataGridView)("dgvTakeout").Columns(6).Name)
        ' The answers in order: Yes to confirm, the manager's four presses and OK. The cancel
        ' writes a kitchen slip and a cancellation row naming manager 2.
        Click("btnCancel", "btnYes", "btn2", "btn2", "btn2", "btn2", "btnOK")
        Assert.Equal("X", q.SelectString("SELECT status FROM orders_pending WHERE id = " & orderID))
        Assert.Equal(1, Rows("SELECT null FROM orders_cancelled WHERE manager_id = 2 AND order_id = " & orderID))
        Assert.Equal(1, Rows("SELECT null FROM printer_receipts WHERE printer_name = 'Kitchen' AND receipt LIKE '%CANCELLED ORDER%'"))
        ' After the cancel, the refreshed list has no rows.
        Assert.Equal(0, Ctl(Of DataGridView)("dgvTakeout").Rows.Count)
    End Sub

    <Fact>
    Public Sub SavePrintKeepsTheOrderNumberAlreadyStored()
        Click("btnTakeout")
        Click("btnDefault")
        Dim orderID As Integer = CInt(main.orderID)
        Click("btnCat1")
        Click("btnMenu1")
        ' A number already on the pending row, as a sent order leaves it.
        Assert.True(q.NonQuery("INSERT INTO orders_pending (id, terminal, method, paid, status, customer_id, address_id, sched_print, order_num) VALUES (" & orderID & ", '0001', 'T', 'N', 'P', 2, 0, 'N', '7')"))
        ' Save & Print keeps the 7 already on the pending row instead of assigning a new number.
        Click("btnSavePrint", "btnYes")
        Assert.Equal("7", q.SelectString("SELECT order_num FROM orders_pending WHERE id = " & orderID))
    End Sub

    <Fact>
    Public Sub DeliveryOrderGoesOutWithADriverAndIsCompleted()
        ' Two delivery orders waiting for a driver, as a saved delivery order leaves them; another
        ' already out with the driver; and a paid sale whose invoice number is the customer's id.
        For Each sql As String In {
            "INSERT INTO orders_pending (id, terminal, method, paid, status, customer_id, address_id, ready_date) VALUES (900, '0001', 'V', 'N', 'P', 2, 1, '20260101120000')",
            "INSERT INTO orders_pending (id, terminal, method, paid, status, customer_id, address_id, ready_date) VALUES (902, '0001', 'V', 'N', 'P', 2, 1, '20260101140000')",
            "INSERT INTO pending_order (unique_id, id, terminal, itemID, price, quantity, item_name, ticket, printer1, taxcode) VALUES (9001, 900, '0001', 1, 10.00, 1, 'Burger', 1, 1, 1)",
            "INSERT INTO customers_addresses (customer_id, address1, address2) VALUES (2, ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','1 Main St'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',''))",
            "INSERT INTO orders_pending (id, terminal, method, paid, status, customer_id, address_id, ready_date) VALUES (901, '0001', 'V', 'N', 'D', 2, 1, '20260101130000')",
            "INSERT INTO orders_delivery (invoice_id, driver_id, timestamp) VALUES (901, 2, 1767268800)",
            "INSERT INTO pending_order (unique_id, id, terminal, itemID, price, quantity, item_name, ticket, printer1, taxcode) VALUES (9011, 901, '0001', 1, 10.00, 1, 'Burger', 1, 1, 1)",
            "INSERT INTO pending_options (unique_id, id, terminal, option_name, price, status) VALUES (9011, 901, '0001', 'Cheese', 1.00, 'O')",
            "INSERT INTO orders_invoice (terminal) VALUES ('0001'), ('0001')",
            "INSERT INTO orders (invoice_id, order_id, status, method) VALUES ('2', 800, 'C', 'T')"}
            ' After seeding, 900 and 902 wait with status P, 901 is out (status D) with driver 2,
            ' and invoice '2' belongs to a completed sale.
            Assert.True(q.NonQuery(sql), sql)
        Next
        Click("btnPendDelivery")
        Dim list As DataGridView = Ctl(Of DataGridView)("dgvDelivery")
        ' Order 900, with both the lowest id and the earliest ready time of the waiting orders, is
        ' first; its id is in column 1.
        Assert.Equal(900, CInt(list.Rows(0).Cells(1).Value))
        ' address1 and address2 are shown joined with a space, so the empty second line leaves a
        ' trailing space.
        Assert.Equal("1 Main St ", list.Rows(0).Cells("Address").FormattedValue)
        ' Order Details waits for a row to be chosen.
        Assert.False(Ctl(Of Button)("btnDeliveryOrderDetails").Visible)
        ' The row tap is raised by invoking the private CellClick handler for column 1, row 0.
        main.GetType().GetMethod("dgvDelivery_CellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {list, New DataGridViewCellEventArgs(1, 0)})
        Assert.True(Ctl(Of Button)("btnDeliveryOrderDetails").Visible)
        ' Order Details opens a form that Button1 closes.
        Click("btnDeliveryOrderDetails", "Button1")
        ' A wrong driver PIN is refused; the driver's own PIN sends the order out.
        Click("btnDriverOut", "btn9", "btnOK", "btn2", "btn2", "btn2", "btn2", "btnOK", "btnDriverOut")
        Assert.Equal({"You have entered an invalid password.  Please Try Again."}, messages.ToArray())
        Assert.Equal(1, Rows("SELECT null FROM orders_delivery WHERE invoice_id = 900 AND driver_id = 2"))
        Assert.Equal("D", q.SelectString("SELECT status FROM orders_pending WHERE id = 900"))
        ' The other one is cancelled in this new session, with a slip for the kitchen.
        list.Rows(0).Selected = True
        Click("btnCancelDelivery", "btnYes")
        Assert.Equal("X", q.SelectString("SELECT status FROM orders_pending WHERE id = 902"))
        Assert.Equal(1, Rows("SELECT null FROM printer_receipts WHERE printer_name = 'Kitchen' AND receipt LIKE '%CANCELLED ORDER%'"))

        Click("btnOutDeliveryOrders")
        Dim out As DataGridView = Ctl(Of DataGridView)("dgvOut")
        ' Failed marks only the order chosen, its items and its new sale, and takes it off the out list.
        out.Rows(1).Selected = True
        Click("btnFailed", "btnYes")
        ' Only 901 turns F; 900 stays D and the completed sale for invoice '2' stays C.
        Assert.Equal("F|D|C", q.SelectString("SELECT p.status + '|' + d.status + '|' + o.status FROM orders_pending p, orders_pending d, orders o WHERE p.id = 901 AND d.id = 900 AND o.invoice_id = '2'"))
        ' 901's sale, its item, its option and its cancellation row all read F.
        Assert.Equal("F|F|F|F", q.SelectString("SELECT o.status + '|' + i.status + '|' + x.status + '|' + c.status FROM orders o, pending_order i, pending_options x, orders_cancelled c WHERE o.order_id = 901 AND i.id = 901 AND x.id = 901 AND c.order_id = 901"))
        ' Only 900 remains on the out list.
        Assert.Equal({900}, out.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells(0).Value)).ToArray())
        out.Rows(0).Selected = True
        Click("btnComplete")
        Assert.True(Ctl(Of Panel)("pnlTickets").Visible)
        ' Completing 900 opens the tickets panel with one unpaid ticket.
        Assert.Equal(1, Rows("SELECT null FROM orders_tickets WHERE paid = 'N' AND order_id = 900"))
    End Sub

    <Fact>
    Public Sub CheckIsSplitIntoTwoTickets()
        Click("btnDineIn")
        Dim orderID As Integer = CInt(main.orderID)
        Click("btnCat1")
        Click("btnMenu1")
        Click("btnTicketPlus")
        ' btnTicketPlus moves the order to ticket 2, shown on btnTicketShow.
        Assert.Equal("Ticket #2", Ctl(Of Button)("btnTicketShow").Text)
        Click("btnCat1")
        Click("btnMenu1")
        ' Each ticket carries its own item and its own total.
        Assert.Equal(Format(10.8D, "c"), Ctl(Of Label)("lblTotal").Text)
        ' GROUP BY ticket gives one row per ticket that has an item, so 2 means each ticket holds
        ' one.
        Assert.Equal(2, Rows("SELECT null FROM pending_order WHERE id = " & orderID & " AND ticket IN (1, 2) GROUP BY ticket"))
        Click("btnSaveOrder", "btnYes")
        Assert.Equal(2, Rows("SELECT null FROM orders_tickets WHERE paid = 'N' AND order_id = " & orderID))
    End Sub

    <Fact>
    Public Sub BarTabIsOpenedAndSavedUnderAName()
        Click("btnBarTab")
        Dim orderID As Integer = CInt(main.orderID)
        ' Opening a tab stores status O, saved N, and a name beginning "Started By" followed by
        ' the current user's name.
        Assert.Equal("O|N|Started By Ann Server", q.SelectString("SELECT status + '|' + saved + '|' + customer_fname FROM orders_tabs WHERE order_id = " & orderID))
        Click("btnCat1")
        Click("btnMenu1")
        ' The letter presses type the tab's name; the check below upper-cases it before comparing.
        Click("btnSaveOrder", "btnB", "btnO", "btnB", "btnOK")
        Assert.Equal({"The tab has been saved!"}, messages.ToArray())
        ' The tab's total is 10.00 plus 8% tax, 10.80.
        Assert.Equal("O|Y|BOB|10.80", q.SelectString("SELECT status + '|' + saved + '|' + UPPER(customer_fname) + '|' + CONVERT(varchar(20), total) FROM orders_tabs WHERE order_id = " & orderID))
        Assert.Equal(1, Rows("SELECT null FROM printer_receipts WHERE type = 'K' AND printer_name = 'Kitchen'"))
    End Sub

    <Fact>
    Public Sub ForHereOrderTakesANewNumberAndANewTabPrintsItsReceipt()
        ' The number typed in frmOrderNumSeq is stored and sent with its letter.
        Assert.True(q.NonQuery("UPDATE settings_pos SET for_here_number = 'Y'"))
        ' With start_order F, btnOrder starts a for-here order, and for_here_number makes sending
        ' it ask for a number.
        settings("start_order") = "F"
        Click("btnOrder")
        Dim orderID As Integer = CInt(main.orderID)
        Click("btnCat1")
        Click("btnMenu1")
        Click("btnSendForHere", "txtInput2=42", "Button38")
        Assert.Equal("42|A", q.SelectString("SELECT CONVERT(varchar(9), number) + '|' + letter FROM orders_numbers"))
        ' The typed 42 is stored with letter A, and the order number becomes the two joined: 42A.
        Assert.Equal("42A", q.SelectString("SELECT order_num FROM orders_pending WHERE id = " & orderID))

        ' A new bar tab saved with Save & Print prints its receipt.
        settings("station_printer") = "Receipt"
        Click("btnBarTab")
        Click("btnCat1")
        Click("btnMenu1")
        ' The letter presses type the tab's name before OK saves it.
        Click("btnSavePrint", "btnS", "btnU", "btnE", "btnOK")
        Assert.Equal({"The tab has been saved!"}, messages.ToArray())
        Assert.Equal(1, Rows("SELECT null FROM printer_receipts WHERE printer_name = 'Receipt' AND receipt LIKE '%Burger%'"))
    End Sub

    ' Adds one Burger to a new dine-in order and selects its cart line.
    Private Function DineInWithBurger() As Integer
        Click("btnDineIn")
        Click("btnCat1")
        Click("btnMenu1")
        ' Remove, comp, quantity and price all act on the selected cart line.
        SelectCartLine()
        Return CInt(main.orderID)
    End Function

    Private Sub SelectCartLine()
        Dim cart As DataGridView = Ctl(Of DataGridView)("dgvCart")
        ' The private content-click handler is invoked for column 3 of row 0, the event that
        ' selects the line.
        Run(Sub() main.GetType().GetMethod("dgvCart_CellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {cart, New DataGridViewCellEventArgs(3, 0)}))
    End Sub

    <Fact>
    Public Sub ItemIsRemovedOnlyWithAReason()
        Assert.True(q.NonQuery("UPDATE settings_pos SET remove_reason = 'Y'"))
        Dim orderID As Integer = DineInWithBurger()
        ' With remove_reason on, the first Submit without a reason is refused. After the reason is
        ' typed, the item goes to orders_removals at its price of 10 and leaves pending_order.
        Click("btnRemoveItems", "btnSubmitRemoval", "txtReason=Wrong Item", "btnSubmitRemoval")
        Assert.Equal({"Please select a reason."}, messages.ToArray())
        Assert.Equal(1, Rows("SELECT null FROM orders_removals WHERE reason = 'Wrong Item' AND price = 10 AND order_id = " & orderID))
        Assert.Equal(0, Rows("SELECT null FROM pending_order WHERE id = " & orderID))
    End Sub

    <Fact>
    Public Sub ItemIsCompedByHalfAndGivenAQuantity()
        Dim orderID As Integer = DineInWithBurger()
        ' A 50% comp halves 10.00 to 5.00, marks the line comped, and records a comp of -5 for
        ' employee 1.
        Click("btnCompItems", "txtReason=Quality", "cmbComp=50%", "btnSubmitComp")
        Assert.Equal("5.00|Y", q.SelectString("SELECT CONVERT(varchar(20), price) + '|' + isComped FROM pending_order WHERE id = " & orderID))
        Assert.Equal(1, Rows("SELECT null FROM orders_comps WHERE reason = 'Quality' AND employee_id = 1 AND comp = -5"))
        ' An empty quantity is refused with the code's own message; a typed one is stored.
        SelectCartLine()
        Click("btnQuantity", "btnOK")
        Assert.Equal({"Quantity must be a valid number."}, messages.ToArray())
        SelectCartLine()
        ' btn2 types a quantity of 2 before OK.
        Click("btnQuantity", "btn2", "btnOK")
        Assert.Equal(1, Rows("SELECT null FROM pending_order WHERE quantity = 2 AND id = " & orderID))
    End Sub

    <Fact>
    Public Sub ItemWithAnOptionIsGivenANewPrice()
        ' The price set is the item's total with its 1.00 Cheese: an unchanged 11.00 comps nothing, 8.00 comps 3.00.
        Assert.True(q.NonQuery("UPDATE menu_options SET option_type = 'O' WHERE option_id = 1"))
        Dim orderID As Integer = DineInWithBurger()
        Click("btnOptions1")
        For Each priceAndComp As Decimal() In {({11D, 0D}), ({8D, -3D})}
            SelectCartLine()
            Click("btnSetPrice", "txtReason=Quality", "txtPrice=" & priceAndComp(0), "btnSubmitPrice")
            ' The sum covers every comp so far: 0 after the unchanged 11.00, and -3 after 8.00,
            ' since 11.00 - 8.00 = 3.00.
            Assert.Equal(priceAndComp(1), q.SelectDecimal("SELECT SUM(comp) FROM orders_comps", 0))
        Next
        ' The item's own price becomes 8.00 less the 1.00 Cheese, 7.00.
        Assert.Equal(7D, q.SelectDecimal("SELECT price FROM pending_order WHERE id = " & orderID, 0))
    End Sub

    <Fact>
    Public Sub PricedCustomOptionTakesAManagerWhoseJobAllowsIt()
        ' The manager's privilege reads 'J': it comes from the job last clocked in under, else the default job.
        For Each sql As String In {
            "UPDATE settings_pos SET override_custom_option_price = 'Y'",
            "INSERT INTO employees_privaledges (employee_id, override_custom_option_price) VALUES (2, 'J')",
            "INSERT INTO employees_jobs_privaledges (job_id, override_custom_option_price) VALUES (1, 'Y'), (2, 'N')",
            "INSERT INTO employees_employee2job (employee_id, job_id, [default]) VALUES (2, 1, 'Y'), (2, 2, 'N')",
            "INSERT INTO employees_clock (employee_id, type, job, timestamp) VALUES (2, 'I', '1', 1767268800), (2, 'I', '2', 1767272400)"}
            Assert.True(q.NonQuery(sql), sql)
        Next
        Dim orderID As Integer = DineInWithBurger()
        ' Clocked in last under a job without it, the manager is refused and no option is added.
        Click("btnCustomOption", "txtName=Bib", "txtPrice=2", "btnSubmitOption", "btn2", "btn2", "btn2", "btn2", "btnOK", "btnCancel", "Button1")
        ' The refusal is the only message, and no Bib option is added.
        Assert.Equal({"You do not have permission to do this."}, messages.ToArray())
        Assert.Equal(0, Rows("SELECT null FROM pending_options WHERE option_name = 'Bib'"))
        ' Not clocked in, the default job lets the priced option on (a refusal is cancelled, so it fails, not hangs).
        Assert.True(q.NonQuery("DELETE FROM employees_clock"))
        ' With no clock rows, the default job 1, whose privilege is Y, decides, so the priced
        ' option goes on.
        Click("btnCustomOption", "txtName=Napkins", "txtPrice=1.50", "btnSubmitOption", "btn2", "btn2", "btn2", "btn2", "btnOK", "btnCancel", "Button1")
        ' The option is stored at its typed price of 1.50 with status O.
        Assert.Equal("1.50|O", q.SelectString("SELECT CONVERT(varchar(20), price) + '|' + status FROM pending_options WHERE option_name = 'Napkins' AND id = " & orderID))
    End Sub

    <Fact>
    Public Sub TableIsTransferredToAnotherServer()
        For Each sql As String In {
            "INSERT INTO employees_privaledges (employee_id, transfer) VALUES (2, 'Y')",
            "INSERT INTO tables_sections (scale, section_name) VALUES (1, 'Main')",
            "INSERT INTO tables_info (section, server_id, status, table_number, type, x, y) VALUES ('1', 1, '1', '5', 'A', 10, 10)",
            "INSERT INTO tables_users (table_id, user_id) VALUES (1, 1)"}
            Assert.True(q.NonQuery(sql), sql)
        Next
        ' The manager's PIN opens the floor; table 5 is marked and given to the first server listed.
        Click("btnTransfer", "btn2", "btn2", "btn2", "btn2", "btnOK", "5", "Button1", "Button1")
        Assert.Equal({"The selected tables have been transferred."}, messages.ToArray())
        ' Both the table's server and its user row move to employee 2, and the user row's transfer
        ' flag reads N.
        Assert.Equal("2|2|N", q.SelectString("SELECT CONVERT(varchar(9), i.server_id) + '|' + CONVERT(varchar(9), u.user_id) + '|' + u.transfer FROM tables_info i JOIN tables_users u ON u.table_id = i.table_id"))
    End Sub

    <Fact>
    Public Sub BarTabsAreRenamedAndCombined()
        For Each sql As String In {
            "INSERT INTO orders_tabs (order_id, status, saved, employee_id, customer_fname, terminal, total) VALUES (901, 'O', 'Y', 1, 'Bob', '0001', 10.80)",
            "INSERT INTO orders_tabs (order_id, status, saved, employee_id, customer_fname, terminal, total) VALUES (902, 'O', 'Y', 1, 'Sue', '0001', 10.80)",
            "INSERT INTO pending_order (unique_id, id, terminal, itemID, price, quantity, item_name, ticket, printer1, taxcode) VALUES (9011, 901, '0001', 1, 10.00, 1, 'Burger', 1, 1, 1)",
            "INSERT INTO pending_order (unique_id, id, terminal, itemID, price, quantity, item_name, ticket, printer1, taxcode) VALUES (9021, 902, '0001', 1, 10.00, 1, 'Burger', 1, 1, 1)"}
            Assert.True(q.NonQuery(sql), sql)
        Next
        Click("btnPendBarTab")
        Ctl(Of DataGridView)("dgvTabs").Rows(0).Selected = True
        ' Row 0 of the tab list is tab 901; the rename replaces its customer_fname.
        Click("btnRename", "txtInput=Al", "btnOK")
        Assert.Equal("Al", q.SelectString("SELECT customer_fname FROM orders_tabs WHERE order_id = 901"))
        ' Fewer than two ticked tabs are refused; both ticked become one tab under a new name.
        Click("btnCombine", "btnCombine", "dgvDelivery=1", "btnCombine", "txtDisplay=Pair", "btnOK", "btnYes")
        Assert.Equal({"Please check at least 2 tabs to combine."}, messages.ToArray())
        ' One open tab remains, carrying the new name and 10.80 + 10.80 = 21.60.
        Assert.Equal("Pair|21.60", q.SelectString("SELECT customer_fname + '|' + CONVERT(varchar(20), total) FROM orders_tabs WHERE status = 'O'"))
        ' Both Burgers now belong to order 901.
        Assert.Equal(2, Rows("SELECT null FROM pending_order WHERE id = 901"))
        ' The refreshed tab list shows the single combined tab.
        Assert.Equal(1, Ctl(Of DataGridView)("dgvTabs").Rows.Count)
    End Sub

    <Fact>
    Public Sub PendingDineInOrderIsCheckedAndCancelled()
        Dim orderID As Integer = DineInWithBurger()
        Click("btnSaveOrder", "btnYes")
        Click("btnPendDineIn")
        ' Opening the pending dine-in list selects the order just saved.
        Assert.Equal(orderID, CInt(Ctl(Of DataGridView)("dgvDineIn").SelectedRows(0).Cells(0).Value))
        Click("btnCheckDine")
        Assert.True(Ctl(Of Panel)("pnlTickets").Visible)
        Assert.Equal(1, Rows("SELECT null FROM orders_tickets WHERE paid = 'N' AND order_id = " & orderID))

        main._Method = "" ' a new session: the kitchen slip goes by the order's own type
        Click("btnPendDineIn")
        Click("btnCancelDine", "btnYes")
        ' The pending row and its item both read X.
        Assert.Equal("X|X", q.SelectString("SELECT p.status + '|' + o.status FROM orders_pending p JOIN pending_order o ON o.id = p.id WHERE p.id = " & orderID))
        Assert.Equal(1, Rows("SELECT null FROM orders_cancelled WHERE order_id = " & orderID))
        Assert.Equal(1, Rows("SELECT null FROM printer_receipts WHERE printer_name = 'Kitchen' AND receipt LIKE '%CANCELLED ORDER%'"))
        Assert.Equal(0, Ctl(Of DataGridView)("dgvDineIn").Rows.Count)
    End Sub

    <Fact>
    Public Sub DriveThruOrderIsPaidOutAndCancelledFromThePendingList()
        ' With start_order U, btnOrder starts a drive-thru order.
        settings("start_order") = "U"
        Click("btnOrder")
        Dim orderID As Integer = CInt(main.orderID)
        Click("btnCat1")
        Click("btnMenu1")
        Click("btnContinue")
        ' Continue saves it as pending, with order number A, the first letter.
        Assert.Equal("U|P|A", q.SelectString("SELECT method + '|' + status + '|' + order_num FROM orders_pending WHERE id = " & orderID))

        ' Single mode: the pending drive-thru panel opens from the pending-orders buttons.
        Click("btnPendDriveThru")
        Assert.True(Ctl(Of Panel)("pnlDriveThruPending").Visible)
        Assert.Equal(orderID, CInt(Ctl(Of DataGridView)("dgvDriveThruPending").SelectedRows(0).Cells(0).Value))

        Click("btnDriveThruOrders")
        ' The drive-thru list also selects the order first.
        Assert.Equal(orderID, CInt(Ctl(Of DataGridView)("dgvDrive").SelectedRows(0).Cells(0).Value))
        Click("btnDrivePayout")
        Assert.True(Ctl(Of Panel)("pnlTickets").Visible)
        Assert.Equal(1, Rows("SELECT null FROM orders_tickets WHERE paid = 'N' AND order_id = " & orderID))

        ' printer1_drivethru names where the cancel slip for a drive-thru order prints.
        settings("printer1_drivethru") = "Kitchen"
        main._Method = ""
        Click("btnDriveThruOrders")
        Click("btnDriveCancel", "btnYes")
        Assert.Equal("X", q.SelectString("SELECT status FROM orders_pending WHERE id = " & orderID))
        Assert.Equal(1, Rows("SELECT null FROM printer_receipts WHERE printer_name = 'Kitchen' AND receipt LIKE '%CANCELLED ORDER%'"))
        ' The cancelled order leaves the drive-thru list empty.
        Assert.Equal(0, Ctl(Of DataGridView)("dgvDrive").Rows.Count)
    End Sub

    <Fact>
    Public Sub DriveThruLetterStartsAgainAtAAfterZ()
        ' The last letter stored is Z, so the next order wraps to A, and the stored letter becomes
        ' A too.
        Assert.True(q.NonQuery("INSERT INTO orders_drivethru_letter (terminal, letter) VALUES ('0001', 'Z')"))
        settings("start_order") = "U"
        Click("btnOrder")
        Dim orderID As Integer = CInt(main.orderID)
        Click("btnCat1")
        Click("btnMenu1")
        Click("btnContinue")
        Assert.Equal("A|A", q.SelectString("SELECT order_num + '|' + (SELECT letter FROM orders_drivethru_letter) FROM orders_pending WHERE id = " & orderID))
    End Sub

    <Fact>
    Public Sub KitchenTicketIsReprinted()
        ' Employee 2 may reprint kitchen tickets, and the printers row lists the Kitchen printer.
        For Each sql As String In {
            "INSERT INTO employees_privaledges (employee_id, reprint_kitchen) VALUES (2, 'Y')",
            "INSERT INTO printers (display_name, kitchen_id, printer_name) VALUES ('Kitchen', 1, 'Kitchen')"}
            Assert.True(q.NonQuery(sql), sql)
        Next
        DineInWithBurger()
        Click("btnSaveOrder", "btnYes")
        ' The manager's PIN opens the list; the newest kitchen ticket is sent again.
        Click("btnKitchenTickets", "btn2", "btn2", "btn2", "btn2", "btnOK", "Button6", "btnYes", "Button5")
        ' Saving printed one kitchen ticket, and the reprint makes two.
        Assert.Equal(2, Rows("SELECT null FROM printer_receipts WHERE type = 'K' AND printer_name = 'Kitchen' AND receipt LIKE '%Burger%'"))
    End Sub

    <Fact>
    Public Sub ItemIsScannedByItsBarcode()
        Assert.True(q.NonQuery("UPDATE menu_items SET barcode = '012345' WHERE item_id = 1"))
        Assert.True(q.NonQuery("INSERT INTO menu_items (menu_id, active, item_name, item_price, taxable) VALUES (0, 'Y', 'Cola', 2.00, '1')"))
        Click("btnDineIn")
        Dim orderID As Integer = CInt(main.orderID)
        ' An unknown code is refused; leading zeros do not matter for a known one; a search lists Cola to add.
        Click("btnScan", "txtInput=999", "btnEnter", "txtInput=0012345", "btnEnter", "Button2", "txtSearch=Cola", "Button18", "dgvResults", "Button3", "Button5")
        Assert.Equal({"Item Not Found."}, messages.ToArray())
        ' 0012345 matches barcode 012345 despite the extra zero; the line is marked scanned at the
        ' item's price of 10.00.
        Assert.Equal("Burger|Y|10.00", q.SelectString("SELECT item_name + '|' + scanned + '|' + CONVERT(varchar(20), price) FROM pending_order WHERE itemID = 1 AND id = " & orderID))
        Assert.Equal(1, Rows("SELECT null FROM pending_order WHERE item_name = 'Cola' AND id = " & orderID))
        ' The cart shows the scanned Burger and the Cola added from the search.
        Assert.Equal(2, Ctl(Of DataGridView)("dgvCart").Rows.Count)
        ' A scale item is weighed in frmScale; the weight is its quantity.
        Assert.True(q.NonQuery("UPDATE menu_items SET qty = 'Y', unit = 'pound' WHERE item_id = 1"))
        Click("btnCat1")
        ' With qty set, pressing the item opens the weight entry; the 1.5 typed becomes the line's
        ' quantity.
        Click("btnMenu1", "txtDisplay=1.5", "btnOK")
        Assert.Equal(1, Rows("SELECT null FROM pending_order WHERE itemID = 1 AND quantity = 1.5 AND id = " & orderID))
    End Sub

    <Fact>
    Public Sub ScaleLabelOfAnInactiveItemIsNotSold()
        ' A 12-digit label carries the item number in characters 2-6; the item it names is no longer sold.
        Assert.True(q.NonQuery("INSERT INTO barcodes (barcode_length, item_number_beg, item_number_end) VALUES (12, 1, 6)"))
        Assert.True(q.NonQuery("INSERT INTO menu_items (menu_id, active, item_name, item_price, taxable, barcode) VALUES (0, 'N', 'Old Cheese', 2.50, '1', '54321')"))
        Click("btnDineIn")
        ' From 254321000009, characters 2-6 give 54321, the inactive item's barcode, so nothing is
        ' added and one message is shown.
        Click("btnScan", "txtInput=254321000009", "btnEnter", "Button5")
        Assert.Equal({"Item Not Found."}, messages.ToArray())
        Assert.Equal(0, Rows("SELECT null FROM pending_order WHERE item_name = 'Old Cheese'"))
    End Sub

    <Fact>
    Public Sub TableIsOpenedAndItsOrderSentToTheKitchen()
        For Each sql As String In {
            "INSERT INTO tables_sections (scale, section_name) VALUES (1, 'Main')",
            "INSERT INTO tables_info (section, server_id, status, table_number, type, x, y) VALUES ('1', 0, '0', '5', 'A', 10, 10)"}
            Assert.True(q.NonQuery(sql), sql)
        Next
        ' An empty start_order and station_tables True make btnTables open the floor plan for
        ' section 1.
        settings("start_order") = ""
        settings("station_tables") = True
        main.section = 1
        Click("btnTables")
        ' Section 1 has exactly one table, drawn as the only button in pnlDiagram.
        Dim table As Button = Descendants(Ctl(Of Panel)("pnlDiagram")).OfType(Of Button)().Single()
        Run(Sub() GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(table, {EventArgs.Empty}))
        Dim orderID As Integer = CInt(main.orderID)
        ' Opening the table sets its status to 1, gives it to user 1, and links the new order in
        ' tables_orders.
        Assert.Equal("1|1", q.SelectString("SELECT i.status + '|' + CONVERT(varchar(9), i.server_id) FROM tables_info i JOIN tables_orders o ON o.table_id = i.table_id WHERE o.order_id = " & orderID))
        Assert.Equal(1, Rows("SELECT null FROM tables_users WHERE table_id = 1 AND user_id = 1"))
        ' printer1_table routes the table order's kitchen ticket to Kitchen.
        settings("printer1_table") = "Kitchen"
        Click("btnCat1")
        Click("btnMenu1")
        ' btnSendKit prints the kitchen ticket without saving the order through the confirm.
        Click("btnSendKit")
        Assert.Equal(1, Rows("SELECT null FROM printer_receipts WHERE type = 'K' AND printer_name = 'Kitchen' AND receipt LIKE '%Burger%'"))
    End Sub

    <Fact>
    Public Sub NewCustomerNamedAsAnEarlierOneGetsTheirOwnID()
        ' Pat Pickup 5550100 is already customer 2; a second one of that name and phone is customer 3.
        Click("btnTakeout")
        Ctl(Of TextBox)("txtAddFName").Text = "Pat"
        Ctl(Of TextBox)("txtAddLName").Text = "Pickup"
        Ctl(Of TextBox)("txtPhone").Text = "5550100"
        ' Button145 saves the entered customer; a matching name and phone do not reuse the earlier
        ' id.
        Click("Button145")
        Assert.Equal(3, main.customerID)
    End Sub

    ''' <summary>The delivery-area service, answering "N" (not in the area) for any address.</summary>
    Private Class AreaService
        Inherits Net.WebRequest
        Implements Net.IWebRequestCreate
        ''' <summary>
        ''' Returns itself for every address under the registered prefix, so each request gets the
        ''' same fixed answer.
        ''' </summary>
        Public Function Create(ByVal uri As Uri) As Net.WebRequest Implements Net.IWebRequestCreate.Create
            Return Me
        End Function
        Public Overrides Function GetResponse() As Net.WebResponse
            ' No request is sent; the answer is built in memory.
            Return New Answer()
        End Function
        Private Class Answer
            Inherits Net.WebResponse
            Public Overrides Function GetResponseStream() As IO.Stream
                ' The answer's nested element holds N.
                Return New IO.MemoryStream(Text.Encoding.UTF8.GetBytes("<a><b><c>N</c></b></a>"))
            End Function
        End Class
    End Class

    <Fact>
    Public Sub DeliveryToAStreetWithNoNumberIsCheckedAgainstTheArea()
        ' RegisterPrefix sends WebRequest.Create for this prefix to AreaService. The registration
        ' is process-wide and stays in place for later tests.
        Net.WebRequest.RegisterPrefix("http://address-service.example/", New AreaService())
        For Each sql As String In {
            "UPDATE settings_pos SET smart_map = 'Y', restaurant_id = '1'",
            "INSERT INTO customers_addresses (customer_id, address1, address2, city, state, zipcode, phone) VALUES (2, ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','Broadway'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',''), 'Town', 'NY', '10001', ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','5550100'))"}
            Assert.True(q.NonQuery(sql), sql)
        Next
        Click("btnDelivery")
        ' Searching by the last four digits of the phone lists the matching customer, whose name
        ' button is then pressed.
        Ctl(Of TextBox)("txtInputPhone").Text = "0100"
        Click("btnSearchPhone")
        Click("Pat Pickup")
        Click("1") ' the address button, named by its id
        ' Out of the area, the user is asked whether to deliver anyway.
        Click("Button146", "btnYes")
        ' The label joins the street with the empty second line, hence the trailing space.
        Assert.Equal("Broadway ", Ctl(Of Label)("lblAddress1").Text)
        ' The order panel opens because the out-of-area question was answered Yes.
        Assert.True(Ctl(Of Panel)("pnlOrder").Visible)
    End Sub

    <Fact>
    Public Sub EndOfDayClockOutClearsTheOvertimeOfThoseClockedOut()
        For Each sql As String In {
            "UPDATE settings_pos SET eod_clock = 'Y'",
            "INSERT INTO employees_clock (employee_id, type, timestamp, datetime_punch) VALUES (2, 'I', 1577869200, '2020-01-01 09:00:00')",
            "INSERT INTO employees_overtime (employee_id) VALUES (2)"}
            Assert.True(q.NonQuery(sql), sql)
        Next
        ' frmEndofDay closes itself, so each confirm is answered Yes as it opens rather than from the queue.
        Dim yes As New Timer With {.Interval = 30}
        ' Only confirms still without a DialogResult are pressed, so one already answered is not
        ' pressed again on a later tick.
        AddHandler yes.Tick, Sub() Application.OpenForms.OfType(Of frmConfirm)().Where(Function(f) f.DialogResult = DialogResult.None).ToList().ForEach(Sub(f) Press(f, "btnYes"))
        yes.Start()
        Try
            Click("btnEOD")
        Finally
            yes.Dispose()
        End Try
        ' End of day clocks out the employee still clocked in.
        Assert.Equal(1, Rows("SELECT null FROM employees_clock WHERE employee_id = 2 AND type = 'O'"))
        ' The overtime row of that employee is removed.
        Assert.Equal(0, Rows("SELECT null FROM employees_overtime WHERE employee_id = 2"))
    End Sub

    <Fact>
    Public Sub BarTabIsNotHeldWhenNoCardServerAnswers()
        ' With no payment server to reach, the card is not held and the user is asked to skip it.
        Assert.True(q.NonQuery("UPDATE settings_pos SET credit_auth = 'Y'"))
        ' credit_processor lives in the shared settings, so the Finally restores it for the tests
        ' that follow.
        settings("credit_processor") = "OCPayment"
        Try
            Click("btnBarTab")
            Dim orderID As Integer = CInt(main.orderID)
            Click("btnCat1")
            Click("btnMenu1")
            Click("btnSaveOrder", "OK", "btnNo")
            ' No card hold is written, and the tab stays unsaved.
            Assert.Equal(0, Rows("SELECT null FROM orders_credit_auth"))
            Assert.Equal("N", q.SelectString("SELECT saved FROM orders_tabs WHERE order_id = " & orderID))
        Finally
            settings("credit_processor") = "PCCharge"
        End Try
    End Sub

    <Fact>
    Public Sub CurrentOrdersOfABarTabShowTheTabs()
        Click("btnBarTab")
        ' The private Button102_Click handler is invoked directly, with main as the sender.
        Run(Sub() main.GetType().GetMethod("Button102_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {main, EventArgs.Empty}))
        Assert.True(Ctl(Of Panel)("pnlBarTabs").Visible)
    End Sub

    ' Close/Split Tab and Edit, pressed with no tab row chosen, do nothing.
    <Fact>
    Public Sub TabButtonsWithNoTabChosenDoNothing()
        Click("btnPendBarTab")
        ' No tab row is selected before the two buttons are pressed.
        Assert.Equal(0, Ctl(Of DataGridView)("dgvTabs").SelectedRows.Count)
        Click("btnSplitTab")
        Click("btnEdit2")
        Assert.True(Ctl(Of Panel)("pnlBarTabs").Visible)
        ' Neither press showed a message or left the tabs panel.
        Assert.Empty(messages)
    End Sub

    ' A new order refused by the till leaves the order being worked on as it was.
    <Fact>
    Public Sub NewOrderRefusedByTheTillKeepsTheCurrentOrder()
        Click("btnTakeout")
        Click("btnDefault")
        Dim orderID As Integer = CInt(main.orderID)
        Click("btnCat1")
        Click("btnMenu1")
        ' bank_dinein N and has_till True make the new order refused by the till check.
        Assert.True(q.NonQuery("UPDATE settings_pos SET bank_dinein = 'N', override_remove_item = 'I'"))
        settings("has_till") = True
        settings("start_order") = "T"
        Click("btnOrder")
        Assert.Equal({"You are not assigned to this till and personal banks are not allowed on this order type."}, messages.ToArray())
        ' The refusal leaves the current order's item unmarked for removal.
        Assert.Equal("N", q.SelectString("SELECT remove FROM pending_order WHERE id = " & orderID))
    End Sub
End Class
