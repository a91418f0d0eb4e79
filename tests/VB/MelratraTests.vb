Imports Xunit

' MELRATRA as MiraZo calls it, against a database on the SQL Server stand-in holding the few tables
' these jobs use. MELRATRA finds its database through HKCU\SOFTWARE\MELRATRA, so the tests point
' that key at the test database; the collection keeps other users of the key from running alongside.
<Collection("HKCU\SOFTWARE\MELRATRA")>
Public Class MelratraTests
    Private Shared ReadOnly connStr As String = Setup()

    Private Shared Function Setup() As String
        ' MELRATRA logs through GalleTia's ErrorLog, to logs\obtador.log under the current folder.
        IO.Directory.CreateDirectory("logs")
        Dim cs As String = SqlStandIn.CreateDatabase("melratra_tests")
        Dim q As New MELRATRA.Query(cs)
        For Each ddl As String In {
            "CREATE TABLE settings_pos (id int IDENTITY(1,1), restName varchar(50), receipt_size int, tax_rate decimal(10,4), random_order_id varchar(1), win_drivers_1 varchar(1), fire_send varchar(1), group_till varchar(1), gratuityTax varchar(1), open_grat varchar(1), gratuity_amt decimal(10,2))",
            "CREATE TABLE settings_api (api_url varchar(200), api_id varchar(50), api_key varbinary(max), location_id varchar(20))",
            "CREATE TABLE settings_terminals (terminal_id int IDENTITY(1,1), terminal varchar(50), till_terminal varchar(50))",
            "CREATE TABLE pending_order (unique_id int, id int, itemID int, price decimal(10,2), quantity decimal(10,2), taxcode int, ticket int, seat int, status varchar(1), discounted varchar(1), special_id int, timestamp int)",
            "CREATE TABLE pending_options (unique_id int, id int, optionID int, price decimal(10,2), status varchar(1), timestamp int)",
            "CREATE TABLE menu_items (item_id int, taxable int, discountable varchar(1))",
            "CREATE TABLE menu_taxcodes (taxcode_id int, taxrate decimal(10,4), reverse varchar(1), override varchar(1))",
            "CREATE TABLE orders_coupons (coupon_id int, customer_id int, order_id int, ticket_id int, amount decimal(10,2))",
            "CREATE TABLE coupons_advanced (coupon_id int, type varchar(1), type_variable decimal(10,2), maxvalue decimal(10,2), type_per varchar(1), taxable varchar(1))",
            "CREATE TABLE orders_tickets (order_id int, ticket int, grat_amt decimal(10,2))",
            "CREATE TABLE orders_kitchen_sequence (printer_name varchar(50), seq_num int)",
            "CREATE TABLE printer_receipts (id int IDENTITY(1,1), time varchar(14), printer_name varchar(50), receipt varchar(max), barcode varchar(50), type varchar(1), terminal varchar(50), image varchar(1), kitchen_id int, status varchar(1) DEFAULT 'O')",
            "CREATE TABLE api_tracking (tracking int IDENTITY(1,1), terminal varchar(50))",
            "CREATE TABLE employees_schedules (schedule_id int IDENTITY(1,1), start_date varchar(8), status varchar(1), manager_approved int, date_approved varchar(14), manager_created int, date_created varchar(20))",
            "CREATE TABLE employees_schedules_data (schedule_id int, day_of_week varchar(10), job_id int, employee_id int, start_hour varchar(2), start_min varchar(2), end_hour varchar(2), end_min varchar(2), status varchar(1), work_date varchar(10))",
            "CREATE TABLE tills_register (till_id int IDENTITY(1,1), terminal varchar(50), register_id int, employee_id int, open_date varchar(14), close_date varchar(14), starting_funds decimal(10,2), status varchar(1) DEFAULT 'O')",
            "CREATE TABLE tills_register_trans (till_id int, cash_paid decimal(10,2), credit_paid decimal(10,2), check_paid decimal(10,2), giftcard_paid decimal(10,2), credit_tips decimal(10,2), check_tips decimal(10,2), giftcard_tips decimal(10,2))",
            "CREATE TABLE tills_register_log (till_id int, employee_id int, date varchar(14), cash_read decimal(10,2), credit_read decimal(10,2), check_read decimal(10,2), giftcard_read decimal(10,2), cash_act decimal(10,2), credit_act decimal(10,2), check_act decimal(10,2), giftcard_act decimal(10,2))"}
            Assert.True(q.NonQuery(ddl), ddl)
        Next
        Return cs
    End Function

    Public Sub New()
        PointRegistry("sa", "standin")
    End Sub

    Private Shared Sub PointRegistry(ByVal uid As String, ByVal pwd As String)
        Dim reader As New MELRATRA.RegistryReader()
        reader.SetValue("server", SqlStandIn.ServerName)
        reader.SetValue("database", "melratra_tests")
        reader.SetValue("uid", uid)
        reader.SetValue("pwd", pwd)
    End Sub

    <Fact>
    Public Sub ReturnConnStrReadsTheRegistry()
        Assert.Equal("server=" & SqlStandIn.ServerName & ";uid=sa;pwd=standin;database=melratra_tests;Connect Timeout=5", MELRATRA.Security.returnConnStr("Connect Timeout=5"))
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
        Assert.True(q.NonQuery("DELETE FROM settings_pos"))
        Assert.True(q.NonQuery("INSERT INTO settings_pos (restName, receipt_size, tax_rate) VALUES ('" & q.EscapeString("Joe's Diner") & "', 2, 8.25)"))
        Assert.Equal("Joe's Diner", q.GetSetting("restName"))
        Assert.Equal(2, q.SelectInteger("SELECT receipt_size FROM settings_pos"))
        Assert.True(q.NonQuery("UPDATE settings_pos SET tax_rate = 9.5"))
        Assert.Equal(9.5D, q.SelectDecimal("SELECT tax_rate FROM settings_pos", 0))
        Assert.Equal(1D, q.NumRows("SELECT restName FROM settings_pos"))
        ' A failing statement is logged and reported, not thrown.
        Assert.False(q.NonQuery("UPDATE no_such_table SET x = 1"))
        ' The unqualified helpers (MELRATRA.DataAccess) run on the registry's connection.
        Assert.Equal("Joe's Diner", MELRATRA.DataAccess.SelectString("SELECT restName FROM settings_pos"))
    End Sub

    <Fact>
    Public Sub DecryptsWhatWasEncrypted()
        Dim q As New MELRATRA.Query(connStr)
        q.NonQuery("DELETE FROM settings_api")
        q.NonQuery("INSERT INTO settings_api (api_url, api_key) VALUES ('127.0.0.1/api/', ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'k-123'))")
        Assert.Equal("k-123", q.GetSetting("api_key", "settings_api", True))
        Assert.NotEqual("k-123", q.GetSetting("CONVERT(varchar(max), api_key)", "settings_api"))
    End Sub

    <Fact>
    Public Sub CartTotalsWithAddedAndIncludedTax()
        Dim q As New MELRATRA.Query(connStr)
        q.NonQuery("DELETE FROM menu_taxcodes")
        q.NonQuery("INSERT INTO menu_taxcodes (taxcode_id, taxrate, reverse, override) VALUES (1, 8.25, 'N', 'N'), (2, 10, 'Y', 'N')")
        q.NonQuery("INSERT INTO pending_order (unique_id, id, itemID, price, quantity, taxcode, ticket, seat, status, special_id, timestamp) VALUES (501, 77, 1, 10, 2, 1, 1, 1, 'O', 0, 1), (502, 77, 2, 5, 1, 2, 1, 1, 'O', 0, 2)")
        q.NonQuery("INSERT INTO pending_options (unique_id, id, optionID, price, status, timestamp) VALUES (501, 77, 9, 1.5, 'O', 1)")
        Dim cart As New MELRATRA.Cart(connStr)
        Dim items As DataTable = Nothing, options As DataTable = Nothing
        cart.LoadCart(items, options, 77)
        cart.getTotals(77, items, options, 1)
        ' Item 1: (10 + 1.50) x 2 = 23.00 taxed 8.25% on top = 1.8975, rounded up to 1.90.
        ' Item 2: 5.00 with 10% included = 0.4545 tax, rounded up to 0.46, moved out of the subtotal.
        Assert.Equal(27.54D, CDec(cart.subTotal))
        Assert.Equal(2.36D, CDec(cart.taxTotal))
        Assert.Equal(29.9D, CDec(cart.grandTotal))
    End Sub

    <Fact>
    Public Sub KitchenFireSlipGoesToPrinterReceipts()
        Dim q As New MELRATRA.Query(connStr)
        q.NonQuery("DELETE FROM settings_pos")
        q.NonQuery("INSERT INTO settings_pos (receipt_size, random_order_id, win_drivers_1, fire_send) VALUES (2, 'N', 'N', 'Y')")
        Dim slip As String = New MELRATRA.Orders(connStr).CreateKitchenFire(4711)
        Assert.Contains("PICK UP TICKET", slip)
        Assert.Contains("Order ID: 4711", slip)
        Dim printer As New MELRATRA.Printer(connStr)
        printer._Receipt = New String() {slip, "", "", "", "", "", "", "", "", ""}
        printer.PrintKitchen(1, "Kitchen1", "", "", "", "", "", "", "", "", "", "T1", 12)
        Dim row As String = " FROM printer_receipts WHERE printer_name = 'Kitchen1' AND kitchen_id = 12"
        Assert.Equal("K|T1|O", q.SelectString("SELECT type + '|' + terminal + '|' + status" & row, 0))
        Dim printed As String = q.SelectString("SELECT receipt" & row, 0)
        Assert.StartsWith(Chr(27) & "|cA" & Chr(27) & "|bC" & Chr(27) & "|4C #1" & vbCrLf, printed)
        Assert.EndsWith(slip, printed)
    End Sub

    <Fact>
    Public Sub TillOpensAndClosesWithItsTotals()
        Dim tills As New MELRATRA.Tills(connStr)
        Dim tillID As Integer = tills.OpenTill("T9", 1, 5, 100D)
        Assert.True(tillID > 0)
        Assert.Equal(tillID, CInt(tills.CheckTillOpen(1, "T9")))
        Dim q As New MELRATRA.Query(connStr)
        q.NonQuery("INSERT INTO tills_register_trans VALUES (" & tillID & ", 500, 200, 30, 0, 40, 0, 10)")
        tills.CloseTill(tillID)
        Assert.Equal(0, CInt(tills.CheckTillOpen(1, "T9")))
        ' Read cash is cash less the non-cash tips; each non-cash total adds its tips back.
        Assert.Equal("5|450.00|240.00|30.00|10.00", q.SelectString("SELECT CONVERT(varchar(10), employee_id) + '|' + CONVERT(varchar(20), cash_read) + '|' + CONVERT(varchar(20), credit_read) + '|' + CONVERT(varchar(20), check_read) + '|' + CONVERT(varchar(20), giftcard_read) FROM tills_register_log WHERE till_id = " & tillID, 0))
    End Sub

    ''' <summary>Starts the web stand-in (stubs/WebApi) on a free loopback port holding the given data;
    ''' it ends with the test process.</summary>
    Private Shared Function StartWebApi(ByVal heldJson As String) As Integer
        Dim dir As String = IO.Path.Combine(SqlStandIn.RepoRoot(), "stubs", "WebApi")
        Dim dll As String = IO.Path.Combine(dir, "bin", "Debug", "WebApiStandIn.dll")
        If Not IO.File.Exists(dll) Then Process.Start(New ProcessStartInfo("dotnet", "build """ & dir & """ -nologo -v q") With {.UseShellExecute = False}).WaitForExit()
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim dataFile As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(dataFile, heldJson)
        Process.Start(New ProcessStartInfo("dotnet", """" & dll & """ --port " & port & " --data """ & dataFile & """ --parent " & Process.GetCurrentProcess().Id) With {.UseShellExecute = False})
        For i As Integer = 1 To 100
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Return port
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Throw New InvalidOperationException("web API stand-in did not start: " & dll)
    End Function

    <Fact>
    Public Sub ScheduleSyncThroughUApiAndActivationRefused()
        Dim port As Integer = StartWebApi("{""locations"":[{""api_id"":""L1"",""api_key"":""k-123""}]," &
            """schedules"":[{""schedID"":7,""start_date"":""2026-12-14"",""date_approved"":""2026-12-10 09:30:00"",""date_created"":""20261209"",""manager_approved"":3,""status"":""A""}]," &
            """shifts"":[{""schedID"":7,""day_of_week"":""Mon"",""empID"":5,""jobID"":2,""start_hour"":""09"",""start_min"":""00"",""end_hour"":""17"",""end_min"":""30"",""status"":""A"",""work_date"":""2026-12-14""}]}")
        Dim q As New MELRATRA.Query(connStr)
        q.NonQuery("DELETE FROM settings_api")
        q.NonQuery("INSERT INTO settings_api (api_url, api_id, api_key, location_id) VALUES ('127.0.0.1:" & port & "/api/', 'L1', ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'k-123'), '9')")
        Call New MELRATRA.ScheduleGofer(connStr, "T1").SyncSchedule()
        Dim scheduleID As Integer = q.SelectInteger("SELECT schedule_id FROM employees_schedules WHERE start_date = '20261214' AND date_approved = '20261210093000'")
        Assert.True(scheduleID > 0)
        Assert.Equal("5|2|09:00-17:30", q.SelectString("SELECT CONVERT(varchar(5), employee_id) + '|' + CONVERT(varchar(5), job_id) + '|' + start_hour + ':' + start_min + '-' + end_hour + ':' + end_min FROM employees_schedules_data WHERE schedule_id = " & scheduleID))
        ' The licence server refuses every serial.
        Dim api As New MELRATRA.uAPI(connStr, "T1")
        Dim serial As New Dictionary(Of String, String) From {{"serial", "1234-5678"}}
        Dim parsed As Object = api.ParseResult(api.SendRequest("activate.php", "", "", serial, "Activating", "POST", True))
        Assert.False(CBool(parsed("success")))
    End Sub

    <Fact>
    Public Sub ReturnTimeStampGivesUnixSeconds()
        Dim local As Date = DateTimeOffset.FromUnixTimeSeconds(1577836800).LocalDateTime
        Dim expected As Integer = 1577836800 - If(Now.IsDaylightSavingTime, 3600, 0)
        Assert.Equal(expected, CInt(New MELRATRA.Time().returnTimeStamp(local)))
    End Sub

    <Fact>
    Public Sub ThemeReadsItsIniFile()
        Dim theme As New MELRATRA.Theme("melratra_test")
        Dim ini As String = theme.themePath & "theme.ini"
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(ini))
        IO.File.WriteAllText(ini, "; test theme" & vbCrLf & "[BUTTONS]" & vbCrLf & "btnColorRed=menu_red.png" & vbCrLf & "[COLORS]" & vbCrLf & "FuncText = FF8800" & vbCrLf)
        Assert.Equal("menu_red.png", theme.getButton("btnColorRed"))
        Assert.Equal("#FF8800", theme.getColor("functext"))
        Assert.Equal("", theme.getFont("FUNCBUTTONS"))
    End Sub

    <Fact>
    Public Sub VfdDisplayTextReachesThePoleDisplay()
        ' A pole display named MelratraPole is there when its file is in the OPOS device folder.
        Dim device As String = IO.Path.Combine(OposStandIns.OposDevice.Folder, "MelratraPole.txt")
        IO.Directory.CreateDirectory(OposStandIns.OposDevice.Folder)
        IO.File.WriteAllText(device, "")
        Dim vfd As New MELRATRA.VFDDisplay("MelratraPole")
        vfd.WriteMessage("COFFEE", "$2.50")
        Assert.Equal({"COFFEE              ", "               $2.50"}, OposLineDisplay_CCO.OPOSLineDisplay.Screen("MelratraPole"))
        vfd.Close()
    End Sub
End Class
