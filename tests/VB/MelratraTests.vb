Imports Xunit

' MELRATRA as MiraZo calls it, against a database on the SQL Server stand-in holding the few tables
' these jobs use. MELRATRA finds its database through HKCU\SOFTWARE\MELRATRA, so the tests point
' that key at the test database; the collection keeps other users of the key from running alongside.
<Collection("HKCU\SOFTWARE\MELRATRA")>
Public Class MelratraTests
    ''' <summary>
    ''' A shared field is initialised once per class, so the schema is built a single time and every
    ''' test shares that database; each test's constructor only repoints the registry.
    ''' </summary>
    Private Shared ReadOnly connStr As String = Setup()

    Private Shared Function Setup() As String
        ' MELRATRA logs through GalleTia's ErrorLog, to logs\obtador.log under the current folder.
        IO.Directory.CreateDirectory("logs")
        ' Returns the connection string of the new database, which is also what this class hands
        ' to every MELRATRA object.
        Dim cs As String = SqlStandIn.CreateDatabase("melratra_tests")
        Dim q As New MELRATRA.Query(cs)
        ' The tables these jobs use, as the schema script (MiraZo's txtScript) declares them with the
        ' columns frmSplash's upgrade adds (random_order_id, open_grat, override).
        For Each ddl As String In {
            "CREATE TABLE settings_pos (restName varchar(255) NOT NULL DEFAULT '', receipt_size varchar(255) NOT NULL DEFAULT '', win_drivers_1 varchar(255) NOT NULL DEFAULT '', fire_send varchar(255) NOT NULL DEFAULT 'N', group_till varchar(255) NOT NULL DEFAULT 'N', gratuityTax varchar(255) NOT NULL DEFAULT '', gratuity_amt varchar(255) NOT NULL DEFAULT '0', random_order_id varchar(1) NOT NULL DEFAULT('N'), open_grat varchar(1) NOT NULL DEFAULT('N'))",
            "CREATE TABLE settings_api (api_id varchar(255) NOT NULL DEFAULT '', api_key varbinary(max) NULL, api_url varchar(255) NOT NULL DEFAULT '', location_id varchar(255) NOT NULL DEFAULT '')",
            "CREATE TABLE settings_terminals (terminal_id int IDENTITY(1,1) NOT NULL PRIMARY KEY, terminal varchar(255) NOT NULL DEFAULT '', till_terminal varchar(255) NOT NULL DEFAULT '')",
            "CREATE TABLE pending_order (unique_id int NOT NULL DEFAULT 0, id int NOT NULL DEFAULT 0, itemid int NOT NULL DEFAULT 0, price decimal(18,2) NOT NULL DEFAULT 0, quantity decimal(18,2) NOT NULL DEFAULT 0, taxcode int NOT NULL DEFAULT 0, ticket int NOT NULL DEFAULT 0, seat int NOT NULL DEFAULT 0, status varchar(255) NOT NULL DEFAULT '', discounted varchar(255) NOT NULL DEFAULT '', special_id int NOT NULL DEFAULT 0, timestamp bigint NOT NULL DEFAULT 0)",
            "CREATE TABLE pending_options (unique_id int NOT NULL DEFAULT 0, id int NOT NULL DEFAULT 0, optionid int NOT NULL DEFAULT 0, price decimal(18,2) NOT NULL DEFAULT 0, status varchar(255) NOT NULL DEFAULT '', timestamp bigint NOT NULL DEFAULT 0)",
            "CREATE TABLE menu_items (item_id int NOT NULL DEFAULT 0, taxable varchar(2) NOT NULL DEFAULT '', discountable varchar(255) NOT NULL DEFAULT '')",
            "CREATE TABLE menu_taxcodes (taxcode_id int IDENTITY(1,1) NOT NULL PRIMARY KEY, taxcode_name varchar(255) NOT NULL DEFAULT '', taxrate decimal(18,4) NOT NULL DEFAULT 0, reverse varchar(255) NOT NULL DEFAULT '', override varchar(1) NOT NULL DEFAULT('N'))",
            "CREATE TABLE orders_coupons (coupon_id int NOT NULL DEFAULT 0, customer_id int NOT NULL DEFAULT 0, order_id int NOT NULL DEFAULT 0, ticket_id int NOT NULL DEFAULT 0, amount decimal(18,2) NOT NULL DEFAULT 0)",
            "CREATE TABLE coupons_advanced (coupon_id int NOT NULL DEFAULT 0, type varchar(255) NOT NULL DEFAULT '', type_variable decimal(18,2) NOT NULL DEFAULT 0, maxvalue decimal(18,2) NOT NULL DEFAULT 0, type_per varchar(255) NOT NULL DEFAULT '', taxable varchar(255) NOT NULL DEFAULT '')",
            "CREATE TABLE orders_tickets (order_id int NOT NULL DEFAULT 0, ticket int NOT NULL DEFAULT 0, grat_amt decimal(18,2) NOT NULL DEFAULT 0)",
            "CREATE TABLE orders_kitchen_sequence (printer_name varchar(255) NOT NULL DEFAULT '', seq_num int NOT NULL DEFAULT 0)",
            "CREATE TABLE printer_receipts (receipt_id int IDENTITY(1,1) NOT NULL PRIMARY KEY, time varchar(50) NOT NULL DEFAULT '', printer_name varchar(255) NOT NULL DEFAULT '', receipt varchar(max) NOT NULL DEFAULT '', barcode varchar(255) NOT NULL DEFAULT '', type varchar(255) NOT NULL DEFAULT '', terminal varchar(255) NOT NULL DEFAULT '', image varchar(max) NOT NULL DEFAULT '', kitchen_id int NOT NULL DEFAULT 0, status varchar(255) NOT NULL DEFAULT 'O')",
            "CREATE TABLE api_tracking (tracking int NOT NULL DEFAULT 0, terminal varchar(255) NOT NULL DEFAULT '')",
            "CREATE TABLE employees_schedules (schedule_id int IDENTITY(1,1) NOT NULL PRIMARY KEY, start_date varchar(50) NOT NULL DEFAULT '', status varchar(255) NOT NULL DEFAULT '', manager_approved varchar(255) NOT NULL DEFAULT '', date_approved varchar(50) NOT NULL DEFAULT '', manager_created varchar(255) NOT NULL DEFAULT '', date_created varchar(50) NOT NULL DEFAULT '')",
            "CREATE TABLE employees_schedules_data (schedule_id int NOT NULL DEFAULT 0, day_of_week int NOT NULL DEFAULT 0, job_id int NOT NULL DEFAULT 0, employee_id int NOT NULL DEFAULT 0, start_hour int NOT NULL DEFAULT 0, start_min int NOT NULL DEFAULT 0, end_hour int NOT NULL DEFAULT 0, end_min int NOT NULL DEFAULT 0, status varchar(255) NOT NULL DEFAULT '', work_date varchar(50) NOT NULL DEFAULT '')",
            "CREATE TABLE tills_register (till_id int IDENTITY(1,1) NOT NULL PRIMARY KEY, terminal varchar(255) NOT NULL DEFAULT '', register_id int NOT NULL DEFAULT 0, employee_id int NOT NULL DEFAULT 0, open_date varchar(50) NOT NULL DEFAULT '', close_date varchar(50) NOT NULL DEFAULT '', starting_funds decimal(18,2) NOT NULL DEFAULT 0, status varchar(255) NOT NULL DEFAULT 'O')",
            "CREATE TABLE tills_register_trans (till_id int NOT NULL DEFAULT 0, cash_paid decimal(18,2) NOT NULL DEFAULT 0, credit_paid decimal(18,2) NOT NULL DEFAULT 0, check_paid decimal(18,2) NOT NULL DEFAULT 0, giftcard_paid decimal(18,2) NOT NULL DEFAULT 0, credit_tips decimal(18,2) NOT NULL DEFAULT 0, check_tips decimal(18,2) NOT NULL DEFAULT 0, giftcard_tips decimal(18,2) NOT NULL DEFAULT 0)",
            "CREATE TABLE tills_register_log (till_id int NOT NULL DEFAULT 0, employee_id int NOT NULL DEFAULT 0, date varchar(50) NOT NULL DEFAULT '', cash_read decimal(18,2) NOT NULL DEFAULT 0, credit_read decimal(18,2) NOT NULL DEFAULT 0, check_read decimal(18,2) NOT NULL DEFAULT 0, giftcard_read decimal(18,2) NOT NULL DEFAULT 0, cash_act decimal(18,2) NOT NULL DEFAULT 0, credit_act decimal(18,2) NOT NULL DEFAULT 0, check_act decimal(18,2) NOT NULL DEFAULT 0, giftcard_act decimal(18,2) NOT NULL DEFAULT 0)"}
            ' The statement itself is the failure message, so a failed run names the DDL that did
            ' not apply.
            Assert.True(q.NonQuery(ddl), ddl)
        Next
        Return cs
    End Function

    ''' <summary>
    ''' Each test starts with the registry pointing at sa, even after a test that changed the key.
    ''' </summary>
    Public Sub New()
        PointRegistry("sa", "standin")
    End Sub

    ''' <summary>
    ''' Writes the four values MELRATRA reads to build its connection string.
    ''' </summary>
    Private Shared Sub PointRegistry(ByVal uid As String, ByVal pwd As String)
        Dim reader As New MELRATRA.RegistryReader()
        reader.SetValue("server", SqlStandIn.ServerName)
        reader.SetValue("database", "melratra_tests")
        reader.SetValue("uid", uid)
        reader.SetValue("pwd", pwd)
    End Sub

    <Fact>
    Public Sub ReturnConnStrReadsTheRegistry()
        ' With a uid and pwd set, the string is server, uid, pwd and database, followed by the
        ' caller's suffix unchanged.
        Assert.Equal("server=" & SqlStandIn.ServerName & ";uid=sa;pwd=standin;database=melratra_tests;Connect Timeout=5", MELRATRA.Security.returnConnStr("Connect Timeout=5"))
        ' Empty credentials switch the result to Integrated Security; the Finally restores sa for
        ' the tests that follow, even if the assertion fails.
        PointRegistry("", "")
        Try
            Assert.Equal("server=" & SqlStandIn.ServerName & ";database=melratra_tests;Integrated Security=true;", MELRATRA.Security.returnConnStr(""))
        Finally
            PointRegistry("sa", "standin")
        End Try
    End Sub

    <Fact>
    Public Sub QuerySelectInsertUpdateAndGetSetting()
        Dim q As New MELRATRA.Query(connStr)
        ' The database is shared, so the table is emptied first; GetSetting and the other
        ' single-value reads below then see just the row inserted here.
        Assert.True(q.NonQuery("DELETE FROM settings_pos"))
        ' The apostrophe in the name must pass through EscapeString for the INSERT to succeed and
        ' for GetSetting to return the name unchanged.
        Assert.True(q.NonQuery("INSERT INTO settings_pos (restName, receipt_size) VALUES ('" & q.EscapeString("Joe's Diner") & "', '2')"))
        Assert.Equal("Joe's Diner", q.GetSetting("restName"))
        ' receipt_size is a varchar column; SelectInteger has to convert the text '2' to 2.
        Assert.Equal(2, q.SelectInteger("SELECT receipt_size FROM settings_pos"))
        Assert.True(q.NonQuery("UPDATE settings_pos SET gratuity_amt = '9.5'"))
        ' gratuity_amt is varchar as well; the text '9.5' must come back as the decimal 9.5.
        Assert.Equal(9.5D, q.SelectDecimal("SELECT gratuity_amt FROM settings_pos", 0))
        ' One row exists after the DELETE and a single INSERT.
        Assert.Equal(1D, q.NumRows("SELECT restName FROM settings_pos"))
        ' A failing statement is logged and reported, not thrown.
        Assert.False(q.NonQuery("UPDATE no_such_table SET x = 1"))
    End Sub

    <Fact>
    Public Sub CartTotalsWithAddedAndIncludedTax()
        Dim q As New MELRATRA.Query(connStr)
        ' One code adds its rate on top (reverse 'N') and one has its rate included in the price
        ' (reverse 'Y'); their ids are then looked up by name because identity values depend on
        ' what the shared table already holds.
        q.NonQuery("INSERT INTO menu_taxcodes (taxcode_name, taxrate, reverse) VALUES ('Sales', 8.25, 'N'), ('Included', 10, 'Y')")
        Dim added As Integer = q.SelectInteger("SELECT taxcode_id FROM menu_taxcodes WHERE taxcode_name = 'Sales'")
        Dim included As Integer = q.SelectInteger("SELECT taxcode_id FROM menu_taxcodes WHERE taxcode_name = 'Included'")
        ' Order 77 has item 1 at 10 × 2 under the added tax and item 2 at 5 × 1 under the included
        ' tax.
        q.NonQuery("INSERT INTO pending_order (unique_id, id, itemid, price, quantity, taxcode, ticket, seat, status, timestamp) VALUES (501, 77, 1, 10, 2, " & added & ", 1, 1, 'O', 1), (502, 77, 2, 5, 1, " & included & ", 1, 1, 'O', 2)")
        ' The option is tied to unique_id 501, so its 1.50 is added to item 1's price before that
        ' price is multiplied by 2.
        q.NonQuery("INSERT INTO pending_options (unique_id, id, optionid, price, status, timestamp) VALUES (501, 77, 9, 1.5, 'O', 1)")
        Dim cart As New MELRATRA.Cart(connStr)
        Dim items As DataTable = Nothing, options As DataTable = Nothing
        ' Both tables are passed ByRef and come back filled with the order's lines and options.
        cart.LoadCart(items, options, 77)
        cart.getTotals(77, items, options, 1)
        ' Item 1: (10 + 1.50) x 2 = 23.00 taxed 8.25% on top = 1.8975, rounded up to 1.90.
        ' Item 2: 5.00 with 10% included = 0.4545 tax, rounded up to 0.46, moved out of the subtotal.
        Assert.Equal(27.54D, CDec(cart.subTotal))
        ' Tax total is 1.90 + 0.46 = 2.36; the subtotal above is 23.00 + 5.00 − 0.46 = 27.54.
        Assert.Equal(2.36D, CDec(cart.taxTotal))
        ' Grand total is 27.54 + 2.36 = 29.90, which equals 23.00 + 1.90 + 5.00: the included tax
        ' is only moved from the subtotal into the tax, never charged twice.
        Assert.Equal(29.9D, CDec(cart.grandTotal))
    End Sub

    <Fact>
    Public Sub KitchenFireSlipGoesToPrinterReceipts()
        Dim q As New MELRATRA.Query(connStr)
        ' The shared settings_pos row is replaced with one that has fire_send set to 'Y'.
        q.NonQuery("DELETE FROM settings_pos")
        q.NonQuery("INSERT INTO settings_pos (receipt_size, win_drivers_1, fire_send) VALUES ('2', 'N', 'Y')")
        ' Returns the slip text without printing it; the test checks its header and order id
        ' first.
        Dim slip As String = New MELRATRA.Orders(connStr).CreateKitchenFire(4711)
        Assert.Contains("PICK UP TICKET", slip)
        Assert.Contains("Order ID: 4711", slip)
        Dim printer As New MELRATRA.Printer(connStr)
        ' The slip goes in the first of ten receipt slots and the other nine are empty.
        printer._Receipt = New String() {slip, "", "", "", "", "", "", "", "", ""}
        ' The stored row is found afterwards by printer name Kitchen1, kitchen_id 12 and terminal
        ' T1.
        printer.PrintKitchen(1, "Kitchen1", "", "", "", "", "", "", "", "", "", "T1", 12)
        Dim row As String = " FROM printer_receipts WHERE printer_name = 'Kitchen1' AND kitchen_id = 12"
        ' The row is typed K, carries terminal T1 and is left with status O.
        Assert.Equal("K|T1|O", q.SelectString("SELECT type + '|' + terminal + '|' + status" & row, 0))
        Dim printed As String = q.SelectString("SELECT receipt" & row, 0)
        ' The stored text starts with an escape-prefixed header line ending in " #1" and a CRLF,
        ' and ends with the slip unchanged.
        Assert.StartsWith(Chr(27) & "|cA" & Chr(27) & "|bC" & Chr(27) & "|4C #1" & vbCrLf, printed)
        Assert.EndsWith(slip, printed)
    End Sub

    ' A paid ticket whose line cannot be copied to sales_items (the table is gone) is left open and unpaid,
    ' not closed with its sale lost.
    <Fact>
    Public Sub CloseOrderLeavesTheTicketOpenWhenItsLinesAreNotCopiedToSales()
        ' A database of its own, because sales_items is dropped here and the shared one must keep
        ' its tables.
        Dim cs As String = PosDatabase.Create("melratra_close")
        Dim q As New MELRATRA.Query(cs)
        ' One open line for order 88, ticket 1, plus its ticket row; dropping sales_items makes
        ' the copy into sales fail.
        For Each s As String In {"INSERT INTO pending_order (id, itemid, price, quantity, ticket, unique_id, status) VALUES (88, 5, 9.5, 1, 1, 601, 'O')",
                                 "INSERT INTO orders_tickets (order_id, ticket) VALUES (88, 1)", "DROP TABLE sales_items"}
            Assert.True(q.NonQuery(s), s)
        Next
        Call New MELRATRA.Orders(cs).CloseOrder(88, 1, 1, 7)
        ' The line keeps status O and the ticket keeps paid N: the close did not go through.
        Assert.Equal("O|N", q.SelectString("SELECT p.status + '|' + t.paid FROM pending_order p, orders_tickets t WHERE p.id = 88 AND t.order_id = 88", 0))
    End Sub

    ' A tipped credit row whose date is too short to read stops the tip run, and the caller is told so.
    <Fact>
    Public Sub PaycheckTipsReportARowThatStopsThem()
        ' A database of its own, since the rows this test adds stay behind for later tip runs.
        Dim cs As String = PosDatabase.Create("melratra_tips")
        Dim q As New MELRATRA.Query(cs)
        ' A tipped, approved, unbatched credit row whose date has 12 digits, for user 5 with
        ' trans_id 71.
        Assert.True(q.NonQuery("INSERT INTO orders_credit (tip, batched, approved, date, trans_id, user_id) VALUES (4, 'N', 'A', '202612171230', '71', 5)"))
        Dim credit As New MELRATRA.Credit(cs)
        ' Compared as Object because of the method's return type; this first run succeeds.
        Assert.Equal(Of Object)(True, credit.EnterPaycheckTips())
        ' The tip is recorded for employee 5 against credit transaction 71 as 4.00.
        Assert.Equal("5|4.00", q.SelectString("SELECT CONVERT(varchar(5), employee_id) + '|' + CONVERT(varchar(20), tip_amount) FROM employees_tips_paycheck WHERE credit_trans = 71", 0))
        ' This row's date has only 8 digits, so the next run stops on it and returns False.
        Assert.True(q.NonQuery("INSERT INTO orders_credit (tip, batched, approved, date, trans_id, user_id) VALUES (3, 'N', 'A', '20261217', '72', 5)"))
        Assert.Equal(Of Object)(False, credit.EnterPaycheckTips())
    End Sub

    <Fact>
    Public Sub TillOpensAndClosesWithItsTotals()
        Dim tills As New MELRATRA.Tills(connStr)
        ' OpenTill returns the new till's identity id, which is above zero, for terminal T9.
        Dim tillID As Integer = tills.OpenTill("T9", 1, 5, 100D)
        Assert.True(tillID > 0)
        ' While the till is open, CheckTillOpen returns that same id.
        Assert.Equal(tillID, CInt(tills.CheckTillOpen(1, "T9")))
        Dim q As New MELRATRA.Query(connStr)
        ' One transaction row: cash 500, credit 200, check 30, gift card 0, with tips of 40 on
        ' credit, 0 on check and 10 on gift card.
        q.NonQuery("INSERT INTO tills_register_trans (till_id, cash_paid, credit_paid, check_paid, giftcard_paid, credit_tips, check_tips, giftcard_tips) VALUES (" & tillID & ", 500, 200, 30, 0, 40, 0, 10)")
        ' The log row is written from those totals: cash_read = 500 − 40 − 0 − 10 = 450,
        ' credit_read = 200 + 40 = 240, check_read = 30 + 0 = 30 and giftcard_read = 0 + 10 = 10.
        tills.CloseTill(tillID)
        ' Once the till is closed, CheckTillOpen returns 0.
        Assert.Equal(0, CInt(tills.CheckTillOpen(1, "T9")))
        ' Read cash is cash less the non-cash tips; each non-cash total adds its tips back.
        Assert.Equal("5|450.00|240.00|30.00|10.00", q.SelectString("SELECT CONVERT(varchar(10), employee_id) + '|' + CONVERT(varchar(20), cash_read) + '|' + CONVERT(varchar(20), credit_read) + '|' + CONVERT(varchar(20), check_read) + '|' + CONVERT(varchar(20), giftcard_read) FROM tills_register_log WHERE till_id = " & tillID, 0))
    End Sub

    ''' <summary>Starts the web stand-in (stubs/WebApi) on a free loopback port holding the given data;
    ''' it ends with the test process.</summary>
    Friend Shared Function StartWebApi(ByVal heldJson As String) As Integer
        ' Found from the repository root; the compiled dll is looked for under bin\Debug.
        Dim dir As String = IO.Path.Combine(SqlStandIn.RepoRoot(), "stubs", "WebApi")
        Dim dll As String = IO.Path.Combine(dir, "bin", "Debug", "WebApiStandIn.dll")
        ' The project is built only when the dll is missing, and the build finishes before the
        ' process is started.
        If Not IO.File.Exists(dll) Then Process.Start(New ProcessStartInfo("dotnet", "build """ & dir & """ -nologo -v q") With {.UseShellExecute = False}).WaitForExit()
        ' A free loopback port is found as in the MariaDB setup and passed to the process.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        ' The JSON goes to a temp file whose path is passed with --data.
        Dim dataFile As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(dataFile, heldJson)
        ' It says when it listens; a connection made while its HttpListener starts can crash it, so none is tried.
        Dim standIn As Process = Process.Start(New ProcessStartInfo("dotnet", """" & dll & """ --port " & port & " --data """ & dataFile & """ --parent " & Process.GetCurrentProcess().Id) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' ReadLine blocks until the process writes its first line; Nothing means stdout closed
        ' without one, so the start is reported as failed.
        If standIn.StandardOutput.ReadLine() IsNot Nothing Then Return port
        Throw New InvalidOperationException("web API stand-in did not start: " & dll)
    End Function

    <Fact>
    Public Sub ScheduleSyncThroughUApi()
        ' The service holds location L1 and schedule 7 with a single Monday shift for employee 5,
        ' job 2.
        Dim port As Integer = StartWebApi("{""locations"":[{""api_id"":""L1"",""api_key"":""k-123""}]," &
            """schedules"":[{""schedID"":7,""start_date"":""2026-12-14"",""date_approved"":""2026-12-10 09:30:00"",""date_created"":""20261209"",""manager_approved"":3,""status"":""A""}]," &
            """shifts"":[{""schedID"":7,""day_of_week"":""Mon"",""empID"":5,""jobID"":2,""start_hour"":""09"",""start_min"":""00"",""end_hour"":""17"",""end_min"":""30"",""status"":""A"",""work_date"":""2026-12-14""}]}")
        Dim q As New MELRATRA.Query(connStr)
        q.NonQuery("DELETE FROM settings_api")
        ' The key is stored encrypted with SQL Server's ENCRYPTBYPASSPHRASE, and the URL is given
        ' without a scheme.
        q.NonQuery("INSERT INTO settings_api (api_url, api_id, api_key, location_id) VALUES ('127.0.0.1:" & port & "/api/', 'L1', ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'k-123'), '9')")
        ' Syncs for terminal T1 and writes the schedule and its shifts into the local tables.
        Call New MELRATRA.ScheduleGofer(connStr, "T1").SyncSchedule()
        ' The dashed date and the date-time from the service are stored as digits only, without
        ' dashes, spaces or colons.
        Dim scheduleID As Integer = q.SelectInteger("SELECT schedule_id FROM employees_schedules WHERE start_date = '20261214' AND date_approved = '20261210093000'")
        Assert.True(scheduleID > 0)
        ' Hours and minutes are stored as ints, so "09" and "00" come back as 9 and 0.
        Assert.Equal("5|2|9:0-17:30", q.SelectString("SELECT CONVERT(varchar(5), employee_id) + '|' + CONVERT(varchar(5), job_id) + '|' + CONVERT(varchar(5), start_hour) + ':' + CONVERT(varchar(5), start_min) + '-' + CONVERT(varchar(5), end_hour) + ':' + CONVERT(varchar(5), end_min) FROM employees_schedules_data WHERE schedule_id = " & scheduleID))
    End Sub

    ' The service approves a schedule again with a new date: its old row is replaced and takes its shifts with it.
    <Fact>
    Public Sub ScheduleApprovedAgainIsSyncedWithoutItsOldShifts()
        Dim q As New MELRATRA.Query(connStr)
        q.NonQuery("DELETE FROM settings_api")
        ' api_url is left out here; each pass sets it to that pass's new port.
        q.NonQuery("INSERT INTO settings_api (api_id, api_key, location_id) VALUES ('L1', ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'k-123'), '9')")
        ' The same schedule 8 is served twice, the second time with a later approval.
        For Each approved As String In {"2026-12-17 09:30:00", "2026-12-18 10:00:00"}
            ' A new web process on its own port for each pass, holding that pass's approval.
            Dim port As Integer = StartWebApi("{""locations"":[{""api_id"":""L1"",""api_key"":""k-123""}]," &
                """schedules"":[{""schedID"":8,""start_date"":""2026-12-21"",""date_approved"":""" & approved & """,""date_created"":""20261216"",""manager_approved"":3,""status"":""A""}]," &
                """shifts"":[{""schedID"":8,""day_of_week"":""Mon"",""empID"":5,""jobID"":2,""start_hour"":""09"",""start_min"":""00"",""end_hour"":""17"",""end_min"":""30"",""status"":""A"",""work_date"":""2026-12-21""}]}")
            q.NonQuery("UPDATE settings_api SET api_url = '127.0.0.1:" & port & "/api/'")
            Call New MELRATRA.ScheduleGofer(connStr, "T1").SyncSchedule()
        Next
        ' Only the later approval remains for this start date.
        Assert.Equal("20261218100000", q.SelectString("SELECT date_approved FROM employees_schedules WHERE start_date = '20261221'", 0))
        ' No shift row may point at a schedule row that no longer exists.
        Assert.Equal(0, q.SelectInteger("SELECT COUNT(*) FROM employees_schedules_data WHERE schedule_id NOT IN (SELECT schedule_id FROM employees_schedules)", 0))
    End Sub

    <Fact>
    Public Sub ReturnTimeStampGivesUnixSeconds()
        ' The Unix seconds are turned into local time; returnTimeStamp has to remove the local
        ' offset again to return the same number.
        Dim local As Date = DateTimeOffset.FromUnixTimeSeconds(1577836800).LocalDateTime
        Assert.Equal(1577836800, CInt(New MELRATRA.Time().returnTimeStamp(local)))
    End Sub

    <Fact>
    Public Sub VfdDisplayTextReachesThePoleDisplay()
        ' A pole display named MelratraPole is there when its file is in the OPOS device folder.
        Dim device As String = IO.Path.Combine(OposStandIns.OposDevice.Folder, "MelratraPole.txt")
        ' The folder and an empty file named after the device are enough for MelratraPole to be
        ' found.
        IO.Directory.CreateDirectory(OposStandIns.OposDevice.Folder)
        IO.File.WriteAllText(device, "")
        Dim vfd As New MELRATRA.VFDDisplay("MelratraPole")
        ' Each line is 20 characters: "COFFEE" is padded with 14 spaces on the right, and "$2.50"
        ' has 15 spaces on its left.
        vfd.WriteMessage("COFFEE", "$2.50")
        Assert.Equal({"COFFEE              ", "               $2.50"}, OposLineDisplay_CCO.OPOSLineDisplay.Screen("MelratraPole"))
        ' Closes the device at the end of the test.
        vfd.Close()
    End Sub
End Class
