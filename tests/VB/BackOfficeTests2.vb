Imports Xunit
Imports MiraZo

' MiraZo's till, end-of-day, menu, backup, settings and background jobs, opened from frmMain's control
' panel or frmLogin as a user opens them and checked in the rows they write on the SQL Server stand-in.
<Collection("HKCU\SOFTWARE\MELRATRA")>
Public Class BackOfficeTests2

    ''' <summary>
    ''' Builds a fresh database for one case and returns a Query on it. The login's connection is
    ''' refreshed first, then frmSplash's schema upgrade runs, then the three base rows and the
    ''' caller's statements are written. Last, the terminal and its settings are loaded. Each later
    ''' assert reads through the returned Query, so every case sees only the rows it seeded here.
    ''' </summary>
    Private Shared Function Db(ByVal name As String, ParamArray sql() As String) As MELRATRA.Query
        ' The Query is built on the connection string PosDatabase.Create hands back for the named
        ' database. It is made before the login and splash steps, so it is bound to this database
        ' whatever the registry held before.
        Dim q As New MELRATRA.Query(PosDatabase.Create(name))
        ' frmLogin reads its connection from the registry when made: a new one for the new database.
        Login().Dispose()
        ' The schema upgrade frmSplash runs on start.
        Using splash As New frmSplash()
            ' UpdateDatabase is not public, so it is found by reflection with the NonPublic and
            ' Instance flags and invoked with no arguments. It runs before the seed rows below, so
            ' those INSERTs and UPDATEs are written against the upgraded tables.
            splash.GetType().GetMethod("UpdateDatabase", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(splash, Nothing)
        End Using
        ' The caller's statements are concatenated after the three base rows. So they can update
        ' settings_pos or settings_terminals and give employee 1 privileges. The passwords row
        ' names employee 1, which holds because the first employees insert into the new database
        ' takes identity 1. That employee's PIN is 1234, the one the Password steps below enter.
        For Each s As String In New String() {
                "INSERT INTO employees (active, fname, lname) VALUES ('Y', ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Ann'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Lee'))",
                "INSERT INTO employees_passwords VALUES (1, ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', '1234'))",
                "INSERT INTO settings_terminals (terminal, has_till, time_out, station_printer, drawer1) VALUES ('0001', 'Y', '300', 'Receipt', 'Drawer')"}.Concat(sql)
            ' NonQuery's Boolean result is asserted, with the statement itself as the failure
            ' message. A seed that fails stops the case at that exact SQL instead of at a later,
            ' unclear assertion.
            Assert.True(q.NonQuery(s), s)
        Next
        ' The terminal (from the registry) and its settings as frmSplash takes them on start.
        Settings()("terminal") = New MELRATRA.RegistryReader().ReadValue("terminal")
        ' The terminal value has to be in Settings before DownloadSettings runs, following the
        ' order the comment above gives for frmSplash's start.
        MiraZo.Settings.DownloadSettings(1)
        ' The login gets a new DPFP capture object as its Capturer after its connection was
        ' refreshed above.
        Login().Capturer = New DPFP.Capture.Capture()
        ' Messages is cleared last, so the dialog texts any case asserts on come only from its own
        ' steps and not from the seeding.
        FormDriver.Messages.Clear()
        Return q
    End Function

    ''' <summary>frmMain as the login leaves it for employee 1, not shown.</summary>
    Private Shared Function Main() As frmMain
        ' formLogin is the form frmMain falls back to. The timeout case checks that the login is
        ' visible once frmMain has closed itself. _UserID 1 is the employee Db seeded, with PIN
        ' 1234.
        Dim m As New frmMain With {.formLogin = Login()}
        m._UserID = 1
        Return m
    End Function

    ''' <summary>One user step: a click (text Nothing) or keyed text on a control of the newest open form of type T.</summary>
    Private Shared Function S(Of T As Form)(ByVal name As String, Optional ByVal text As String = Nothing) As Tuple(Of Type, String, String)
        ' Item1 is the form type that must be on top and Item2 the control name. Item3 chooses the
        ' action in Play: Nothing clicks a Button, "?" copies the control's text into Messages,
        ' and any other text is written into the control.
        Return Tuple.Create(GetType(T), name, text)
    End Function

    ''' <summary>
    ''' Runs open (which shows a form modally) while a timer plays the steps, each once its form is the newest
    ''' visible one, closing and recording every frmDialog on the way; a form that waits 10 s for a step is closed.
    ''' </summary>
    Private Shared Sub Play(ByVal open As Action, ParamArray steps() As Tuple(Of Type, String, String))
        ' i indexes the next step, idle counts ticks on which nothing was done, and last remembers
        ' the top form seen at the previous tick.
        Dim i As Integer = 0, idle As Integer = 0, last As Form = Nothing
        ' With a 50 ms interval, the limit of 200 idle ticks below comes to 200 × 50 ms = 10 s,
        ' the wait the summary names.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' Application.OpenForms keeps forms in the order they opened, so
                               ' the last visible one is the newest form on screen. If no form is
                               ' visible, top is Nothing.
                               Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Visible)
                               ' A form is acted on only once it is still on top one tick after
                               ' first being seen. That gives a newly opened form one interval to
                               ' finish loading before a step touches its controls. The first tick
                               ' compares against Nothing.
                               Dim settled As Boolean = top Is last
                               last = top
                               ' An unsettled tick does nothing at all, not even count toward
                               ' idle, so a chain of quickly opening forms never triggers the 10 s
                               ' close.
                               If Not settled Then
                               ElseIf TypeOf top Is frmDialog Then
                                   ' The message label's text is recorded before the dialog
                                   ' closes. Every case asserts on this ordered list, so a dialog
                                   ' shown in the wrong order or an extra dialog fails the case.
                                   ' Find searches child controls too and (0) takes the first
                                   ' match.
                                   Messages.Add(top.Controls.Find("lblMessage", True)(0).Text)
                                   top.Close()
                               ElseIf top.GetType().Name = "MessageBoxForm" Then
                                   ' A MessageBoxForm is closed without its text being recorded.
                                   ' Only frmDialog texts reach Messages.
                                   top.Close()
                               ElseIf top IsNot Nothing AndAlso i < steps.Length AndAlso top.GetType() Is steps(i).Item1 Then
                                   ' The control is searched by name through the whole child tree
                                   ' of the top form. A name that is not there leaves an empty
                                   ' array, and indexing it throws inside the tick.
                                   Dim c As Control = top.Controls.Find(steps(i).Item2, True)(0)
                                   If steps(i).Item3 Is Nothing Then
                                       ' The click is posted with BeginInvoke, so this tick
                                       ' handler returns before the click runs. A click that opens
                                       ' a modal form then runs its dialog loop outside the
                                       ' handler, and later ticks can still play steps on that
                                       ' dialog. The CType means click steps work only on Buttons.
                                       top.BeginInvoke(New Action(AddressOf CType(c, Button).PerformClick))
                                   ElseIf steps(i).Item3 = "?" Then
                                       ' A "?" step reads instead of writes. For example, the
                                       ' timeset case reads back each hour and minute list after
                                       ' reopening the timeset.
                                       Messages.Add(c.Text)
                                   Else
                                       ' Assigning Text acts as keyed input: text boxes take the
                                       ' value and combo boxes select the matching entry, raising
                                       ' their change events as typing or picking would.
                                       c.Text = steps(i).Item3
                                   End If
                                   ' idle resets only when a step is played. A case whose
                                   ' remaining steps never find their form reaches the 10 s close
                                   ' and then fails the count check below.
                                   i += 1 : idle = 0
                               ElseIf top IsNot Nothing AndAlso i < steps.Length AndAlso steps(i).Item1 Is GetType(FolderBrowserDialog) AndAlso top.GetType().DeclaringType Is GetType(CommonDialog) Then
                                   ' Mono's folder browser: the user picks the folder in its tree and presses OK.
                                   Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                                   ' The folder dialog's form is a type nested in CommonDialog, so
                                   ' this branch matches on DeclaringType. Its private owner field
                                   ' holds the FolderBrowserDialog the application created.
                                   Dim dialog As Object = top.GetType().GetField("owner", flags).GetValue(top)
                                   ' The tree view is a private field of FolderBrowserDialog,
                                   ' reached with the same non-public flags.
                                   Dim tree As Object = GetType(FolderBrowserDialog).GetField("folderBrowserTreeView", flags).GetValue(dialog)
                                   ' Setting SelectedPath on the tree picks the folder as a user
                                   ' would. The path is Item3 of the Folder step.
                                   tree.GetType().GetProperty("SelectedPath").SetValue(tree, steps(i).Item3)
                                   ' OK is pressed through a posted PerformClick for the same
                                   ' reason as the button click above: the dialog closes after
                                   ' this handler has returned.
                                   top.BeginInvoke(New Action(AddressOf CType(GetType(FolderBrowserDialog).GetField("okButton", flags).GetValue(dialog), Button).PerformClick))
                                   ' The folder step counts like any other once it has been
                                   ' played.
                                   i += 1 : idle = 0
                               Else
                                   ' A settled top form that matches no step, including Nothing,
                                   ' counts one idle tick.
                                   idle += 1
                                   ' After 200 idle ticks, about 10 s, the top form is closed and
                                   ' the count restarts. This ends a modal open() that waits for a
                                   ' step that never comes, and the count assertion then reports
                                   ' the missed step. With zero steps, every shown form is closed
                                   ' this way.
                                   If idle > 200 AndAlso top IsNot Nothing Then top.Close() : idle = 0
                               End If
                           End Sub
        ' The timer must run before open() because open() shows a form modally and does not return
        ' until it closes. The Windows Forms timer keeps ticking through that modal message loop
        ' on the same thread.
        t.Start()
        ' open() runs inside Try so that the Finally below stops the timer whatever open() does.
        Try
            open()
        Finally
            ' Disposing the timer in Finally stops further ticks even when open() throws, so a
            ' stray tick cannot act on the next case's forms.
            t.Dispose()
        End Try
        ' Every step must have been played. For example, with five steps where the fifth form
        ' never appeared, i stays at 4 and the case fails here.
        Assert.Equal(steps.Length, i)
    End Sub

    ''' <summary>
    ''' The FolderBrowserDialog type never equals a shown form's type, so only the folder branch in
    ''' Play can match this step. The empty name is unused there, and Item3 carries the folder path.
    ''' </summary>
    Private Shared Function Folder(ByVal path As String) As Tuple(Of Type, String, String)
        Return Tuple.Create(GetType(FolderBrowserDialog), "", path)
    End Function

    ''' <summary>Clicks a button of a form that is not on screen (frmMain's control panel) as the user does.</summary>
    Private Shared Sub ClickOn(ByVal f As Form, ByVal name As String, ParamArray steps() As Tuple(Of Type, String, String))
        ' OnClick is protected, so it is invoked by reflection on the named control. That raises
        ' Click on a form that was never shown, which PerformClick would not do because it first
        ' checks that the button can be selected. The steps play while that click's handlers run.
        Play(Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Controls.Find(name, True)(0), {EventArgs.Empty}), steps)
    End Sub

    ''' <summary>
    ''' Enters a PIN into frmPassword and presses OK. Across the cases, 1234 is employee 1's seeded
    ''' PIN, 4321 matches nobody, and 5555 belongs to a second employee some cases add.
    ''' </summary>
    Private Shared Function Password(ByVal pin As String) As Tuple(Of Type, String, String)()
        Return {S(Of frmPassword)("txtPassword", pin), S(Of frmPassword)("btnOK")}
    End Function

    <Fact>
    Public Sub TillOpenedPaidOutAndClosedWithItsTotals()
        ' The privileges allow opening and closing the own till and petty cash. till_start 100
        ' becomes the starting funds checked below, and print_close_till makes the closing print
        ' the receipt searched at the end.
        Dim q = Db("backoffice2_till", "INSERT INTO employees_privaledges (employee_id, till_open_own, till_close_own, petty) VALUES (1, 'Y', 'Y', 'Y')",
                   "UPDATE settings_pos SET till_start = '100', print_close_till = 'Y'")
        Dim m As frmMain = Main()
        ' Opens the till manager, picks till 1, opens it the standard way, confirms with PIN 1234,
        ' and leaves the manager with Button1. The arrays are concatenated so the password steps
        ' sit in the middle of the sequence.
        ClickOn(m, "btnTillManager", {S(Of frmTillBankMgr)("btnTill1"), S(Of frmTill_Open)("btnStandard")}.Concat(Password("1234")).Concat({S(Of frmTillBankMgr)("Button1")}).ToArray())
        ' 'O' is the status of an opened till.
        Assert.Equal("O", q.SelectString("SELECT status FROM tills_register WHERE register_id = 1", 0))
        Assert.Equal(100D, q.SelectDecimal("SELECT starting_funds FROM tills_register WHERE register_id = 1", 0))

        ' A pay-out of 20 with a note, entered on frmPetty2 and confirmed with its two buttons.
        ClickOn(m, "btnPayInOut", S(Of frmPetty)("btnOut"), S(Of frmPetty2)("txtAmount", "20"), S(Of frmPetty2)("txtNotes", "ice"),
                S(Of frmPetty2)("Button8"), S(Of frmPetty2)("Button3"))
        ' A pay-out is stored as a negative cash_paid, so the sum over till 1 is -20.
        Assert.Equal(-20D, q.SelectDecimal("SELECT SUM(cash_paid) FROM tills_register_trans WHERE till_id = 1", 0))
        ' No Sale takes no steps, and it writes no dialog text: the Messages check further down
        ' lists only the pay-out and password texts.
        ClickOn(m, "btnNoSale")
        ' A No Sale is logged on the till as a transaction whose invoice_id is -5.
        Assert.Equal(1, q.SelectInteger("SELECT COUNT(*) FROM tills_register_trans WHERE till_id = 1 AND invoice_id = -5", 0))
        ' Drawer rows of type 'D' go to the drawer1 printer the terminal row seeded. Two are
        ' expected by this point.
        Assert.Equal(2, q.SelectInteger("SELECT COUNT(*) FROM printer_receipts WHERE type = 'D' AND printer_name = 'Drawer'", 0))

        ' Closing till 1: the wrong PIN 4321 is refused and frmPassword is shown again, so the
        ' Password steps appear twice, the second time with 1234.
        ClickOn(m, "btnTillManager", {S(Of frmTillBankMgr)("btnTill1")}.Concat(Password("4321")).Concat(Password("1234")).Concat({S(Of frmTillBankMgr)("Button1")}).ToArray())
        ' Dialogs in order: the pay-out confirmation from frmPetty2, then the refusal of the wrong
        ' PIN.
        Assert.Equal({"Pay In / Out has been completed!", "You have entered an invalid password.  Please Try Again."}, Messages.ToArray())
        ' The single register row is now 'L' after closing.
        Assert.Equal("L", q.SelectString("SELECT status FROM tills_register", 0))
        ' The closing log reads -20, the net of the one pay-out, and not the 100 starting funds.
        Assert.Equal(-20D, q.SelectDecimal("SELECT cash_read FROM tills_register_log WHERE till_id = 1", 0))
        ' The newest receipt mentioning Till is the closing printout. It carries the 100.00
        ' starting amount because print_close_till is on.
        Assert.Contains("100.00", q.SelectString("SELECT receipt FROM printer_receipts WHERE receipt LIKE '%Till%' ORDER BY receipt_id DESC", 0))
    End Sub
    <Fact>
    Public Sub SecondTillClosedPrintsItsOwnDrawer()
        ' dual_till gives the terminal a second till. The inserted register row is till 2 on
        ' terminal 0001, and till_bank_close_all is granted alongside till_close_own.
        Dim q = Db("backoffice2_till2", "UPDATE settings_terminals SET dual_till = 'Y'", "UPDATE settings_pos SET print_close_till = 'Y'",
                   "INSERT INTO employees_privaledges (employee_id, till_close_own, till_bank_close_all) VALUES (1, 'Y', 'Y')", "INSERT INTO tills_register (terminal, register_id) VALUES ('0001', 2)")
        ' Only btnTill2 is picked before the password. Closing it must print for drawer 2.
        ClickOn(Main(), "btnTillManager", {S(Of frmTillBankMgr)("btnTill2")}.Concat(Password("1234")).Concat({S(Of frmTillBankMgr)("Button1")}).ToArray())
        ' The close receipt, found by its Till Reference text, names the second drawer.
        Assert.Contains("Drawer #2", q.SelectString("SELECT receipt FROM printer_receipts WHERE receipt LIKE '%Till Reference%'", 0))
    End Sub
    ''' <summary>MiraZo's own My.Settings (Friend): what the program holds in memory and reloads from disk on start.</summary>
    Private Shared Function Settings() As Configuration.ApplicationSettingsBase
        ' The settings class is Friend inside the application assembly, so it is found by name
        ' through frmLogin's assembly. Its shared Default property is read with Public, NonPublic
        ' and Static flags. Every call returns that same Default instance, so a value written in
        ' one call is read back in the next.
        Return CType(GetType(frmLogin).Assembly.GetType("MiraZo.My.MySettings").GetProperty("Default", Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), Configuration.ApplicationSettingsBase)
    End Function

    <Fact>
    Public Sub EndOfDayClosesTheDaysOrders()
        ' Today's time in yyyyMMddHHmmss format dates the pending order and the completed order
        ' into the current business day. The open table (status '1') and the pending takeout order
        ' are what block the first run.
        Dim q = Db("backoffice2_eod", "UPDATE settings_pos SET eod_print = 'Y'", "INSERT INTO tables_info (table_number, status) VALUES ('5', '1')",
                   "INSERT INTO orders_pending (id, method, status, ready_date) VALUES (2, 'T', 'P', '" & Format(Now, "yyyyMMddHHmmss") & "')",
                   "INSERT INTO orders (status, order_id, invoice_id, method, subtotal, grand_total, cash_paid, order_date, order_datetime) VALUES ('C', 1, 1, 'T', 10, 10.8, 10.8, '" & Format(Now, "yyyyMMddHHmmss") & "', CURRENT_TIMESTAMP)")
        ' The first End of Day run refuses to close.
        ClickOn(Main(), "btnEOD")
        ' The refusal lists each blocking reason on its own line, ending with a line break, in one
        ' dialog.
        Assert.Equal({"End of Day can not be performed:" & vbCrLf & "There is 1 table open." & vbCrLf & "There is 1 pending takeout order." & vbCrLf}, Messages.ToArray())
        ' A refused run leaves the completed order's eod_status at 'O'.
        Assert.Equal(1, q.SelectInteger("SELECT COUNT(*) FROM orders WHERE eod_status = 'O'", 0))

        ' Freeing the table and marking the takeout order picked up removes both blocking reasons.
        q.NonQuery("UPDATE tables_info SET status = '0'")
        q.NonQuery("UPDATE orders_pending SET picked_up = 'Y'")
        ' A new frmMain is used for the second run.
        ClickOn(Main(), "btnEOD")
        ' The run closes the day's order, so no order is left with eod_status 'O'.
        Assert.Equal(0, q.SelectInteger("SELECT COUNT(*) FROM orders WHERE eod_status = 'O'", 0))
        ' Exactly one end_of_day row is written, and only by the run that succeeded.
        Assert.Equal(1, q.SelectInteger("SELECT COUNT(*) FROM end_of_day", 0))
    End Sub

    <Fact>
    Public Sub EndOfDayRunsWhenTheLastDepositRowIsDatedAhead()
        ' A deposit row dated after the business day (a clock change or a manual entry) must not stop the closing.
        Dim q = Db("backoffice2_eod_ahead", "UPDATE settings_pos SET deposit_auto_log = 'Y'",
                   "INSERT INTO tills_deposits (date) VALUES ('" & (Now.Year + 1) & "0131')",
                   "INSERT INTO orders (status, order_id, invoice_id, method, subtotal, grand_total, cash_paid, order_date, order_datetime) VALUES ('C', 1, 1, 'T', 10, 10.8, 10.8, '" & Format(Now, "yyyyMMddHHmmss") & "', CURRENT_TIMESTAMP)")
        ' deposit_auto_log is on, so the run deals with deposits while that future-dated row is
        ' present.
        ClickOn(Main(), "btnEOD")
        ' The order still closes, which shows the future row did not stop the run.
        Assert.Equal(0, q.SelectInteger("SELECT COUNT(*) FROM orders WHERE eod_status = 'O'", 0))
    End Sub

    <Fact>
    Public Sub EndOfDayBooksTheHourlySalesUnderItsEndOfDay()
        ' An older end_of_day row takes identity 1, so the run's own row gets 2. The hourly sales
        ' must carry 2, not the first row's id.
        Dim q = Db("backoffice2_eod_id", "UPDATE settings_pos SET eod_print = 'Y'", "INSERT INTO end_of_day (manager_id, date) VALUES (1, '20000101000000')",
                   "INSERT INTO orders (status, order_id, invoice_id, method, subtotal, grand_total, cash_paid, order_date, order_datetime) VALUES ('C', 1, 1, 'T', 10, 10.8, 10.8, '" & Format(Now, "yyyyMMddHHmmss") & "', CURRENT_TIMESTAMP)")
        ClickOn(Main(), "btnEOD")
        ' eod_id is converted to text so SelectString can compare it with "2".
        Assert.Equal("2", q.SelectString("SELECT CONVERT(varchar(9), eod_id) FROM hourly_gross", 0))
    End Sub

    <Fact>
    Public Sub EndOfDayWithNoOpenOrderPrintsAnEmptyHourlyReport()
        ' eod_hourly is on and there are no orders at all.
        Dim q = Db("backoffice2_eod_hourly", "UPDATE settings_pos SET eod_hourly = 'Y'")
        ' The run with no open orders must still complete.
        ClickOn(Main(), "btnEOD")
        ' The closing is recorded even though nothing was sold.
        Assert.Equal(1, q.SelectInteger("SELECT COUNT(*) FROM end_of_day", 0))
        ' The hourly report is printed once even with no sales in it.
        Assert.Equal(1, q.SelectInteger("SELECT COUNT(*) FROM printer_receipts WHERE receipt LIKE '%Hourly Report%'", 0))
    End Sub

    <Fact>
    Public Sub DataCompilerCompilesHourlySales()
        ' The settings privilege lets employee 1 open the data compiler. The order's grand total
        ' of 10.8 is the sum the hour must hold, tax included.
        Dim q = Db("backoffice2_compiler", "INSERT INTO employees_privaledges (employee_id, settings) VALUES (1, 'Y')",
                   "INSERT INTO orders (status, order_id, invoice_id, method, subtotal, taxtotal, grand_total, cash_paid, order_datetime) VALUES ('C', 1, 1, 'T', 10, 0.8, 10.8, 10.8, CURRENT_TIMESTAMP)")
        Dim lf As frmLogin = Login()
        ' OnKeyDown is protected, so it is reached by reflection and invoked on the login form for
        ' each key of the shortcut in turn.
        Dim keyDown As Reflection.MethodInfo = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Compile Sales Data, then (in a new session) Compile Account Data, the last item, then Run All, which compiles the
        ' hour in both: each compile starts afresh, so the hour holds the day's sales once, and so it does after Run again.
        For Each item As Integer In {0, 10, -1}
            ' Emptying hourly_gross before each pass makes the sum below reflect only that pass's
            ' compiles.
            q.NonQuery("DELETE FROM hourly_gross")
            ' Play returns as soon as the key presses return, once the password step has been
            ' played.
            Play(Sub()
                     For Each k As Keys In {Keys.ControlKey, Keys.Menu, Keys.C}
                         keyDown.Invoke(lf, {New KeyEventArgs(k)})
                     Next
                 End Sub, Password("1234"))
            ' The compiler stays open after Play returned, so it does not block. Single fails if
            ' none is open or if the previous pass's form was left open.
            Dim compiler As frmDataCompiler = Application.OpenForms.OfType(Of frmDataCompiler)().Single()
            ' Both ends of the range are today, which covers the order stamped with
            ' CURRENT_TIMESTAMP.
            CType(compiler.Controls.Find("datetimeStart", True)(0), DateTimePicker).Value = Today
            CType(compiler.Controls.Find("datetimeEnd", True)(0), DateTimePicker).Value = Today
            ' The first Run happens before any report is ticked and must only report that nothing
            ' was selected.
            CType(compiler.Controls.Find("btnRun", True)(0), Button).PerformClick()
            Assert.Contains("No Reports Selected.", compiler.Controls.Find("txtboxResults", True)(0).Text)
            If item < 0 Then
                CType(compiler.Controls.Find("checkAll", True)(0), CheckBox).Checked = True
            Else
                CType(compiler.Controls.Find("cklstReports", True)(0), CheckedListBox).SetItemChecked(item, True)
            End If
            ' Running twice must leave the same total. For example, a compile that added to the
            ' hour instead of rebuilding it would show 21.6 on the second run, not 10.8.
            For run As Integer = 1 To 2
                CType(compiler.Controls.Find("btnRun", True)(0), Button).PerformClick()
                ' lblTotalProgress reads "All Done:" when a run has finished.
                Assert.Equal("All Done:", compiler.Controls.Find("lblTotalProgress", True)(0).Text)
                Assert.Equal(10.8D, q.SelectDecimal("SELECT SUM(grosstotal) FROM hourly_gross", 0))
            Next
            ' Closing the compiler lets the next pass's Single find only its own form.
            compiler.Close()
        Next
    End Sub

    <Fact>
    Public Sub SettingSavedInFrmSettingsIsReadBackAfterRestart()
        ' The settings privilege is what opens frmSettings from the login.
        Dim q = Db("backoffice2_settings", "INSERT INTO employees_privaledges (employee_id, settings) VALUES (1, 'Y')")
        ' Button29 on the login asks for a PIN: 4321 is refused, 1234 opens frmSettings, the
        ' time-out is set to 15 and saved with btnTill.
        ClickOn(Login(), "Button29", Password("4321").Concat(Password("1234")).Concat({S(Of frmSettings)("txtTimeOut", "15"), S(Of frmSettings)("btnTill")}).ToArray())
        ' 15 is stored as 900, that is 15 × 60, for the seeded terminal.
        Assert.Equal("900", q.SelectString("SELECT time_out FROM settings_terminals WHERE terminal = '0001'", 0))
        ' The in-memory value is zeroed so that only a reload from disk can bring 900 back.
        Settings()("time_out") = 0
        Settings().Reload()
        ' Reading 900 after Reload shows the save also wrote the settings file, not just the
        ' database.
        Assert.Equal(900, CInt(Settings()("time_out")))
        ' The one wrong PIN gave the only dialog so far.
        Assert.Equal({"You have entered an invalid password.  Please Try Again."}, Messages.ToArray())
        ' Printer and pole display settings (L.Button30), saved the same way.
        ClickOn(Login(), "Button30", Password("1234").Concat({S(Of frmPrinterSettings)("txtDrawer1", "Drawer A"), S(Of frmPrinterSettings)("txtLine1", "Welcome"),
                S(Of frmPrinterSettings)("btnTill")}).ToArray())
        ' Both columns are joined in one query, so one assert checks the drawer name and the pole
        ' display line together.
        Assert.Equal("Drawer A|Welcome", q.SelectString("SELECT drawer1 + '|' + pole_display_line1 FROM settings_terminals WHERE terminal = '0001'", 0))
        ' Credit settings (L Ctrl+Alt+\), kept on the terminal.
        Play(Sub()
                 ' Keys.OemPipe is the backslash key. Together with ControlKey and Menu, this
                 ' plays Ctrl+Alt+\ on the login.
                 For Each k As Keys In {Keys.ControlKey, Keys.Menu, Keys.OemPipe}
                     GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Login(), {New KeyEventArgs(k)})
                 Next
             End Sub, S(Of frmCreditSettings)("txtMerchant", "880000"), S(Of frmCreditSettings)("btnTill"))
        ' The merchant number has to survive a reload from disk.
        Settings().Reload()
        Assert.Equal("880000", CStr(Settings()("pccharge_merchant")))
        ' Training mode on moves the terminal to melratra_trainer, a copy of its database, and off moves it back. Each
        ' switch restarts MiraZo: a form here declines the Application.Exit, and a new login reads the registry anew.
        Using restart As New Form With {.Opacity = 0, .ShowInTaskbar = False}
            ' Only a close that comes from Application.Exit is cancelled, which makes
            ' Application.Exit abandon the exit. Every other close of this hidden form goes
            ' through, including its disposal by Using.
            AddHandler restart.FormClosing, Sub(sender, e) e.Cancel = e.CloseReason = CloseReason.ApplicationExitCall
            ' Opacity 0 and no taskbar entry keep the guard form invisible while it still counts
            ' as an open form.
            restart.Show()
            For Each mode As String In {"ON", "OFF"}
                ResetLogin()
                ' The login after ResetLogin gets a capture object, as Db gives the first one.
                Login().Capturer = New DPFP.Capture.Capture()
                ' Picking ON or OFF in cmbTraining and saving is what triggers the restart dialog.
                ClickOn(Login(), "Button29", Password("1234").Concat({S(Of frmSettings)("cmbTraining", mode), S(Of frmSettings)("btnTill")}).ToArray())
                ' The registry's database name is added after each switch, so Messages alternates
                ' between the restart text and the database the terminal now points to.
                Messages.Add(New MELRATRA.RegistryReader().ReadValue("database"))
            Next
        End Using
        ' Skip(1) drops the wrong-PIN text from the first settings visit. The printer and credit
        ' settings added no dialogs, so the rest pairs each restart text with its database: the
        ' trainer copy, then back to this case's own database.
        Assert.Equal({"MELRATRA will now restart to enter training mode.", "melratra_trainer", "MELRATRA will now restart to exit training mode.", "backoffice2_settings"}, Messages.Skip(1).ToArray())
        ' The trainer copy holds the 900 saved earlier, which shows it was made from this
        ' database's terminal row.
        Assert.Equal("900", New MELRATRA.Query(SqlStandIn.ConnectionString("melratra_trainer")).SelectString("SELECT time_out FROM settings_terminals WHERE terminal = '0001'", 0))
    End Sub
    <Fact>
    Public Sub MenuItemAddedInFrmMenuShowsOnFrmMain()
        ' The dine-in station is turned on. The category is visible for every order type and sits
        ' on page 1, slot 0, which is the btnCat1 opened later.
        Dim q = Db("backoffice2_menu", "UPDATE settings_terminals SET station_dinein = 'Y'",
                   "INSERT INTO menu_category (cat_name, color, hasdinein, hastakeout, hasdelivery, hasbar, hastable, page, slot) VALUES ('Pizza', 'Blue', 'Y', 'Y', 'Y', 'Y', 'Y', 1, 0)")
        Dim m As frmMain = Main()
        ' The first Button1 saves an empty item and is refused. The item is then named, priced at
        ' 9.50 and saved, and Button13 leaves frmMenu.
        ClickOn(m, "btnMenu", S(Of frmMenu)("Button14"), S(Of frmMenu)("btnCatItem1"), S(Of frmMenu)("btnMenu1"), S(Of frmMenu_Items)("Button1"),
                S(Of frmMenu)("btnMenu1"), S(Of frmMenu_Items)("txtName", "Calzone"), S(Of frmMenu_Items)("txtPrice", "9.50"), S(Of frmMenu_Items)("Button1"), S(Of frmMenu)("Button13"))
        ' The refusal lists all three problems of the empty item in one dialog, joined with
        ' vbNewLine.
        Assert.Equal("You must enter a name for the item." & vbNewLine & "You must enter a price for this item." & vbNewLine & "Price must be a positive number.", Messages(0))
        ' Only the completed save wrote an item. The refused one left nothing behind.
        Assert.Equal(1, q.SelectInteger("SELECT COUNT(*) FROM menu_menus", 0))
        ' Show does not block, so this Play has no steps and returns at once with a count of zero.
        Play(Sub() m.Show())
        ClickOn(m, "btnDineIn")
        ClickOn(m, "btnCat1")
        ' The new item is the first menu button once its category is opened for dine-in.
        Assert.Equal("Calzone", m.Controls.Find("btnMenu1", True)(0).Text)
        ' Closing frmMain keeps it from staying open into the next case.
        m.Close()
    End Sub

    <Fact>
    Public Sub TimesetSavedInFrmMenuReopensWithItsTimes()
        ' No extra rows are seeded: the timeset is created through the forms.
        Dim q = Db("backoffice2_timesets")
        ' Sunday and Friday get times, with hours given as they appear in the lists; Monday is
        ' left untouched.
        Dim times() As Tuple(Of Type, String, String) = {S(Of frmMenu_Timesets_Edit)("SunStartHour", "11 AM"), S(Of frmMenu_Timesets_Edit)("SunStartMin", "30"),
                S(Of frmMenu_Timesets_Edit)("SunEndHour", "2 PM"), S(Of frmMenu_Timesets_Edit)("SunEndMin", "59"), S(Of frmMenu_Timesets_Edit)("FriStartHour", "5 PM"),
                S(Of frmMenu_Timesets_Edit)("FriStartMin", "15"), S(Of frmMenu_Timesets_Edit)("FriEndHour", "11 PM"), S(Of frmMenu_Timesets_Edit)("FriEndMin", "45")}
        ' New (Button3) with the times set and saved, then the same timeset picked and edited (Button4): its lists read, then saved as they are.
        ClickOn(Main(), "btnMenu", {S(Of frmMenu)("Button18"), S(Of frmMenu_Timesets)("Button3"), S(Of frmMenu_Timesets_Edit)("txtName", "Lunch")}.Concat(times).Concat({
                S(Of frmMenu_Timesets_Edit)("Button1"), S(Of frmMenu_Timesets)("lbxTimesets", "Lunch"), S(Of frmMenu_Timesets)("Button4")}).Concat(
                times.Select(Function(t) S(Of frmMenu_Timesets_Edit)(t.Item2, "?"))).Concat({S(Of frmMenu_Timesets_Edit)("Button1"), S(Of frmMenu_Timesets)("Button1"), S(Of frmMenu)("Button13")}).ToArray())
        ' Each "?" step read back the value entered, in the same order, so the reopened form shows
        ' the saved times.
        Assert.Equal(times.Select(Function(t) t.Item3).ToArray(), Messages.ToArray())
        ' The stored hours are 24-hour values: 11 AM gives 11, 2 PM gives 14, 5 PM gives 17 and 11
        ' PM gives 23. The untouched Monday stays 00:00-00:00.
        Assert.Equal("11:30-14:59 17:15-23:45 00:00-00:00", q.SelectString("SELECT sun_start_hour + ':' + sun_start_min + '-' + sun_end_hour + ':' + sun_end_min + ' ' + " &
                "fri_start_hour + ':' + fri_start_min + '-' + fri_end_hour + ':' + fri_end_min + ' ' + mon_start_hour + ':' + mon_start_min + '-' + mon_end_hour + ':' + mon_end_min FROM menu_times", 0))
        ' Saving the edited timeset updates its row instead of adding a second one.
        Assert.Equal(1, q.SelectInteger("SELECT COUNT(*) FROM menu_times", 0))
    End Sub

    <Fact>
    Public Sub CategorySavedInFrmMenuKeepsItsTimeset()
        ' Category 1 is linked to timeset 1 through menu_category2timeset before the forms open.
        Dim q = Db("backoffice2_cattimes", "INSERT INTO menu_category (cat_name, color, page, slot) VALUES ('Pizza', 'Blue', 1, 0)",
                   "INSERT INTO menu_timesets (timeset_name) VALUES ('Lunch')", "INSERT INTO menu_category2timeset (cat_id, timeset_id) VALUES (1, 1)")
        ' The category with its time set ticked is opened and saved as it is.
        ClickOn(Main(), "btnMenu", S(Of frmMenu)("Button11"), S(Of frmMenu)("btnCat1"), S(Of frmMenu_Cat)("Button1"), S(Of frmMenu)("Button13"))
        ' The link survives the save.
        Assert.Equal(1, q.SelectInteger("SELECT COUNT(*) FROM menu_category2timeset WHERE cat_id = 1 AND timeset_id = 1", 0))
        ' The link is kept exactly once. A save that dropped it would give 0, and one that added
        ' it again would give 2.
        Assert.Equal(1, q.SelectInteger("SELECT COUNT(*) FROM menu_category2timeset", 0))
    End Sub

    <Fact>
    Public Sub ReportOpensItsAddressOnTheServerAndTheQuickReportPrintsOnce()
        ' reports_sales lets employee 1 open frmReports. quick_report_allowed '1' allows one quick
        ' report pull.
        Dim q = Db("backoffice2_reports", "INSERT INTO employees_privaledges (employee_id, reports_sales) VALUES (1, 'Y')", "UPDATE settings_pos SET quick_report_allowed = '1'")
        ' Mono 6.8 never hands an address to its URL handler: it runs the address as a program found on
        ' PATH. The browser here sits at that path and notes the address it was started as.
        Dim browser As String = IO.Path.Combine(IO.Path.GetTempPath(), "reports-browser")
        ' The script's path is the report address with the browser folder before it. The double
        ' slash after the scheme shows as one because a file path collapses it.
        Dim page As String = browser & "/http:/127.0.0.1/MELRATRA/reports/dailyTransactionReport.sales.php?access=REPORT_ACCESS_KEY"
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(page))
        ' Any marker left by an earlier run is deleted, so the wait below sees only this run's
        ' launch.
        IO.File.Delete(browser & "/opened")
        ' The script writes $0, the name it was started under, into the opened marker file.
        IO.File.WriteAllText(page, "#!/bin/sh" & vbLf & "echo ""$0"" > " & browser & "/opened" & vbLf)
        ' The script must be executable to be run. WaitForExit makes sure the mode is set before
        ' the report button is pressed.
        Process.Start("chmod", "+x """ & page & """").WaitForExit()
        ' The browser folder is put in front of PATH only once. The StartsWith check stops
        ' repeated runs in one process from stacking it.
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(browser) Then Environment.SetEnvironmentVariable("PATH", browser & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim m As frmMain = Main()
        ' Button1 on frmReports, followed by PIN 1234, opens the report.
        ClickOn(m, "btnReports", {S(Of frmReports)("Button1")}.Concat(Password("1234")).ToArray())
        Dim waited As Integer = 0
        ' The script runs as its own process, so the case polls at most 50 × 100 ms = 5 s for its
        ' marker.
        While Not IO.File.Exists(browser & "/opened") AndAlso waited < 50
            Threading.Thread.Sleep(100) : waited += 1
        End While
        ' EndsWith is used because $0 carries the folder in front of the address.
        Assert.EndsWith("//127.0.0.1/MELRATRA/reports/dailyTransactionReport.sales.php?access=REPORT_ACCESS_KEY", IO.File.ReadAllText(browser & "/opened").Trim())

        ' The first quick report is pulled and printed with Button1.
        ClickOn(m, "btnQuickReport", S(Of frmQuickReport)("Button1"))
        ' The second pull is refused before any form opens.
        ClickOn(m, "btnQuickReport")
        ' The only dialog is the refusal of the second pull.
        Assert.Equal({"This report has already been pulled the maximum number of times."}, Messages.ToArray())
        ' Exactly one receipt reached the station printer.
        Assert.Equal(1, q.NumRows("SELECT null FROM printer_receipts WHERE printer_name = 'Receipt'"))
        ' The pull count is stored as "1" in settings_pos.
        Assert.Equal("1", q.GetSetting("quick_report_times", "settings_pos", False, ""))
    End Sub

    <Fact>
    Public Sub EmployeeStatsListTheStaffWithTheirClockAndTheOpenOrders()
        ' The second employee has a clock-in row and employee 1 has none. One pending takeout
        ' order is open.
        Db("backoffice2_stats", "INSERT INTO employees_privaledges (employee_id, employee_control) VALUES (1, 'Y')",
           "INSERT INTO employees (active, fname, lname) VALUES ('Y', ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Bob'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Ray'))",
           "INSERT INTO employees_clock (employee_id, type, datetime_punch) VALUES (2, 'I', '2026-12-15 08:00')",
           "INSERT INTO orders_pending (status, method) VALUES ('P', 'T')")
        ' The unset values make the asserts fail if the reading step never runs.
        Dim staff As String = Nothing, open As Integer = -1
        Dim m As frmMain = Main()
        Drive(m, Tap(Of frmMain)("btnEmployeeCP"), Key(Of frmPassword)("txtPassword", "1234"), Press(Of frmPassword)("btnOK"),
              Sub()
                  Dim grid As DataGridView = CType(Find(Of frmEmployeeStats)("dgvEmployees"), DataGridView)
                  ' Cells 2 and 3 are joined per row. Only the clocked-in second employee is
                  ' expected, with clock type I.
                  staff = String.Join(",", grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(2).Value & "|" & r.Cells(3).Value))
                  open = CType(Find(Of frmEmployeeStats)("dgvOpen"), DataGridView).Rows.Count
              End Sub, Press(Of frmEmployeeStats)("Button1"), CloseForm(Of frmMain)())
        Assert.Empty(Messages)
        Assert.Equal("Bob Ray|I", staff)
        ' One open order is listed, the pending one seeded.
        Assert.Equal(1, open)
    End Sub

    <Fact>
    Public Sub OrderRemovalsOfOneItemShowEachRemovalsOwnEmployeeAndAmount()
        ' Order 7 has two removals of the same item, by employees 1 and 2, at prices 9.5 and
        ' 12.25.
        Db("backoffice2_stats_removals", "INSERT INTO employees_privaledges (employee_id, employee_control) VALUES (1, 'Y')",
           "INSERT INTO employees (active, fname, lname) VALUES ('Y', ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Bob'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Ray'))",
           "INSERT INTO employees_clock (employee_id, type, datetime_punch) VALUES (2, 'I', '2026-12-15 08:00')",
           "INSERT INTO orders_pending (id, status, method) VALUES (7, 'P', 'T')",
           "INSERT INTO menu_items (item_name, item_price) VALUES ('Calzone', 9.5)",
           "INSERT INTO orders_removals (order_id, item_id, employee_id, price, date) VALUES (7, 1, 1, 9.5, '20261215101500')",
           "INSERT INTO orders_removals (order_id, item_id, employee_id, price, date) VALUES (7, 1, 2, 12.25, '20261215114000')")
        ' Stays Nothing unless the order form is read.
        Dim removals As String = Nothing
        ' frmEmployeeStats opens the order of the open-orders row the user enters.
        Drive(Main(), Tap(Of frmMain)("btnEmployeeCP"), Key(Of frmPassword)("txtPassword", "1234"), Press(Of frmPassword)("btnOK"),
              Sub()
                  Dim grid As DataGridView = CType(Find(Of frmEmployeeStats)("dgvOpen"), DataGridView)
                  ' Making a cell of row 0 current enters the open-orders row, as the comment
                  ' above says opens that order.
                  grid.CurrentCell = grid.Rows(0).Cells(1)
              End Sub,
              Sub() removals = String.Join(",", CType(Find(Of frmEmployeeStats_Order)("dgvRemovals"), DataGridView).Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(5).Value & "|" & r.Cells(1).Value & "|" & r.Cells(4).Value)),
              Press(Of frmEmployeeStats_Order)("Button1"), Press(Of frmEmployeeStats)("Button1"), CloseForm(Of frmMain)())
        Assert.Empty(Messages)
        ' Each removal shows its own time as HH:mm, its own employee and its own price. Format "c"
        ' builds the amounts in the current culture, so the expected string follows the machine's
        ' currency format.
        Assert.Equal("10:15|Ann Lee|" & Format(9.5D, "c") & ",11:40|Bob Ray|" & Format(12.25D, "c"), removals)
    End Sub

    <Fact>
    Public Sub PrintSpoolerIsStartedAgainOnceItHasEnded()
        ' prt_server_restart is on, so the print server tick deals with the spooler process.
        Db("backoffice2_spooler", "UPDATE settings_pos SET prt_server_restart = 'Y'")
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' The tick handler is private on frmLogin and is called by reflection with a null sender.
        Dim tick As Action = Sub() GetType(frmLogin).GetMethod("tmrPrintServer_Tick", flags).Invoke(Login(), {Nothing, EventArgs.Empty})
        ' printSpooler is a private field holding the Process the tick started.
        Dim spooler As Func(Of Process) = Function() CType(GetType(frmLogin).GetField("printSpooler", flags).GetValue(Login()), Process)
        ' The first tick starts the spooler.
        tick()
        Dim first As Process = spooler()
        Try
            tick()
            ' While the spooler runs, a tick keeps the same process.
            Assert.Same(first, spooler())
            first.Kill()
            ' WaitForExit makes sure the process has ended before the next tick checks it.
            first.WaitForExit()
            tick()
            ' After the process ends, the next tick starts a new one, which must still be running.
            Assert.NotSame(first, spooler())
            Assert.False(spooler().HasExited)
        Finally
            ' Both processes are killed in Finally, so no spooler outlives the case, even when an
            ' assert failed.
            For Each p As Process In {first, spooler()}
                If p IsNot Nothing AndAlso Not p.HasExited Then p.Kill()
            Next
        End Try
    End Sub

    <Fact>
    Public Sub BackupWritesTheDatabaseFile()
        ' A blank database setting is replaced by its default, so the backup file name below is
        ' never just ".bak".
        If CStr(Settings()("database")).Trim() = "" Then Settings()("database") = Settings().Properties("database").DefaultValue
        ' The folder browser opens on the desktop: the user picks a folder there.
        Dim dir As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "backoffice2_backup")
        IO.Directory.CreateDirectory(dir)
        ' The backup file is named after the database setting, and Db uses that same name, so the
        ' file checked is this database's backup.
        Dim file As String = IO.Path.Combine(dir, CStr(Settings()("database")) & ".bak")
        ' Deleting any earlier file makes the exists checks prove this run wrote it.
        IO.File.Delete(file)
        ' Two tills are seeded, open at 100.25 and closed at 50, plus a second employee with PIN
        ' 5555 and no backup privilege. An open tab's item with its option is seeded too, for the
        ' copy checks.
        Dim q = Db(CStr(Settings()("database")), "INSERT INTO employees_privaledges (employee_id, backup_system) VALUES (1, 'Y')",
                   "INSERT INTO tills_register (status, starting_funds) VALUES ('O', 100.25)", "INSERT INTO tills_register (status, starting_funds) VALUES ('C', 50)",
                   "INSERT INTO employees (active) VALUES ('Y')", "INSERT INTO employees_passwords VALUES (2, ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', '5555'))",
                   "INSERT INTO orders_tabs (order_id, status) VALUES (5, 'O')", "INSERT INTO pending_order (id, unique_id, status, eod_status, item_name) VALUES (5, 9, 'O', 'C', 'Ale')",
                   "INSERT INTO pending_options (id, unique_id, option_name) VALUES (5, 9, 'Lime')")
        ' PIN 5555 lacks backup_system, so the permission dialog is shown and the password form is
        ' cancelled.
        ClickOn(Main(), "btnBackup", Password("5555").Concat({S(Of frmPassword)("btnCancel")}).ToArray())
        ' The refused attempt wrote no file.
        Assert.False(IO.File.Exists(file))
        ' PIN 1234 passes, and the Folder step picks the folder made above.
        ClickOn(Main(), "btnBackup", Password("1234").Concat({Folder(dir)}).ToArray())
        Assert.Equal({"You do not have permission to do this.", "Backup Complete."}, Messages.ToArray())
        Assert.True(IO.File.Exists(file))
        ' last_backup holds today as yyyyMMdd after the backup.
        Assert.Equal(Format(Now, "yyyyMMdd"), q.SelectString("SELECT last_backup FROM settings_pos", 0))
        ' The folder is removed again, with the backup file in it.
        IO.Directory.Delete(dir, True)
        ' The backup server, from frmConnectionIssue (as frmLogin opens it): a copy of the database with the open tills only.
        Using issue As New frmConnectionIssue()
            ' btnBackup on the issue form opens frmConnectionBackup, and its btnClose ends the
            ' switch.
            Play(Sub() issue.ShowDialog(), S(Of frmConnectionIssue)("btnBackup"), S(Of frmConnectionBackup)("btnClose"))
        End Using
        Dim copy As New MELRATRA.Query(SqlStandIn.ConnectionString("melratra_copy"))
        ' The copy holds both employees.
        Assert.Equal(2, copy.SelectInteger("SELECT COUNT(*) FROM employees", 0))
        ' Only the open till is copied: its 100.25 is the sum, without the closed till's 50.
        Assert.Equal(100.25D, copy.SelectDecimal("SELECT SUM(starting_funds) FROM tills_register", 0))
        ' An open tab's item from before the end of day, with its option.
        Assert.Equal("Ale|Lime", copy.SelectString("SELECT item_name + '|' + option_name FROM pending_order JOIN pending_options ON pending_options.unique_id = pending_order.unique_id", 0))
    End Sub

    <Fact>
    Public Sub BackupServerOverAnEarlierCopyIsNotShownAsConfigured()
        Db("backoffice2_backup_again")
        ' The copy an earlier switch to the backup server left (pooled sessions would keep a copy dropped before).
        SqlClient.SqlConnection.ClearAllPools()
        ' The copy is made empty from the schema script, standing for the one an earlier switch
        ' left.
        SqlStandIn.CreateDatabase("melratra_copy", PosDatabase.Script)
        Dim complete As Boolean = False
        Try
            Using backup As New frmConnectionBackup()
                ' OrElse keeps complete True once pnlComplete has been visible even for a moment,
                ' even if it is hidden again later.
                AddHandler backup.Controls.Find("pnlComplete", True)(0).VisibleChanged, Sub(sender, e) complete = complete OrElse CType(sender, Control).Visible
                ' With no steps, Play closes the dialog after its 10 s idle limit, so the switch
                ' gets that long to run.
                Play(Sub() backup.ShowDialog())
            End Using
            ' The panel was never shown, so the switch over an existing copy is not reported as
            ' finished.
            Assert.False(complete)
            ' The existing copy was left empty.
            Assert.Equal(0, New MELRATRA.Query(SqlStandIn.ConnectionString("melratra_copy")).SelectInteger("SELECT COUNT(*) FROM employees", 0))
        Finally
            ' BackupWritesTheDatabaseFile makes the copy anew.
            SqlClient.SqlConnection.ClearAllPools()
            ' DROP DATABASE runs from master after the pools are cleared, because pooled sessions
            ' on the copy would keep it in use.
            Call New MELRATRA.Query(SqlStandIn.ConnectionString("master")).NonQuery("DROP DATABASE [melratra_copy]")
        End Try
    End Sub

    <Fact>
    Public Sub AccountPaymentWithNoAmountAsksForIt()
        ' An account with a balance of 100 is listed first.
        Db("backoffice2_account_amount", "INSERT INTO accounts (account_name, account_balance) VALUES ('Smith Co', 100)")
        ' Payment is pressed with no amount, then again with "ten"; Button1 leaves the form.
        Drive(New frmAccountPayment With {.formMain = Main()}, Pick(Of frmAccountPayment)("lbxAccounts", 0), Press(Of frmAccountPayment)("Button3"),
              Key(Of frmAccountPayment)("txtPayment", "ten"), Press(Of frmAccountPayment)("Button3"), Press(Of frmAccountPayment)("Button1"))
        ' Both a blank and a non-numeric amount give the same request for an amount.
        Assert.Equal({"Please enter an amount.", "Please enter an amount."}, Messages.ToArray())
    End Sub

    <Fact>
    Public Sub AccountPaymentViewAndPrintWithNoInvoicePickedDoNothing()
        ' Account 1 has invoice 41 linked.
        Db("backoffice2_account_invoice", "INSERT INTO accounts (account_name, account_balance) VALUES ('Smith Co', 100)",
           "INSERT INTO orders (invoice_id, grand_total, order_date) VALUES ('41', 12.5, '202612151200')",
           "INSERT INTO accounts_order2account (account_id, invoice_id) VALUES (1, 41)")
        Dim invoices As Integer = -1, open As Boolean = False
        ' The account's invoice is listed with no row picked; the station printer (Receipt) and the
        ' server as installed ("host,port", which View reads the report host from) are set.
        Dim server As Object = Settings()("server")
        ' The default value is the server as installed, which View reads the report host from.
        Settings()("server") = Settings().Properties("server").DefaultValue
        Try
            Drive(New frmAccountPayment With {.formMain = Main()}, Pick(Of frmAccountPayment)("lbxAccounts", 0),
                  Press(Of frmAccountPayment)("Button6"), Press(Of frmAccountPayment)("Button7"),
                  Sub()
                      ' The account's invoice is listed, and no row is picked.
                      invoices = CType(Find(Of frmAccountPayment)("dgvAccounts"), DataGridView).Rows.Count
                      open = Application.OpenForms.OfType(Of frmAccountPayment)().Any()
                  End Sub, Press(Of frmAccountPayment)("Button1"))
        Finally
            ' Restoring the server in Finally keeps the change from leaking into later cases even
            ' if Drive throws.
            Settings()("server") = server
        End Try
        ' The station printer is the Receipt value Db seeded.
        Assert.Equal("Receipt", CStr(Settings()("station_printer")))
        Assert.Equal(1, invoices)
        ' The form is still open after View and Print, so neither action closed it.
        Assert.True(open)
        ' Neither action showed a dialog.
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub ItemInfoScrollsDownToTheEndOfItsList()
        Db("backoffice2_iteminfo", "INSERT INTO menu_items (item_name, item_price) VALUES ('Calzone', 9.5)")
        ' The scroll button Button204 is pressed 8 times, past the end of the list, and then
        ' Button6 closes the form.
        Drive(New frmItemInfo(1) With {.formMain = Main()}, Enumerable.Repeat(Press(Of frmItemInfo)("Button204"), 8).Concat({Press(Of frmItemInfo)("Button6")}).ToArray())
        ' Scrolling past the end showed no dialog.
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub CustomerNotSavedWhileTheServerIsDownIsNotShownAsSaved()
        ' Customer 1 exists in the database.
        Db("backoffice2_customer_down", "INSERT INTO customers (fname) VALUES (ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Ann'))")
        Dim reg As New MELRATRA.RegistryReader()
        Dim server As String = reg.ReadValue("server")
        ' Both forms are built before the server changes, so they load while the server still
        ' answers. One is for customer 1 and one for a new customer (0).
        Using known As New frmCustomer_Edit(1), fresh As New frmCustomer_Edit(0)
            ' The server stops answering while the forms are open.
            reg.SetValue("server", "127.0.0.1,1")
            Try
                ' Each form plays Button4, Button1 and Button2 with the server no longer
                ' answering.
                Play(Sub() known.ShowDialog(), S(Of frmCustomer_Edit)("Button4"), S(Of frmCustomer_Edit)("Button1"), S(Of frmCustomer_Edit)("Button2"))
                Play(Sub() fresh.ShowDialog(), S(Of frmCustomer_Edit)("Button4"), S(Of frmCustomer_Edit)("Button1"), S(Of frmCustomer_Edit)("Button2"))
            Finally
                ' The registry server is restored in Finally so that later cases connect again.
                reg.SetValue("server", server)
            End Try
        End Using
        ' Only one "Must save customer first!" appears across both forms. No dialog claims a save.
        Assert.Equal({"Must save customer first!"}, Messages.ToArray())
    End Sub

    <Fact>
    Public Sub TabletPastTheLimitIsRefused()
        ' frmLogin reads the site's tablet limit on start, from the maker's server: unreachable here, the limit is 0.
        Dim q = Db("backoffice2_tablets", "UPDATE settings_tablet SET tablets = 'Y', online_id = '41'",
                   "INSERT INTO tablet_connections (allow, last_connected, mac_address) VALUES ('Y', '20261215080000', 'AA'), ('N', '20261215090000', 'BB')")
        ' Showing and hiding the login runs its start handling, where the tablet limit is read.
        Login().Show()
        Login().Hide()
        ' OnCellClick is protected and is invoked on cell (0, 0) of the tablets grid.
        FormDriver.Drive(New frmTablets, Sub() GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Find(Of frmTablets)("dgvTablets"), {New DataGridViewCellEventArgs(0, 0)}), CloseForm(Of frmTablets)())
        ' The refusal names the connection limit.
        Assert.Equal({"You have reached your maximum allowed tablet connections.  Please disconnect a device to continue connecting this one."}, Messages.ToArray())
        ' Both allow flags are unchanged.
        Assert.Equal("Y|N", q.SelectString("SELECT STRING_AGG(allow, '|') FROM tablet_connections", 0))
    End Sub

    <Fact>
    Public Sub PrinterErrorIsShownAndIgnored()
        ' override_printer_error and the printer_error privilege allow the error to be cleared.
        ' One kitchen receipt, type 'K', is stored in error status 'E'.
        Dim q = Db("backoffice2_printer", "UPDATE settings_pos SET override_printer_error = 'Y'", "INSERT INTO employees_privaledges (employee_id, printer_error) VALUES (1, 'Y')",
                   "INSERT INTO printer_receipts (time, printer_name, type, terminal, status, receipt) VALUES ('20261215093000', 'Kitchen1', 'K', '0001', 'E', 'Soup')")
        ' tmrPrintError is a non-public property of frmLogin and is read by reflection.
        Dim timer As Timer = CType(GetType(frmLogin).GetProperty("tmrPrintError", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Login()), Timer)
        ' OnTick is invoked directly instead of waiting for the interval. The labels are read,
        ' Button2 is pressed, and a wrong PIN comes before the right one.
        Play(Sub() GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(timer, {EventArgs.Empty}),
             {S(Of frmPrinterError)("lblPrinter", "?"), S(Of frmPrinterError)("lblType", "?"), S(Of frmPrinterError)("Button2")}.Concat(Password("4321")).Concat(Password("1234")).ToArray())
        ' The labels show the printer name and the type spelled out. K appears as Kitchen.
        Assert.Equal({"Printer: Kitchen1", "Receipt Type: Kitchen", "You have entered an invalid password.  Please Try Again."}, Messages.ToArray())
        ' The receipt's status changes from E to I.
        Assert.Equal("I", q.SelectString("SELECT status FROM printer_receipts", 0))
    End Sub
    <Fact>
    Public Sub InventoryTransferMovesTheScannedItems()
        ' Two inventory databases, Kitchen (1) and Bar (2), and one active item with a barcode.
        Dim q = Db("backoffice2_inventory", "INSERT INTO employees_privaledges (employee_id, transfer_inventory) VALUES (1, 'Y')",
                   "INSERT INTO inventory_databases (name) VALUES ('Kitchen')", "INSERT INTO inventory_databases (name) VALUES ('Bar')",
                   "INSERT INTO inventory_items (barcode, item_name, active) VALUES ('4711', 'Limes', 'Y')")
        ' The first Button5 press comes before any database is chosen and is refused. Then the
        ' barcode is entered, Kitchen and Bar are picked, and the confirm dialog is accepted.
        ClickOn(Main(), "btnTransferInventory", Password("1234").Concat({S(Of frmTransferInventory)("Button5"), S(Of frmTransferInventory)("txtInput", "4711"), S(Of frmTransferInventory)("btnEnter"),
                S(Of frmTransferInventory)("cmbFrom", "Kitchen"), S(Of frmTransferInventory)("cmbTo", "Bar"), S(Of frmTransferInventory)("Button5"), S(Of frmConfirm)("btnYes")}).ToArray())
        ' Both missing choices are reported together in one dialog.
        Assert.Equal({"You must select a database to transfer from." & vbNewLine & "You must select a database to transfer to."}, Messages.ToArray())
        ' The item is counted -1 in database 1 and +1 in database 2.
        Assert.Equal("-1.00|1|1.00|2", q.SelectString("SELECT STRING_AGG(CONVERT(varchar(20), count) + '|' + CONVERT(varchar(20), database_id), '|') FROM inventory_items_count WHERE item_id = 1", 0))
        ' The transfer list is emptied once the transfer is done.
        Assert.Equal(0, q.SelectInteger("SELECT COUNT(*) FROM inventory_transfer_items", 0))
    End Sub
    <Fact>
    Public Sub SignOffClosesTheOrderScreenAndExitAsksForAPassword()
        ' override_exit makes exiting ask for a password.
        Db("backoffice2_signoff", "UPDATE settings_pos SET override_exit = 'Y'")
        Dim m As frmMain = Main()
        ' Show does not block, so this Play has no steps.
        Play(Sub() m.Show())
        ClickOn(m, "btnSignOff")
        ' Signing off disposes the order screen.
        Assert.True(m.IsDisposed)
        ' A wrong PIN is refused, then the password form is cancelled.
        ClickOn(Login(), "btnExit", Password("4321").Concat({S(Of frmPassword)("btnCancel")}).ToArray())
        ' Only the refusal was shown.
        Assert.Equal({"You have entered an invalid password.  Please Try Again."}, Messages.ToArray())
    End Sub
    <Fact>
    Public Sub SignOffLogsAndTakesOffEachOpenItemOfADriveThruOrder()
        ' Order 5 has two open items, item IDs 1 and 2, on terminal 0001.
        Dim q = Db("backoffice2_signoff_items", "INSERT INTO pending_order (unique_id, id, ticket, terminal, itemID, item_name, price, quantity, status) VALUES (11, 5, 1, '0001', 1, 'Burger', 8, 1, 'O')",
                   "INSERT INTO pending_order (unique_id, id, ticket, terminal, itemID, item_name, price, quantity, status) VALUES (12, 5, 1, '0001', 2, 'Fries', 3, 1, 'O')")
        Dim m As frmMain = Main()
        Play(Sub() m.Show())
        ' U is the order method this case signs off from; orderID points frmMain at order 5.
        m._Method = "U"
        m.orderID = 5
        ClickOn(m, "btnSignOff")
        ' Both item ids are logged as removals and no pending_order row of order 5 is left, which
        ' gives "1,2|0".
        Assert.Equal("1,2|0", q.SelectString("SELECT STRING_AGG(CONVERT(varchar(9), item_id), ',') + '|' + CONVERT(varchar(9), (SELECT COUNT(*) FROM pending_order WHERE id = 5)) FROM orders_removals WHERE order_id = 5", 0))
    End Sub
    <Fact>
    Public Sub TransferFundsMovesCashToAnotherBank()
        ' Employee 1 holds 50 in cash. Employee 2, with PIN 5555, is the receiver.
        Dim q = Db("backoffice2_transfer", "INSERT INTO tills_employees (employee_id, cash_paid) VALUES (1, 50)",
                   "INSERT INTO employees (active) VALUES ('Y')", "INSERT INTO employees_passwords VALUES (2, ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', '5555'))")
        Dim m As frmMain = Main()
        ' With transfer_bank off, the transfer is refused once the receiver's PIN is entered, and
        ' Button2 closes the form.
        ClickOn(m, "btnTransferFunds", {S(Of frmTransferBank)("Button3"), S(Of frmTransferBank)("btnTransfer")}.Concat(Password("5555")).Concat({S(Of frmTransferBank)("Button2")}).ToArray())
        ' The refusal names the missing till.
        Assert.Equal({"No till available to transfer to.  Make sure that employee has access to the till."}, Messages.ToArray())
        ' With transfer_bank on, the transfer goes through.
        q.NonQuery("UPDATE settings_pos SET transfer_bank = 'Y'")
        ClickOn(m, "btnTransferFunds", {S(Of frmTransferBank)("Button3"), S(Of frmTransferBank)("btnTransfer")}.Concat(Password("5555")).Concat({S(Of frmTransferBankTo)("btnAccept")}).ToArray())
        ' A -50 row is written for the sender.
        Assert.Equal(-50D, q.SelectDecimal("SELECT MIN(cash_paid) FROM tills_employees WHERE employee_id = 1", 0))
        ' The receiver gets +50.
        Assert.Equal(50D, q.SelectDecimal("SELECT SUM(cash_paid) FROM tills_employees WHERE employee_id = 2", 0))
        ' One receipt is printed on the station printer.
        Assert.Equal(1, q.SelectInteger("SELECT COUNT(*) FROM printer_receipts WHERE printer_name = 'Receipt'", 0))
        ' With a till open to the receiver here, the cash goes into that till.
        q.NonQuery("INSERT INTO tills_employees (employee_id, cash_paid) VALUES (1, 30)")
        ' Till 1 on this terminal is open to user 2.
        q.NonQuery("INSERT INTO tills_register (terminal) VALUES ('0001')")
        q.NonQuery("INSERT INTO tills_register_users (till_id, user_id) VALUES (1, 2)")
        ClickOn(m, "btnTransferFunds", {S(Of frmTransferBank)("Button3"), S(Of frmTransferBank)("btnTransfer")}.Concat(Password("5555")).Concat({S(Of frmTransferBankTo)("btnAccept")}).ToArray())
        ' The 30 goes into till 1 as a transaction of employee 2.
        Assert.Equal(30D, q.SelectDecimal("SELECT SUM(cash_paid) FROM tills_register_trans WHERE till_id = 1 AND employee_id = 2", 0))
        ' Filtering on cash_paid > -50 leaves out the earlier -50 row, so MIN finds the new -30.
        Assert.Equal(-30D, q.SelectDecimal("SELECT MIN(cash_paid) FROM tills_employees WHERE employee_id = 1 AND cash_paid > -50", 0))
    End Sub
    <Fact>
    Public Sub TransferFundsWithAnEmptyAmountAsksForIt()
        Db("backoffice2_transfer_empty")
        ' Transfer is pressed with nothing entered, then Button2.
        ClickOn(Main(), "btnTransferFunds", S(Of frmTransferBank)("btnTransfer"), S(Of frmTransferBank)("Button2"))
        ' The empty amount is refused with one dialog.
        Assert.Equal({"Enter an amount in every box."}, Messages.ToArray())
    End Sub
    <Fact>
    Public Sub ScheduledOrdersOfTheDayArePrinted()
        ' print_scheduled_time '0000' is already past today. sched_10 is 90. Order 7 is ready in
        ' an hour and order 8 in two days; only order 7 has an item.
        Dim q = Db("backoffice2_sched", "UPDATE settings_pos SET print_scheduled_time = '0000', print_scheduled_printer = 'Kitchen1', station1 = 'Kitchen', station1_active = 'Y', sched_10 = '90'",
                   "UPDATE settings_terminals SET num_printers = '1', printer1_takeout = 'Kitchen'",
                   "INSERT INTO orders_pending (id, method, scheduled, sched_print, ready_date) VALUES (7, 'T', 'Y', 'N', '" & Format(Now.AddHours(1), "yyyyMMddHHmmss") & "')",
                   "INSERT INTO orders_pending (id, method, scheduled, sched_print, ready_date) VALUES (8, 'T', 'Y', 'N', '" & Format(Now.AddDays(2), "yyyyMMddHHmmss") & "')",
                   "INSERT INTO pending_order (id, item_name, price, quantity, printer1) VALUES (7, 'Burger', 9.5, 1, 1)")
        ' Clearing the last date lets today's scheduled print run.
        Settings()("scheduled_order_last") = ""
        ' tmrAllSched is read by reflection and its OnTick is called directly.
        Dim timer As Timer = CType(GetType(frmLogin).GetProperty("tmrAllSched", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Login()), Timer)
        GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(timer, {EventArgs.Empty})
        ' The scheduled order list is printed on Kitchen1.
        Assert.Contains("SCHEDULED ORDER", q.SelectString("SELECT receipt FROM printer_receipts WHERE printer_name = 'Kitchen1'", 0))
        ' Only order 7, the one due today, is looked up.
        Assert.Equal("7", q.SelectString("SELECT STRING_AGG(CONVERT(varchar(20), order_id), '|') FROM orders_lookup", 0))
        ' The last date becomes today as yyyyMMdd.
        Assert.Equal(Format(Now, "yyyyMMdd"), CStr(Settings()("scheduled_order_last")))
        ' Order 7 (under 10.00, ready in an hour) is within its 90-minute lead (sched_10), so tmrSchedOrders sends it to the kitchen.
        GetType(frmLogin).GetMethod("tmrSchedOrders_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Login(), {Nothing, EventArgs.Empty})
        ' The item's kitchen ticket is printed on the station's printer.
        Assert.Contains("Burger", q.SelectString("SELECT receipt FROM printer_receipts WHERE printer_name = 'Kitchen'", 0))
        ' Order 7 is marked printed and order 8 is not.
        Assert.Equal("Y|N", q.SelectString("SELECT STRING_AGG(sched_print, '|') FROM orders_pending", 0))
    End Sub
    <Fact>
    Public Sub HeldKitchenTicketIsFiredWhenDue()
        ' Order 7 sent as two kitchen tickets: 3 is due to fire, 4 is held for later.
        Dim q = Db("backoffice2_fire", "UPDATE settings_pos SET fire_send = 'Y'",
                   "INSERT INTO pending_order (id, kitchen_id, item_name, printed, fired, time_to_fire) VALUES (7, 3, 'Soup', 'Y', 'N', 1)",
                   "INSERT INTO pending_order (id, kitchen_id, item_name, printed, fired, time_to_fire) VALUES (7, 4, 'Steak', 'Y', 'N', 2000000000)",
                   "INSERT INTO printer_receipts (printer_name, receipt, kitchen_id) VALUES ('Kitchen', 'Soup', 3)")
        ' The terminal is set to 0001 before the tick.
        Settings()("terminal") = "0001"
        ' The private fire tick is called by reflection with a null sender.
        GetType(frmLogin).GetMethod("tmrFireKitchen_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Login(), {Nothing, EventArgs.Empty})
        ' The pick-up ticket is a new receipt row with kitchen_id 0.
        Assert.Contains("PICK UP TICKET", q.SelectString("SELECT receipt FROM printer_receipts WHERE printer_name = 'Kitchen' AND kitchen_id = 0", 0))
        ' Ticket 3 is fired.
        Assert.Equal("Y", q.SelectString("SELECT fired FROM pending_order WHERE kitchen_id = 3", 0))
        ' Ticket 4 stays held.
        Assert.Equal("N", q.SelectString("SELECT fired FROM pending_order WHERE kitchen_id = 4", 0))
    End Sub
    <Fact>
    Public Sub TabletOrderPrintsItsKitchenTicketOnTheStationsTabletPrinter()
        ' A takeout order from a tablet; station 1's tablet printer for takeout is TabletKitchen.
        Dim q = Db("backoffice2_tablet_receipts", "UPDATE settings_pos SET station1 = 'Kitchen', station1_active = 'Y'", "UPDATE settings_terminals SET num_printers = '1'",
                   "INSERT INTO tablet_printers (station, takeout) VALUES ('1', 'TabletKitchen')", "INSERT INTO orders_pending (id, method) VALUES (7, 'T')",
                   "INSERT INTO pending_order (id, item_name, price, quantity, printer1) VALUES (7, 'Burger', 9.5, 1, 1)")
        ' Terminal 0001 prints the tablets' receipts: frmLogin watches tablet_receipts from its start.
        Login().Show()
        ' Hiding keeps the login's start handling, and its watch, running without leaving it on
        ' screen.
        Login().Hide()
        ' The receipt is queued from terminal 0002 and not yet printed.
        q.NonQuery("INSERT INTO tablet_receipts (order_id, [continue], [end], void, terminal, table_order, printed) VALUES (7, 'N', 'N', 'N', '0002', 'N', 'N')")
        ' The wait is limited to 10 s.
        Dim until As Date = Now.AddSeconds(10)
        Do While Now < until AndAlso q.SelectString("SELECT printed FROM tablet_receipts", 0) <> "Y"
            ' DoEvents pumps the message queue so that the login's timers can run on this thread
            ' while the case waits.
            Application.DoEvents()
        Loop
        ' The item's ticket is printed on the tablet printer.
        Assert.Contains("Burger", q.SelectString("SELECT receipt FROM printer_receipts WHERE printer_name = 'TabletKitchen'", 0))
    End Sub
    <Fact>
    Public Sub IdleOrderScreenTimesOutToTheLogin()
        ' time_out is 1, so a pause of just over a second is enough to go idle.
        Db("backoffice2_timeout", "UPDATE settings_terminals SET time_out = '1'")
        Dim m As frmMain = Main()
        ' Show does not block, so this Play has no steps.
        Play(Sub() m.Show())
        ' tmrSignOff is read by reflection. OnTick is invoked directly instead of waiting for the
        ' interval.
        Dim timer As Timer = CType(GetType(frmMain).GetProperty("tmrSignOff", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m), Timer)
        Dim tick As Reflection.MethodInfo = GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' The mouse moved: the user is not idle.
        Cursor.Position = New Drawing.Point(10, 10)
        ' A tick right after the mouse moved keeps the order screen open.
        tick.Invoke(timer, {EventArgs.Empty})
        Assert.False(m.IsDisposed)
        ' 1100 ms without moving the mouse passes the one-second time-out.
        Threading.Thread.Sleep(1100)
        tick.Invoke(timer, {EventArgs.Empty})
        ' The order screen is disposed.
        Assert.True(m.IsDisposed)
        ' The login is shown again.
        Assert.True(Login().Visible)
        ' Hiding the login leaves it as it was before the next part.
        Login().Hide()
        ' An order screen left with no user signed in goes back to the login too.
        m = New frmMain With {.formLogin = Login()}
        Play(Sub() m.Show())
        ' The tmrNoUser timer's OnTick is invoked by reflection.
        tick.Invoke(GetType(frmMain).GetProperty("tmrNoUser", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m), {EventArgs.Empty})
        ' The screen with no user is disposed.
        Assert.True(m.IsDisposed)
        Assert.True(Login().Visible)
        ' The login is hidden again.
        Login().Hide()
    End Sub
End Class
