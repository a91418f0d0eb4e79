Imports System.Configuration
Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>
''' winprtspl's polling pass (Form1.tmrPrinters_Tick) on printer_receipts rows in the SQL Server stand-in,
''' printing to the OPOS printer and drawer stand-ins (a device is there when its file is in OPOS_STANDIN_DIR)
''' and, for 'W' rows, to a CUPS printer named Kitchen.
''' </summary>
<Collection("HKCU\SOFTWARE\MELRATRA")>
Public Class WinprtsplTests
    Implements IDisposable

    Private Shared ReadOnly connStr As String = SqlStandIn.CreateDatabase("winprtspl_tests")
    Private ReadOnly devices As String = Path.Combine(Path.GetTempPath(), "opos-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly db As New MELRATRA.Query(connStr)
    Private Shared ReadOnly settings As ApplicationSettingsBase = Type.GetType("winprtspl.My.MySettings, winprtspl").GetProperty("Default").GetValue(Nothing)

    Public Sub New()
        Directory.CreateDirectory(devices)
        Directory.CreateDirectory("logs")
        Environment.SetEnvironmentVariable("OPOS_STANDIN_DIR", devices)
        ' The tables winprtspl reads and writes, with the columns it uses.
        db.NonQuery("IF OBJECT_ID('printer_receipts') IS NULL CREATE TABLE printer_receipts (receipt_id INT IDENTITY(1,1) PRIMARY KEY, printer_name VARCHAR(50), receipt VARCHAR(MAX), type VARCHAR(1), status VARCHAR(1), barcode VARCHAR(50), redirect VARCHAR(1), retry INT, image VARCHAR(1))")
        db.NonQuery("IF OBJECT_ID('notifications') IS NULL CREATE TABLE notifications (id INT IDENTITY(1,1) PRIMARY KEY, description VARCHAR(50), type VARCHAR(1), date VARCHAR(14), text VARCHAR(MAX))")
        db.NonQuery("IF OBJECT_ID('printers') IS NULL CREATE TABLE printers (printer_name VARCHAR(50), type VARCHAR(1))")
        ' Form1 takes its connection from MELRATRA's registry key.
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\MELRATRA")
            key.SetValue("server", SqlStandIn.ServerName)
            key.SetValue("database", "winprtspl_tests")
            key.SetValue("uid", "sa")
            key.SetValue("pwd", "standin")
        End Using
    End Sub

    ''' <summary>Names the spooler's printers 1-8 and drawer 1 (My.Settings, POS-X off), plugs in the devices
    ''' named in plugged, makes the form and runs its start-up tick.</summary>
    Private Function StartSpooler(ByVal printers As String(), ByVal drawer As String, ParamArray plugged As String()) As winprtspl.Form1
        settings("POSX") = False
        For i As Integer = 1 To 8
            settings("printer" & i) = If(i <= printers.Length, printers(i - 1), "")
        Next
        settings("drawer1") = drawer
        settings("drawer2") = ""
        For Each name As String In plugged
            File.WriteAllText(Path.Combine(devices, name & ".txt"), "")
        Next
        Dim form As New winprtspl.Form1
        Tick(form, "tmrStartUp_Tick")
        Return form
    End Function

    ''' <summary>Sends the spooler's Windows-printed pages to a file.</summary>
    Private Shared Sub PrintToFile(ByVal form As winprtspl.Form1, ByVal page As String)
        Dim doc As PrintDocument = GetType(winprtspl.Form1).GetProperty("PrintDocument1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
        doc.PrinterSettings.PrintToFile = True
        doc.PrinterSettings.PrintFileName = page
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(devices, True)
    End Sub

    Private Shared Sub Tick(ByVal form As winprtspl.Form1, ByVal handler As String)
        GetType(winprtspl.Form1).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {form, EventArgs.Empty})
    End Sub

    Private Function AddRow(ByVal printer As String, ByVal type As String, ByVal receipt As String) As Integer
        db.NonQuery("INSERT INTO printer_receipts (printer_name, receipt, type, status, barcode, redirect, retry, image) VALUES ('" & printer & "', '" & db.EscapeString(receipt) & "', '" & type & "', 'O', '0', 'N', 0, 'N')")
        Return db.SelectInteger("SELECT MAX(receipt_id) FROM printer_receipts", 0)
    End Function

    Private Function Status(ByVal id As Integer) As String
        Return db.SelectString("SELECT status FROM printer_receipts WHERE receipt_id = " & id, 0)
    End Function

    Private Function Output(ByVal device As String) As String
        Return File.ReadAllText(Path.Combine(devices, device & ".txt"))
    End Function

    ' The first receipt after the start prints; with the printer gone the next one fails (its result code
    ' logged), and once the printer is back the one after that prints on the reclaimed printer.
    <Fact>
    Public Sub ReceiptIsPrintedAndMarkedDone()
        Using form As winprtspl.Form1 = StartSpooler({"Receipt1"}, "", "Receipt1")
            Dim id As Integer = AddRow("Receipt1", "R", "Table 4" & vbCrLf & "2 Coffee   5.00" & vbCrLf)
            Tick(form, "tmrPrinters_Tick")
            Assert.Equal("C", Status(id))
            Assert.Contains("2 Coffee   5.00", Output("Receipt1"))
            File.Delete(Path.Combine(devices, "Receipt1.txt"))
            id = AddRow("Receipt1", "R", "Table 5" & vbCrLf)
            Tick(form, "tmrPrinters_Tick")
            Assert.Equal("E", Status(id))
            Assert.Contains("Result Code: 108", File.ReadAllText(Path.Combine("logs", "obtador.log")))
            File.WriteAllText(Path.Combine(devices, "Receipt1.txt"), "")
            id = AddRow("Receipt1", "R", "Table 6" & vbCrLf)
            Tick(form, "tmrPrinters_Tick")
            Assert.Equal("C", Status(id))
            Assert.Contains("Table 6", Output("Receipt1"))
        End Using
    End Sub

    ' The settings window shows POS-X saved off unticked, and Save untouched keeps it off.
    <Fact>
    Public Sub SettingsShowPosXSavedOff()
        settings("POSX") = False
        Dim form As New winprtspl.frmSettings, ticked As Boolean = True
        Drive(form, Sub() ticked = CType(form.Controls.Find("chkPOSX", True)(0), CheckBox).Checked, Press(Of winprtspl.frmSettings)("Button1"))
        Assert.False(ticked)
        Assert.False(settings("POSX"))
    End Sub

    <Fact>
    Public Sub DrawerRowOpensTheDrawer()
        Using form As winprtspl.Form1 = StartSpooler({"Receipt2"}, "Drawer2", "Receipt2", "Drawer2")
            Dim id As Integer = AddRow("Drawer2", "D", "")
            Tick(form, "tmrPrinters_Tick")
            Assert.Equal("C", Status(id))
            Assert.Contains("[drawer opened", Output("Drawer2"))
        End Using
    End Sub

    ' A kitchen ticket for a printer that is not there fails three passes (retry 1-3); the fourth adds a
    ' notification and moves it to the other kitchen printer, which prints it under a REDIRECT heading.
    <Fact>
    Public Sub KitchenTicketIsRetriedThenRedirected()
        db.NonQuery("INSERT INTO printers (printer_name, type) VALUES ('KitchenGone', 'K')")
        db.NonQuery("INSERT INTO printers (printer_name, type) VALUES ('KitchenB', 'K')")
        Using form As winprtspl.Form1 = StartSpooler({"KitchenGone", "KitchenB"}, "", "KitchenB")
            Dim id As Integer = AddRow("KitchenGone", "K", "1 Burger" & vbCrLf)
            For pass As Integer = 1 To 3
                Tick(form, "tmrPrinters_Tick")
                Assert.Equal(pass, db.SelectInteger("SELECT retry FROM printer_receipts WHERE receipt_id = " & id, 0))
            Next
            Assert.Equal(0, db.SelectInteger("SELECT COUNT(*) FROM notifications WHERE text = 'Printer KitchenGone failed to print.'", 0))
            Tick(form, "tmrPrinters_Tick")
            Assert.Equal("KitchenB", db.SelectString("SELECT printer_name FROM printer_receipts WHERE receipt_id = " & id, 0))
            Assert.Equal(1, db.SelectInteger("SELECT COUNT(*) FROM notifications WHERE text = 'Printer KitchenGone failed to print.'", 0))
            Tick(form, "tmrPrinters_Tick")
            Assert.Equal("C", Status(id))
            Assert.Matches("REDIRECT.*\r\n1 Burger", Output("KitchenB"))
        End Using
    End Sub

    ' A 'W' row is RTF for a printer of the system's printing (CUPS here), drawn by RichTextBoxPrintCtrl; the
    ' page goes to a file so that it can be looked at.
    <Fact>
    Public Sub RtfRowIsPrintedOnAWindowsPrinter()
        Using form As winprtspl.Form1 = StartSpooler({"Kitchen"}, "")
            Dim page As String = Path.Combine(devices, "Kitchen.ps")
            PrintToFile(form, page)
            Dim id As Integer = AddRow("Kitchen", "W", "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0\fs28 Table 7\par 1 Soup\par}")
            Tick(form, "tmrPrinters_Tick")
            Assert.Equal("C", Status(id))
            Assert.StartsWith("%!PS", File.ReadAllText(page))
        End Using
    End Sub

    ''' <summary>The tables of the POS's Windows-printed kitchen tickets (printer_receipts_driver) and of the order lines they are built from.</summary>
    Private Sub DriverTables()
        db.NonQuery("IF OBJECT_ID('printer_receipts_driver') IS NULL CREATE TABLE printer_receipts_driver (row_id INT IDENTITY(1,1) PRIMARY KEY, printer_name VARCHAR(50), order_id INT, method VARCHAR(1), station_id INT, station_name VARCHAR(50), employee_id INT, terminal VARCHAR(10), kitchen_id INT, total_items INT, invoice_id VARCHAR(10), table_id INT, seat_num VARCHAR(1), kitchen_out VARCHAR(1), status VARCHAR(1))")
        db.NonQuery("IF OBJECT_ID('pending_order') IS NULL CREATE TABLE pending_order (unique_id INT, id INT, quantity DECIMAL(18,2), item_name VARCHAR(50), price DECIMAL(18,2), itemid INT, printed VARCHAR(1), print_priority INT, printer1 INT, printer2 INT, special_id INT, isApp VARCHAR(1), seat INT)")
        db.NonQuery("IF OBJECT_ID('pending_options') IS NULL CREATE TABLE pending_options (unique_id INT, option_name VARCHAR(50), modifier VARCHAR(50), optionID INT, qty_mod VARCHAR(10), price DECIMAL(18,2))")
        db.NonQuery("IF OBJECT_ID('settings_pos') IS NULL CREATE TABLE settings_pos (kitchen_group VARCHAR(1))")
    End Sub

    Private Function AddDriverRow(ByVal orderID As Integer, ByVal bySeat As String) As Integer
        db.NonQuery("INSERT INTO printer_receipts_driver (printer_name, order_id, method, station_id, station_name, employee_id, terminal, kitchen_id, total_items, invoice_id, table_id, seat_num, kitchen_out, status) " &
                    "VALUES ('Kitchen', " & orderID & ", 'D', 0, 'Grill', 1, 'T1', 3, 2, '0', 0, '" & bySeat & "', 'N', 'O')")
        Return db.SelectInteger("SELECT MAX(row_id) FROM printer_receipts_driver", 0)
    End Function

    ' After a polling pass, a flat ticket and a ticket by seat (kitchen_group on, two seats) are built from their
    ' order's lines on station 1 and printed; their lines are marked printed and their rows done.
    <Fact>
    Public Sub DriverTicketsAreBuiltAfterAPollingPass()
        DriverTables()
        db.NonQuery("DELETE FROM settings_pos")
        db.NonQuery("INSERT INTO settings_pos (kitchen_group) VALUES ('Y')")
        db.NonQuery("INSERT INTO pending_order (unique_id, id, quantity, item_name, price, itemid, printed, print_priority, printer1, printer2, special_id, isApp, seat) VALUES " &
                    "(7101, 71, 1, 'Soup', 4, 5, 'N', 1, 1, 0, 0, 'N', 1), (7201, 72, 1, 'Steak', 20, 6, 'N', 1, 1, 0, 0, 'N', 1), (7202, 72, 2, 'Fries', 3, 7, 'N', 1, 1, 0, 0, 'N', 2)")
        Using form As winprtspl.Form1 = StartSpooler({"Kitchen"}, "")
            PrintToFile(form, Path.Combine(devices, "Kitchen.ps"))
            Tick(form, "tmrPrinters_Tick")
            Dim flat As Integer = AddDriverRow(71, "N"), bySeat As Integer = AddDriverRow(72, "Y")
            form.LoadReceipt()
            Assert.Equal("C|C", db.SelectString("SELECT MIN(status) + '|' + MAX(status) FROM printer_receipts_driver WHERE row_id IN (" & flat & ", " & bySeat & ")", 0))
            Assert.Equal(0, db.SelectInteger("SELECT COUNT(*) FROM pending_order WHERE id IN (71, 72) AND printed <> 'Y'", 0))
        End Using
    End Sub

    ' The two lines of one special (a combo) print under the special's menu name, once.
    <Fact>
    Public Sub DriverTicketPrintsTheNameOfASpecialOnce()
        DriverTables()
        db.NonQuery("DELETE FROM settings_pos")
        db.NonQuery("IF OBJECT_ID('orders_special_id') IS NULL CREATE TABLE orders_special_id (special_uid INT, special_id INT)")
        db.NonQuery("IF OBJECT_ID('menu_menus') IS NULL CREATE TABLE menu_menus (menu_id INT, menu_name VARCHAR(50))")
        db.NonQuery("INSERT INTO orders_special_id VALUES (740, 3)")
        db.NonQuery("INSERT INTO menu_menus VALUES (3, 'Lunch Combo')")
        db.NonQuery("INSERT INTO pending_order (unique_id, id, quantity, item_name, price, itemid, printed, print_priority, printer1, printer2, special_id, isApp, seat) VALUES " &
                    "(7401, 74, 1, 'Burger', 0, 8, 'N', 1, 1, 0, 740, 'N', 1), (7402, 74, 1, 'Cola', 0, 9, 'N', 1, 1, 0, 740, 'N', 1)")
        Using form As winprtspl.Form1 = StartSpooler({"Kitchen"}, "")
            PrintToFile(form, Path.Combine(devices, "Kitchen.ps"))
            AddDriverRow(74, "N")
            form.LoadReceipt()
        End Using
        ' The ticket's copy in printer_receipts.
        Dim ticket As String = db.SelectString("SELECT receipt FROM printer_receipts WHERE receipt_id = (SELECT MAX(receipt_id) FROM printer_receipts)", 0)
        Assert.Matches("^(?s)(?!.*Lunch Combo.*Lunch Combo).*Lunch Combo\\par\r\n.*Burger.*Cola", ticket)
    End Sub

    ' An option with a translation in lang_options prints it (code page 936 bytes as \'hh escapes) on the
    ' line under the option's own.
    <Fact>
    Public Sub DriverTicketPrintsAnOptionsTranslation()
        DriverTables()
        db.NonQuery("DELETE FROM settings_pos")
        db.NonQuery("IF OBJECT_ID('lang_options') IS NULL CREATE TABLE lang_options (option_id INT, text NVARCHAR(50))")
        db.NonQuery("INSERT INTO lang_options VALUES (31, N'" & ChrW(&H725B) & ChrW(&H8089) & "')")
        db.NonQuery("INSERT INTO pending_order (unique_id, id, quantity, item_name, price, itemid, printed, print_priority, printer1, printer2, special_id, isApp, seat) VALUES " &
                    "(7501, 75, 1, 'Noodle Soup', 9, 10, 'N', 1, 1, 0, 0, 'N', 1)")
        db.NonQuery("INSERT INTO pending_options (unique_id, option_name, modifier, optionID, qty_mod, price) VALUES (7501, 'Beef', '', 31, '0', 0)")
        Using form As winprtspl.Form1 = StartSpooler({"Kitchen"}, "")
            PrintToFile(form, Path.Combine(devices, "Kitchen.ps"))
            AddDriverRow(75, "N")
            form.LoadReceipt()
        End Using
        Dim ticket As String = db.SelectString("SELECT receipt FROM printer_receipts WHERE receipt_id = (SELECT MAX(receipt_id) FROM printer_receipts)", 0)
        Assert.Contains(" Beef \par" & vbCrLf & "\f1\fs40    \'c5\'a3\'c8\'e2 \f0", ticket)
    End Sub
End Class
