Imports System.Data.SqlClient
Imports System.IO
Imports Xunit
Imports MiraZo

' MiraZo's start: frmConnection making the database from its schema script and storing the
' connection; behind activation, frmSplash's upgrade on such a database, the login screen it opens and
' the logins that lead from there to frmMain; and the licence check in front of it, which refuses.
<Collection("HKCU\SOFTWARE\MELRATRA")>
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' The names are encrypted by the database itself with ENCRYPTBYPASSPHRASE, and the login tests
    ''' expect the greeting "Ann L." built from them.
    ''' </summary>
    Private Const Employee As String = "INSERT INTO employees (active, fname, lname) VALUES ('Y', ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Ann'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Lee'))"
    ''' <summary>
    ''' The later rows name employee_id 1, so they rely on the employee insert being the first row
    ''' in the freshly created database: a password of 1234, a clock-in record of type 'I' and the
    ''' terminal_clock privilege.
    ''' </summary>
    Private ReadOnly ClockedIn() As String = {Employee,
        "INSERT INTO employees_passwords VALUES (1, ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', '1234'))",
        "INSERT INTO employees_clock (employee_id, type, timestamp) VALUES (1, 'I', 1700000000)",
        "INSERT INTO employees_privaledges (employee_id, terminal_clock) VALUES (1, 'Y')"}

    ''' <summary>Pumps the message loop until the condition holds or the seconds pass.</summary>
    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 30) As Boolean
        ' The condition is tested before the deadline, so a condition that already holds returns
        ' True at once even when seconds is 0.
        Dim until As DateTime = Now.AddSeconds(seconds)
        While Not condition()
            If Now > until Then Return False
            ' DoEvents lets WinForms timers and the handlers of forms on this thread run between
            ' checks; sleeping 20 ms keeps the loop from spinning, so a 10-second wait makes
            ' roughly 500 checks.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return True
    End Function

    ''' <summary>A database from the schema script with the given rows, then frmSplash as frmActivation
    ''' opens it, up to the login screen it shows.</summary>
    Private Shared Function StartToLogin(ByVal database As String, ByVal rows() As String) As frmLogin
        ' PosDatabase.Create drops and recreates the database and points the registry at it, so
        ' each start test gets its rows into a fresh database.
        Dim q As New MELRATRA.Query(PosDatabase.Create(database))
        For Each sql As String In rows
            ' Each row must succeed, and its SQL is the failure message when one does not.
            Assert.True(q.NonQuery(sql), sql)
        Next
        ' FormDriver is reset before each new splash and again in Dispose, bracketing every start.
        FormDriver.ResetLogin()
        Dim splash As New frmSplash
        splash.Show()
        ' The splash only makes progress while the loop is pumped; waiting for a visible frmLogin
        ' and then checking that the splash is disposed shows the splash finished and closed
        ' itself before handing over.
        Assert.True(WaitFor(Function() Application.OpenForms.OfType(Of frmLogin)().Any(Function(f) f.Visible)), "frmLogin not shown")
        Assert.True(splash.IsDisposed)
        Return FormDriver.Login()
    End Function

    ''' <summary>
    ''' Find searches nested containers too; the first match must be a Button, or the index or the
    ''' cast throws, and names are clicked in the order given, so a sequence of names keys a PIN.
    ''' </summary>
    Private Shared Sub Click(ByVal f As Form, ParamArray names() As String)
        For Each name As String In names
            CType(f.Controls.Find(name, True)(0), Button).PerformClick()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Open forms are closed newest first, from a copy, because closing a form changes
        ' Application.OpenForms.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            f.Close()
        Next
        FormDriver.ResetLogin()
    End Sub

    <Fact>
    Public Sub SplashUpgradesTheScriptDatabaseAndOpensLogin()
        Dim logFile As String = Path.Combine(Environment.CurrentDirectory, "logs", "obtador.log")
        ' Only the part of the log written during this test is examined, starting from this
        ' length, or from 0 when no log exists yet.
        Dim before As Long = If(File.Exists(logFile), New FileInfo(logFile).Length, 0)
        StartToLogin("mirazo_start", {})
        Dim q As New MELRATRA.Query(SqlStandIn.ConnectionString("mirazo_start"))
        ' The upgrade's own scripts made their tables, its ALTERs their columns, and LoadConfig the terminal.
        For Each table As String In {"menu_category_images", "menu_subitems_images", "menu_option2optionset", "reportNames"}
            ' A nonzero object id shows that the upgrade created the table.
            Assert.True(q.SelectInteger("SELECT object_id('" & table & "')") <> 0, table)
        Next
        ' The count reaches 3 only when all three columns the upgrade adds to settings_pos exist.
        Assert.Equal(3, q.SelectInteger("SELECT COUNT(*) FROM INFORMATION_SCHEMA.COLUMNS WHERE COLUMN_NAME IN ('db_version', 'supportWebsite', 'random_order_id') AND TABLE_NAME = 'settings_pos'", 0))
        Assert.Equal(10, q.SelectInteger("SELECT COUNT(*) FROM menu_price_levels", 0))
        Assert.Equal(1, q.SelectInteger("SELECT COUNT(*) FROM settings_terminals WHERE terminal = '0001'", 0))
        Dim logged As String = If(File.Exists(logFile), File.ReadAllText(logFile).Substring(CInt(before)), "")
        ' The test expects frmSplash to write nothing to the log during the start.
        Assert.DoesNotContain("frmSplash", logged)
    End Sub

    <Fact>
    Public Sub ConnectionCreatesTheDatabaseFromItsScriptAndStoresIt()
        ' Create Database logs in with Integrated Security. Under Mono a Windows login is NTLM through
        ' gss-ntlmssp, whose user file gives one; the stand-in takes it as SQL Server takes a login.
        Dim users As String = Path.GetTempFileName()
        ' The gss-ntlmssp user file holds DOMAIN:USER:PASSWORD lines, so this gives exactly one
        ' Windows login.
        File.WriteAllText(users, "WORKGROUP:pos:pos" & vbLf)
        Environment.SetEnvironmentVariable("NTLM_USER_FILE", users)
        ' My.Settings is reached by reflection on MySettings.Default; turning onscreen_keyboard on
        ' makes clicking txtTerminal open frmNumPad, and the Finally block turns it off again so
        ' later tests don't get the pad.
        Dim settings = CType(GetType(frmLogin).Assembly.GetType("MiraZo.My.MySettings").GetProperty("Default", Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), Configuration.ApplicationSettingsBase)
        settings("onscreen_keyboard") = True
        ' The on-screen number pad keys the terminal number; each message box is closed, its title kept.
        Dim boxes As New List(Of String)
        ' The timer ticks on the UI thread whenever messages are pumped, either by WaitFor or by a
        ' modal box's own loop, so it can answer dialogs that would otherwise block the test.
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub()
                                    ' The last open form is taken as the one on top.
                                    Dim top As Form = Application.OpenForms.Cast(Of Form)().Last()
                                    ' Pressing btn2 and then btnOK keys the terminal number 2,
                                    ' which the registry check later expects.
                                    If TypeOf top Is frmNumPad Then Click(top, "btn2", "btnOK")
                                    If top.GetType().Name = "MessageBoxForm" Then
                                        boxes.Add(top.Text)
                                        top.Close()
                                    End If
                                End Sub
        answer.Start()
        Dim f As New frmConnection With {.byPass = True}
        Try
            f.Show()
            Dim servers As ComboBox = CType(f.Controls.Find("cmbServer", True)(0), ComboBox)
            Dim databases As ComboBox = CType(f.Controls.Find("cmbDatabase", True)(0), ComboBox)
            ' Mono lists no servers (only SQL Browser names them): the list keeps its placeholder, and
            ' the stand-in is added as the list would name a server.
            Assert.True(WaitFor(Function() servers.Items.Count = 1 AndAlso servers.Text = "Select a Server", 10))
            servers.SelectedIndex = servers.Items.Add(SqlStandIn.ServerName)
            Assert.True(WaitFor(Function() databases.Items.Contains("Create a New Database"), 10))
            databases.SelectedItem = "Create a New Database"
            f.Controls.Find("txtDatabaseName", True)(0).Text = "melratra_setup"
            Click(f, "btnCreateDatabase")
            Assert.True(WaitFor(Function() databases.Items.Contains("melratra_setup"), 10))
            databases.SelectedItem = "melratra_setup"
            ' OnClick is protected, so it is invoked by reflection to raise txtTerminal's Click
            ' event as a user's tap would, which opens the number pad.
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Controls.Find("txtTerminal", True)(0), {EventArgs.Empty})
            Click(f, "Button4")
        Finally
            answer.Dispose()
            settings("onscreen_keyboard") = False
        End Try
        ' Exactly one message box is expected, and it is titled "Success!".
        Assert.Equal({"Success!"}, boxes.ToArray())
        Assert.Equal(DialogResult.OK, f.DialogResult)
        Dim reg As New MELRATRA.RegistryReader()
        ' The terminal read back is "2" from the number pad, and uid is expected to be empty.
        Assert.Equal({SqlStandIn.ServerName, "melratra_setup", "", "2"}, {"server", "database", "uid", "terminal"}.Select(Function(k) CStr(reg.ReadValue(k))).ToArray())
        Assert.Contains("$settings['mssql_database']='melratra_setup';", File.ReadAllText(Path.Combine("htdocs", "melratra", "includes", "config.pos.inc.php")))
        ' The stored login reaches the database the script made; frmSplash's upgrade adds the rest.
        Dim q As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
        ' Only the script's database is present here: one settings_pos row and no db_version
        ' column, which the splash upgrade adds in the first test.
        Assert.Equal(1, q.SelectInteger("SELECT COUNT(*) FROM settings_pos", 0))
        Assert.Equal("N", q.SelectString("SELECT override_void FROM settings_pos", 0))
        Assert.Equal(0, q.SelectInteger("SELECT COUNT(*) FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'settings_pos' AND COLUMN_NAME = 'db_version'", 0))
    End Sub

    ''' <summary>
    ''' These are instance fields, so each test, which gets a fresh instance from xUnit, starts its
    ''' count at 0.
    ''' </summary>
    Private boxes As Integer
    Private ReadOnly boxTexts As New List(Of String)

    ''' <summary>Closes each message box as it opens, counting them in boxes and keeping their text.</summary>
    Private Function BoxCloser() As Timer
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    ' The boxes are copied into a list before any is closed; each
                                    ' box's text is read from its non-public msgbox_text field.
                                    For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
                                        boxes += 1
                                        boxTexts.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                                        box.Close()
                                    Next
                                End Sub
        closer.Start()
        Return closer
    End Function

    <Fact>
    Public Sub ConnectionTakesARefreshAndASecondServerPickedWhileTheListsLoad()
        Dim closer As Timer = BoxCloser()
        Dim f As New frmConnection With {.byPass = True}
        Try
            f.Show()
            Dim servers As ComboBox = CType(f.Controls.Find("cmbServer", True)(0), ComboBox)
            Dim databases As ComboBox = CType(f.Controls.Find("cmbDatabase", True)(0), ComboBox)
            ' Refresh while the servers listed at load are still being fetched.
            Click(f, "Button5")
            Assert.True(WaitFor(Function() servers.Text = "Select a Server", 10))
            ' A server with nothing listening, then the stand-in, picked once the worker has taken the first one and
            ' before its databases are read.
            servers.Items.AddRange({"127.0.0.1,1", SqlStandIn.ServerName})
            servers.SelectedIndex = 1
            Threading.Thread.Sleep(500)
            servers.SelectedIndex = 2
            Assert.True(WaitFor(Function() databases.Items.Contains("Create a New Database"), 10))
            ' No "Connection Error" entry and no message box show that the later pick wins over
            ' the failing first one.
            Assert.DoesNotContain("Connection Error", databases.Items.Cast(Of String)())
            Assert.Equal(0, boxes)
        Finally
            closer.Dispose()
            f.Close()
        End Try
    End Sub

    ' Back from the new-database panel, the list still shows "Create a New Database": Save refuses it.
    <Fact>
    Public Sub ConnectionSaveRefusesTheListsOwnEntryAsTheDatabase()
        Dim reg As New MELRATRA.RegistryReader()
        ' The stored database is kept, so the test can show that the refused Save left the
        ' registry unchanged.
        Dim kept As String = CStr(reg.ReadValue("database"))
        Dim closer As Timer = BoxCloser()
        Dim f As New frmConnection With {.byPass = True}
        Try
            f.Show()
            Dim servers As ComboBox = CType(f.Controls.Find("cmbServer", True)(0), ComboBox)
            Dim databases As ComboBox = CType(f.Controls.Find("cmbDatabase", True)(0), ComboBox)
            Assert.True(WaitFor(Function() servers.Items.Count = 1 AndAlso servers.Text = "Select a Server", 10))
            servers.SelectedIndex = servers.Items.Add(SqlStandIn.ServerName)
            Assert.True(WaitFor(Function() databases.Items.Contains("Create a New Database"), 10))
            databases.SelectedItem = "Create a New Database"
            ' Button6 leaves the new-database panel, while the list still holds "Create a New
            ' Database".
            Click(f, "Button6")
            f.Controls.Find("txtTerminal", True)(0).Text = "2"
            Click(f, "Button4")
        Finally
            closer.Dispose()
            f.Close()
        End Try
        ' The only message box is the refusal.
        Assert.Equal({"You must select a database!"}, boxTexts.ToArray())
        Assert.Equal(kept, CStr(reg.ReadValue("database")))
    End Sub

    <Fact>
    Public Sub PinLoginReachesMainForAClockedInEmployeeOnly()
        Dim login As frmLogin = StartToLogin("mirazo_start_pin", ClockedIn)
        Dim input As Control = login.Controls.Find("txtInput", True)(0)
        ' Per the assertions that follow, this sequence keys a wrong PIN: a dialog reports it, the
        ' input is cleared and the main form stays hidden.
        Click(login, "Button13", "Button14", "Button15", "Button17", "btnSubmit")
        Assert.Equal("You have entered an invalid password.  Please Try Again.", Application.OpenForms.OfType(Of frmDialog)().Single().Controls.Find("lblMessage", True)(0).Text)
        Assert.False(login.mainForm.Visible)
        Assert.Equal("", input.Text)

        ' After btnNumPadClear, five digits are keyed and btnBackspace drops the last one, leaving
        ' 1234.
        Click(login, "Button23", "btnNumPadClear", "Button13", "Button14", "Button15", "Button16", "Button18", "btnBackspace")
        Assert.Equal("1234", input.Text)
        Click(login, "btnSubmit")
        ' The main form opens because the ClockedIn rows give employee 1 this password, a clock-in
        ' record and the terminal_clock privilege.
        Assert.True(WaitFor(Function() login.mainForm.Visible, 10))
        Assert.False(login.Visible)
        Assert.Equal("Hello," & vbCrLf & "Ann L.", login.mainForm.Controls.Find("lblLogged", True)(0).Text)
    End Sub

    <Fact>
    Public Sub FingerprintLoginReachesMain()
        Dim finger As New DPFP.Sample({9, 8, 7, 6})
        ' The stored template is the SHA-256 of the sample's bytes; the test expects this sample
        ' to match it and a different sample not to.
        Dim template() As Byte = Security.Cryptography.SHA256.Create().ComputeHash(finger.Data)
        Dim login As frmLogin = StartToLogin("mirazo_start_finger", ClockedIn)
        Using conn As New SqlConnection(SqlStandIn.ConnectionString("mirazo_start_finger")), cmd As New SqlCommand("INSERT INTO employees_finger (employee_id, template) VALUES (1, @t)", conn)
            ' A size of -1 makes the parameter varbinary(max).
            cmd.Parameters.Add("@t", SqlDbType.VarBinary, -1).Value = template
            conn.Open()
            cmd.ExecuteNonQuery()
        End Using
        DPFP.Capture.Capture.Present(New DPFP.Sample({1, 1, 1}))
        ' The wrong sample must not open the main form within 2 seconds.
        Assert.False(WaitFor(Function() login.mainForm.Visible, 2))
        DPFP.Capture.Capture.Present(finger)
        Assert.True(WaitFor(Function() login.mainForm.Visible, 10))
        Assert.Equal("Hello," & vbCrLf & "Ann L.", login.mainForm.Controls.Find("lblLogged", True)(0).Text)
    End Sub

    <Fact>
    Public Sub ActivationRefusesTheLicenceServerAndAWrongPhoneCode()
        ' The licence web API is started with the body "{}", which the test expects activation to
        ' refuse.
        Dim port As Integer = MelratraTests.StartWebApi("{}")
        Dim q As New MELRATRA.Query(PosDatabase.Create("mirazo_start_activation"))
        Assert.True(q.NonQuery("INSERT INTO settings_api (api_url, location_id) VALUES ('127.0.0.1:" & port & "/', '1')"))
        Dim reg As New MELRATRA.RegistryReader()
        ' Clearing the serial and requiring activation make frmActivation ask for a licence.
        reg.SetValue("serial", "")
        reg.SetValue("require_activation", "Y")
        Dim closer As Timer = BoxCloser()
        Using f As New frmActivation
            f.Show()
            f.Controls.Find("txtSerial", True)(0).Text = "1234-5678"
            Click(f, "Button3")
            Assert.Contains("Serial number 1234-5678 could not be activated.", f.Controls.Find("lblFailedReason", True)(0).Text)
            Click(f, "Button4")
            Dim key As String = f.Controls.Find("txtKey", True)(0).Text
            Assert.Matches("^[0-9]{8}$", key)
            ' The expected phone code for the generated key, plus one, is a code that must be
            ' refused.
            f.Controls.Find("txtCode", True)(0).Text = CStr(New MELRATRA.Security().returnCode(key) + 1)
            Click(f, "Button6")
            ' The only message box is the refusal of the code, and the activation form stays open.
            Assert.Equal(1, boxes)
            Assert.False(f.IsDisposed)
        End Using
        closer.Dispose()
        ' The refusals must leave the registry unchanged and must not open the splash.
        Assert.Equal("", reg.ReadValue("serial"))
        Assert.Equal("Y", reg.ReadValue("require_activation"))
        Assert.Empty(Application.OpenForms.OfType(Of frmSplash)())
    End Sub
End Class
