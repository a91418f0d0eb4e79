Imports Xunit
Imports MiraZo

' MiraZo's back-office jobs driven from their forms as a user drives them, then checked in the rows
' they write on the SQL Server stand-in.
<Collection("HKCU\SOFTWARE\MELRATRA")>
Public Class BackOfficeTests
    ''' <summary>
    ''' Builds a fresh named database for one test and returns a Query bound to it. The steps run in
    ''' a fixed order: create, migrate, seed employee 1 and its password, then run the caller's
    ''' extra SQL in the order given. Each statement is asserted with its own text as the failure
    ''' message, so a failing seed names itself. Messages is cleared last, so every later Messages
    ''' assertion sees only what the test's own steps raised.
    ''' </summary>
    Private Shared Function Db(ByVal name As String, ParamArray sql() As String) As MELRATRA.Query
        Dim q As New MELRATRA.Query(PosDatabase.Create(name))
        ' The schema as frmSplash's own migration leaves it at the program's start.
        Using splash As New frmSplash()
            ' UpdateDatabase is a non-public instance method, so it is reached through reflection
            ' and invoked with no arguments on a throwaway splash form that the Using block
            ' disposes.
            splash.GetType().GetMethod("UpdateDatabase", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(splash, Nothing)
        End Using
        ' The password row is tied to employee id 1, the id that the tests key in and query. It
        ' holds the 1234 that every keypad step enters. The caller's statements are appended after
        ' these two, so they can refer to employee 1.
        For Each s As String In {"INSERT INTO employees (active, fname, lname) VALUES ('Y', ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Ann'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Lee'))",
                                 "INSERT INTO employees_passwords VALUES (1, ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', '1234'))"}.Concat(sql)
            ' NonQuery returns False on a failed statement, so a bad seed stops the test here and
            ' not at a confusing later assertion.
            Assert.True(q.NonQuery(s), s)
        Next
        ' Clearing here drops anything the migration or seeding recorded, so exact-array checks
        ' such as Assert.Equal on Messages.ToArray() stay exact.
        FormDriver.Messages.Clear()
        Return q
    End Function

    ' Cash at checkout for employee 1, who first opens a personal bank with the password.
    Private Shared ReadOnly CashSetup As String() = {"INSERT INTO employees_privaledges (employee_id, bank_open_own) VALUES (1, 'Y')", "UPDATE settings_pos SET accept_cash = 'Y'"}
    ''' <summary>
    ''' Shared checkout steps, appended to a drive after the step that starts a cash payment. They
    ''' key 1, 2, 3, 4 on frmPassword and confirm, pay the exact amount in cash on frmCheckout, then
    ''' dismiss frmChange. The order matters because each step acts on a form that the previous step
    ''' opened.
    ''' </summary>
    Private Shared ReadOnly PayCash As Action() = {Press(Of frmPassword)("btn1"), Press(Of frmPassword)("btn2"), Press(Of frmPassword)("btn3"), Press(Of frmPassword)("btn4"),
        Press(Of frmPassword)("btnOK"), Press(Of frmCheckout)("btnExact"), Press(Of frmCheckout)("btnCash"), Press(Of frmChange)("btnOK")}

    ''' <summary>
    ''' Clock-out without a punch, then clock-in, clock-out, punch sync to the schedule service, and
    ''' the manager clock-in with the timed auto clock-out, all on one database.
    ''' </summary>
    <Fact>
    Public Sub ClockInThenOutRecordsTheShift()
        ' Job 1 at a payrate of 12.5 is what the in-punch row later carries as "1|12.50".
        Dim q = Db("backoffice_clock", "INSERT INTO employees_jobs (job_title) VALUES ('Cook')",
                   "INSERT INTO employees_employee2job (employee_id, job_id, payrate) VALUES (1, 1, 12.5)")
        ' The login form gets fresh capture and verification objects before frmClock is handed a
        ' reference to it.
        Dim login As frmLogin = FormDriver.Login()
        login.Capturer = New DPFP.Capture.Capture()
        login.Verificator = New DPFP.Verification.Verification()
        ' A fresh frmClock is built for each drive, since a driven form is closed by its steps.
        ' The False argument puts the form in clock-out mode.
        Dim clock = Function(clockIn As Boolean) New frmClock(0, clockIn) With {.formLogin = login}

        ' A clock-out attempted before any clock-in must raise exactly one message and write no
        ' row.
        FormDriver.Drive(clock(False), Key(Of frmClock)("txtInput", "1234"), Press(Of frmClock)("btnSubmit"))
        Assert.Equal({"You are not clocked in."}, FormDriver.Messages.ToArray())
        ' Clocked in from frmLogin's Time Clock: frmInOrOut -> frmClock -> frmClock_Job.
        FormDriver.ResetLogin()
        ' This walks the path a user takes from the login screen. Choosing job button 1 is what
        ' writes the in punch.
        FormDriver.Drive(FormDriver.Login(), Tap(Of frmLogin)("btnTimeClock"), Press(Of frmInOrOut)("btnIn"), Key(Of frmClock)("txtInput", "1234"), Press(Of frmClock)("btnSubmit"), Press(Of frmClock_Job)("btnJob1"), CloseForm(Of frmLogin)())
        FormDriver.ResetLogin()
        login = FormDriver.Login()
        login.Capturer = New DPFP.Capture.Capture()
        ' Waiting over a second keeps the in and out timestamps apart, which the check that MAX
        ' minus MIN is at least 1 relies on.
        Threading.Thread.Sleep(1100)
        FormDriver.Drive(clock(False), Key(Of frmClock)("txtInput", "1234"), Press(Of frmClock)("btnSubmit"))

        ' Expects two rows for employee 1. The out punch carries job 0 and payrate 0.00, while the
        ' in punch keeps job 1 at 12.50.
        Assert.Equal("I|1|12.50;O|0|0.00", q.SelectString("SELECT STRING_AGG(type + '|' + job + '|' + CONVERT(varchar(20), payrate), ';') FROM employees_clock WHERE employee_id = 1", 0))
        Assert.True(q.SelectInteger("SELECT MAX(timestamp) - MIN(timestamp) FROM employees_clock", 0) >= 1)
        ' Only the last message is checked, and only its start, because the text after "Clocked
        ' Out" is not fixed by the test.
        Assert.StartsWith("Name: Ann Lee" & vbCrLf & "Clocked Out", FormDriver.Messages.Last())

        ' Terminal 0001's punch sync (tmrSGPunch) sends both punches to the schedule service, which marks them sent.
        Dim port As Integer = MelratraTests.StartWebApi("{""locations"":[{""api_id"":""L1"",""api_key"":""k-123""}]}")
        ' The sync only has work to do with schedules turned on.
        Assert.True(q.NonQuery("UPDATE settings_pos SET schedule = 'Y'"))
        ' This points the service at the local web API started above, using the same location id
        ' and key that the API reports. The address is host:port/api/ with no scheme.
        Assert.True(q.NonQuery("INSERT INTO settings_api (api_url, api_id, api_key, location_id) VALUES ('127.0.0.1:" & port & "/api/', 'L1', ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'k-123'), '9')"))
        ' The application's settings class is not public, so its Default instance is read through
        ' reflection and indexed by setting name.
        CType(GetType(frmMain).Assembly.GetType("MiraZo.My.MySettings").GetProperty("Default", Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(Nothing), Configuration.ApplicationSettingsBase)("terminal") = "0001"
        FormDriver.ResetLogin()
        ' Calls frmLogin's non-public tick handler directly, with a Nothing sender, so the test
        ' does not wait for the timer's interval. Login() is fetched again on each call, after
        ' ResetLogin.
        Dim tick = Sub(timer As String) GetType(frmLogin).GetMethod(timer & "_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(FormDriver.Login(), {Nothing, EventArgs.Empty})
        tick("tmrSGPunch")
        ' The sync finishes asynchronously. Polling for up to 20 seconds while pumping messages
        ' with DoEvents lets work that returns to the UI thread complete. "CC" means both punch
        ' rows have sg_sync set to C.
        Dim until As Date = Now.AddSeconds(20)
        While q.SelectString("SELECT STRING_AGG(sg_sync, '') FROM employees_clock", 0) <> "CC" AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        ' Asserted again after the loop, so a timeout fails with the actual aggregate shown.
        Assert.Equal("CC", q.SelectString("SELECT STRING_AGG(sg_sync, '') FROM employees_clock", 0))

        ' A manager clocks Bo in (he may not be clocked in twice). frmLogin's auto clock-out leaves his
        ' nine-hour shift open, and closes it once past fourteen hours, stamping it five minutes long.
        For Each sql As String In {"INSERT INTO employees (active, fname, lname) VALUES ('Y', ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Bo'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Ray'))",
                                   "INSERT INTO employees_employee2job (employee_id, job_id, payrate) VALUES (2, 1, 11)"}
            ' Adds employee 2 with job 1 at payrate 11. The auto clock-out row later checks this
            ' payrate.
            Assert.True(q.NonQuery(sql), sql)
        Next
        FormDriver.Messages.Clear()
        ' The first drive clocks employee 2 in on job 1. The second, identical drive hits the
        ' already-clocked-in check, and its message must be the last one.
        FormDriver.Drive(New frmClock_Mgr(True), Press(Of frmClock_Mgr)("Button1"), Press(Of frmClock_Job)("btnJob1"))
        FormDriver.Drive(New frmClock_Mgr(True), Press(Of frmClock_Mgr)("Button1"))
        Assert.Equal("Employee is already clocked in.", FormDriver.Messages.Last())
        ' Back-dates the in punch by 9 × 3600 = 32400 seconds, a nine-hour shift, which must stay
        ' open after a tick.
        Dim start As Long = q.SelectInteger("SELECT timestamp FROM employees_clock WHERE employee_id = 2", 0) - 9 * 3600
        Assert.True(q.NonQuery("UPDATE employees_clock SET timestamp = " & start & " WHERE employee_id = 2"))
        tick("tmrAutoClockOut")
        Assert.Equal(0, q.SelectInteger("SELECT COUNT(*) FROM employees_clock WHERE employee_id = 2 AND type = 'O'", 0))
        ' A further 5 × 3600 seconds puts the punch 14 hours back, which the next tick must close.
        start -= 5 * 3600
        Assert.True(q.NonQuery("UPDATE employees_clock SET timestamp = " & start & " WHERE employee_id = 2"))
        tick("tmrAutoClockOut")
        Assert.Equal("1|11.00", q.SelectString("SELECT job + '|' + CONVERT(varchar(20), payrate) FROM employees_clock WHERE employee_id = 2 AND type = 'I'", 0))
        ' The out punch is stamped at the in time plus 300 seconds (five minutes) with terminal
        ' "auto". For example, an in punch at 1000 gives "1300|auto".
        Assert.Equal((start + 300) & "|auto", q.SelectString("SELECT CONVERT(varchar(20), timestamp) + '|' + terminal FROM employees_clock WHERE employee_id = 2 AND type = 'O'", 0))
        ' Employee 1 still has only its own two punches, so the auto clock-out touched no other
        ' employee.
        Assert.Equal(2, q.SelectInteger("SELECT COUNT(*) FROM employees_clock WHERE employee_id = 1", 0))
    End Sub

    ' With schedules on, Ann clocks in a few minutes before a shift that starts on the next hour; her
    ' early limit is one minute more than that, so she is let in.
    <Fact>
    Public Sub ScheduledClockInJustBeforeTheHourIsNotTooEarly()
        ' All derived values come from one reading of Now, so the shift time, weekday and early
        ' limit agree.
        Dim t As Date = Now
        ' The shift starts at the next hour. At 23:xx it would roll into the next day, so it is
        ' capped at 23:59 instead. For example, at 14:52 this gives h = 15 and m = 0, while at
        ' 23:40 it gives 23:59.
        Dim h As Integer = Math.Min(t.Hour + 1, 23), m As Integer = If(t.Hour = 23, 59, 0)
        ' Steps back to Monday. DayOfWeek counts Sunday as 0, so (d + 6) Mod 7 is the number of
        ' days since Monday. Wednesday (3) gives 9 Mod 7 = 2 days back, and Sunday (0) gives 6.
        Dim monday As String = Format(t.AddDays(-((CInt(t.DayOfWeek) + 6) Mod 7)), "yyyyMMdd")
        ' The schedule's day_of_week is the Monday-based offset plus one (Monday 1 through Sunday
        ' 7). early_limit is the minutes until the shift plus one. At 14:52 that is 900 − 840 − 52
        ' + 1 = 9, against a shift 8 minutes away. Tardy notification is off.
        Dim q = Db("backoffice_schedule", "INSERT INTO employees_jobs (job_title) VALUES ('Cook')",
                   "INSERT INTO employees_employee2job (employee_id, job_id, payrate) VALUES (1, 1, 12.5)",
                   "UPDATE settings_pos SET schedule = 'Y'", "INSERT INTO employees_schedules (start_date, status) VALUES ('" & monday & "', 'A')",
                   "INSERT INTO employees_schedules_data (schedule_id, day_of_week, job_id, employee_id, start_hour, start_min) VALUES (1, " & ((CInt(t.DayOfWeek) + 6) Mod 7 + 1) & ", 1, 1, '" & h.ToString("00") & "', '" & m.ToString("00") & "')",
                   "INSERT INTO employees_schedule_settings (early_limit, tardy_limit, tardy_notify) VALUES (" & (h * 60 + m - t.Hour * 60 - t.Minute + 1) & ", 0, 'N')")
        Dim login As frmLogin = FormDriver.Login()
        login.Capturer = New DPFP.Capture.Capture()

        ' The frmClock here is in clock-in mode, and only the password is keyed. The scheduled job
        ' is expected to be used with no job button pressed.
        FormDriver.Drive(New frmClock(0, True) With {.formLogin = login}, Key(Of frmClock)("txtInput", "1234"), Press(Of frmClock)("btnSubmit"))

        Assert.DoesNotContain("Too Early.", FormDriver.Messages)
        ' The in punch is on the scheduled job 1.
        Assert.Equal("I|1", q.SelectString("SELECT type + '|' + job FROM employees_clock WHERE employee_id = 1", 0))
    End Sub

    <Fact>
    Public Sub FingerprintEnrolledForAnEmployee()
        ' The added employee gets id 2, the one the enrollment must record.
        Dim q = Db("backoffice_finger", "INSERT INTO employees (active, fname, lname) VALUES ('Y', ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Bo'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Ray'))")
        Dim login As frmLogin = FormDriver.Login()
        login.Capturer = New DPFP.Capture.Capture()
        ' Capture is started before driving, so the presented samples reach the enrollment form.
        login.Capturer.StartCapture()
        ' The same fixed sample is presented each time, which makes the stored template
        ' predictable.
        Dim finger As New DPFP.Sample({1, 2, 3, 4, 5})
        ' Four presentations are made before frmFinger_Enroll's button is pressed.
        Dim touch As Action = Sub() DPFP.Capture.Capture.Present(finger)

        ' Button1 is pressed once with a blank first name, which must raise the only message. The
        ' second press, with a name keyed, goes on to enrollment. The managerID of 1 on frmMain is
        ' expected as manager_id.
        FormDriver.Drive(New frmFingerPrint_Employees With {.formLogin = login, .formMain = New frmMain With {.managerID = 1}},
                         Press(Of frmFingerPrint_Employees)("Button1"), Key(Of frmFingerPrint_EmpInfo)("txtInfoFName", ""), Press(Of frmFingerPrint_EmpInfo)("Button1"),
                         Key(Of frmFingerPrint_EmpInfo)("txtInfoFName", "Bo"), Press(Of frmFingerPrint_EmpInfo)("Button1"), touch, touch, touch, touch, Press(Of frmFinger_Enroll)("Button1"), Press(Of frmFingerPrint_EmpInfo)("Button2"), Press(Of frmFingerPrint_Employees)("Button4"))
        ' Capture is stopped before the assertions so it does not outlive the test.
        login.Capturer.StopCapture()

        Assert.Equal({"Please enter employee information."}, FormDriver.Messages.ToArray())
        Assert.Equal("2|1", q.SelectString("SELECT CONVERT(varchar(9), employee_id) + '|' + CONVERT(varchar(9), manager_id) FROM employees_finger", 0))
        ' The stored template is expected to equal the SHA-256 hash of the sample's bytes.
        Assert.Equal(Security.Cryptography.SHA256.Create().ComputeHash(finger.Data), q.SelectAll("SELECT template FROM employees_finger").Rows(0)(0))
    End Sub
    <Fact>
    Public Sub CustomerAddedEditedAndFoundByPhone()
        ' No extra seed is run. The customer count below shows one row present before the test
        ' adds one, so the new customer is id 2.
        Dim q = Db("backoffice_customer")
        Dim found As String = Nothing
        ' The first Button1 on the edit form before any save raises "Must save customer first!".
        ' Each Button4 then saves, first with the original last name and then with the changed
        ' one. The lookup keys only 1234, a tail of the saved phone, and the list's items are
        ' captured before the form closes.
        FormDriver.Drive(New frmCustomer, Press(Of frmCustomer)("Button4"), Press(Of frmCustomer_Edit)("Button1"),
                         Key(Of frmCustomer_Edit)("txtFName", "Ann"), Key(Of frmCustomer_Edit)("txtLName", "Lee"), Key(Of frmCustomer_Edit)("txtPhone", "5551234"), Press(Of frmCustomer_Edit)("Button4"),
                         Key(Of frmCustomer_Edit)("txtLName", "Leigh"), Press(Of frmCustomer_Edit)("Button4"), Press(Of frmCustomer_Edit)("Button2"),
                         Key(Of frmCustomer)("txtPhoneLookup", "1234"), Press(Of frmCustomer)("Button1"),
                         Sub() found = String.Join(";", CType(Find(Of frmCustomer)("lbxCustomer"), ListBox).Items.Cast(Of Object)()), Press(Of frmCustomer)("Button3"))

        ' There are two save messages but the count below stays at 2, so the second save changed
        ' the same row and added none.
        Assert.Equal({"Must save customer first!", "Customer has been saved!", "Customer has been saved!"}, FormDriver.Messages.ToArray())
        ' Her history, as frmMain's customer panel opens it through frmCustDialog.
        Assert.Equal(DialogResult.No, FormDriver.Drive(New frmCustDialog, Press(Of frmCustDialog)("btnHistory")))
        ' Order date strings use yyyyMMddHHmmss. This one is expected to show as 12/14/2026 19:30
        ' in the history combo.
        Assert.True(q.NonQuery("INSERT INTO orders (invoice_id, customer_id, grand_total, order_date, status) VALUES ('7', 2, 12.5, '20261214193000', 'C')"))
        Dim history As String = Nothing
        ' The three fields are read while the history form is open, before Button2 closes it.
        FormDriver.Drive(New frmCustHistory(2), Sub() history = Find(Of frmCustHistory)("txtOrderCnt").Text & "|" & Find(Of frmCustHistory)("txtOrderTtl").Text & "|" & Find(Of frmCustHistory)("cmbOrders").Text,
                         Press(Of frmCustHistory)("Button2"))
        ' Amounts go through Format(..., "c"), so the expected text follows the current culture's
        ' currency format and not a fixed symbol.
        Assert.Equal("1|" & Format(12.5D, "c") & "|12/14/2026 19:30 - " & Format(12.5D, "c"), history)
        Assert.Equal("Ann Leigh", found)
        ' Two rows in total: the earlier one plus the single customer the edits saved.
        Assert.Equal(2, q.SelectInteger("SELECT COUNT(*) FROM customers", 0))
    End Sub
    <Fact>
    Public Sub CallerIdShowsTheCallersName()
        Db("backoffice_callerid", "INSERT INTO customers (fname, lname, phone) VALUES (ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Ann'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Lee'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', '5551234'))")
        ' The unit's record: a 21-character header, then line, type, start/end, duration, checksum, rings, date, time, number, name.
        Dim ring = Function(line As String, number As String, name As String) New Action(
            Sub()
                ' The header is 21 characters long (2 + 3 + 6 + 3 + 6 + 1). Number and name are
                ' padded to 15 characters each, keeping the record fixed-width.
                Dim record As String = "^^<U>000001<S>000001$" & line & " I S 0000 G A1 12/15 07:05 PM " & number.PadRight(15) & name.PadRight(15)
                Using udp As New Net.Sockets.UdpClient()
                    ' Each ring is one UDP datagram sent to the local port the caller-ID receiver
                    ' listens on. The client is disposed right after sending.
                    udp.Send(Text.Encoding.ASCII.GetBytes(record), record.Length, "127.0.0.1", callerIdReceiverClass.Port)
                End Using
            End Sub)
        Dim shown As New List(Of String)
        Dim look As Action = Sub()
                                 ' Reads the name, number and found labels from each line's panel,
                                 ' in line order.
                                 For Each row As String In {"panLine1", "panLine2"}
                                     Dim p As Control = Find(Of frmCallerID)(row)
                                     shown.Add(p.Controls("lbName").Text & "|" & p.Controls("lbNumber").Text & "|" & p.Controls("lblFound").Text)
                                 Next
                             End Sub
        ' One wait runs before the rings so the receiver is up. Two waits run after, so both
        ' datagrams are handled before the panels are read.
        Dim wait As Action = Sub() Threading.Thread.Sleep(100)
        FormDriver.Drive(New frmCallerID, wait, ring("01", "5551234", "LEE ANN"), ring("02", "5559876", "SMITH BOB"), wait, wait, look,
                         Sub() Application.OpenForms.OfType(Of frmCallerID)().Last().Close())

        ' A matched caller shows "Existing Customer" and an unmatched one shows "Not Found".
        Assert.Equal({"Ann Lee|5551234|Existing Customer", "SMITH BOB|5559876|Not Found"}, shown.ToArray())
    End Sub
    <Fact>
    Public Sub AccountPaymentLowersTheBalance()
        ' The account's holder (customer 2) has an address, and one invoice charged to the account.
        Dim q = Db("backoffice_account", CashSetup.Concat({"INSERT INTO customers (fname, lname) VALUES (ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Ann'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Lee'))",
            "INSERT INTO customers_addresses (customer_id, city, state) VALUES (2, 'Reno', 'NV')", "INSERT INTO accounts (account_name, account_balance, customer_id) VALUES ('Smith Co', 100, 2)",
            "INSERT INTO orders (invoice_id, grand_total, order_date, status) VALUES (900, 100, '20261214193000', 'A')", "INSERT INTO accounts_order2account (account_id, invoice_id) VALUES (1, 900)"}).ToArray())
        ' User 1 is the employee whose personal bank the cash payment opens through the password.
        Dim main As New frmMain With {.formLogin = Login()}
        main._UserID = 1
        Dim shown As String = Nothing
        ' Button3 is pressed first with no account picked, giving the only message. After an
        ' account is picked, the holder's first name, city and the first invoice in the grid are
        ' captured before the second Button3 starts the payment.
        FormDriver.Drive(New frmAccountPayment With {.formMain = main},
                         {Press(Of frmAccountPayment)("Button3"), Pick(Of frmAccountPayment)("lbxAccounts", 0), Key(Of frmAccountPayment)("txtPayment", "25.00"),
                          Sub() shown = Find(Of frmAccountPayment)("txtInfoFName").Text & "|" & Find(Of frmAccountPayment)("txtInfoCity").Text & "|" & CType(CType(Find(Of frmAccountPayment)("dgvAccounts"), DataGridView).DataSource, DataTable).Rows(0)(0),
                          Press(Of frmAccountPayment)("Button3"), Press(Of frmConfirm)("btnYes")}.Concat(PayCash).ToArray())

        ' Only the missing-account message appears, so the payment, confirmation and checkout
        ' raised nothing.
        Assert.Equal({"You must select an account."}, FormDriver.Messages.ToArray())
        Assert.Equal("Ann|Reno|900", shown)
        ' A 25.00 payment against a balance of 100 leaves 75.
        Assert.Equal(75D, q.SelectDecimal("SELECT account_balance FROM accounts", 0))
        ' The payment's order is the holder's.
        Assert.Equal(2, q.SelectInteger("SELECT customer_id FROM orders WHERE invoice_id IN (SELECT invoice_id FROM accounts_payment2account WHERE account_id = 1)", 0))
    End Sub
    <Fact>
    Public Sub MemberAddedWithANumberAndFoundByIt()
        ' The seeded customer's phone ends in 1234, the digits the membership lookup keys.
        Dim q = Db("backoffice_members", "INSERT INTO customers (fname, lname, phone) VALUES (ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Ann'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Lee'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', '5551234'))")
        Dim found As String = Nothing
        ' Saving with a blank name gives the first message. The member is added with number 77 and
        ' then changed to 88. On the check form, 77 finds nothing and gives the second message,
        ' while 88 lists the membership.
        FormDriver.Drive(New frmMain With {.formLogin = Login()}, Tap(Of frmMain)("Button99"), Press(Of frmMemberships_Prompt)("btnManage"),
                         Press(Of frmMemberships)("Button1"), Press(Of frmMemberships_Edit)("btnSave"), Key(Of frmMemberships_Edit)("txtName", "Gold"), Press(Of frmMemberships_Edit)("btnSave"),
                         Pick(Of frmMemberships)("lbxMemberships", 0), Press(Of frmMemberships)("Button3"),
                         Key(Of frmMemberships_Customer)("txtPhoneLookup", "1234"), Press(Of frmMemberships_Customer)("Button1"), Pick(Of frmMemberships_Customer)("lbxCustomer", 0), Press(Of frmMemberships_Customer)("Button3"),
                         Key(Of frmMemberNumber)("txtMemNum", "77"), Press(Of frmMemberNumber)("Button5"),
                         Pick(Of frmMemberships)("lbxMembers", 0), Press(Of frmMemberships)("Button6"), Key(Of frmMemberNumber)("txtMemNum", "88"), Press(Of frmMemberNumber)("Button5"),
                         CloseForm(Of frmMemberships)(), Press(Of frmMemberships_Prompt)("btnCheck"),
                         Key(Of frmMemberships_Check)("txtNum", "77"), Press(Of frmMemberships_Check)("Button2"), Key(Of frmMemberships_Check)("txtNum", "88"), Press(Of frmMemberships_Check)("Button2"),
                         Sub() found = String.Join(";", CType(Find(Of frmMemberships_Check)("lbxMemberships"), ListBox).Items.Cast(Of Object)()),
                         Press(Of frmMemberships_Check)("Button1"), Press(Of frmMemberships_Prompt)("btnCancel"), CloseForm(Of frmMain)())

        Assert.Equal({"You must enter a membership name.", "No memberships found."}, FormDriver.Messages.ToArray())
        ' The membership list after the 88 lookup holds only "Gold".
        Assert.Equal("Gold", found)
        ' The change to 88 is kept for customer 2, and 77 is no longer the stored number.
        Assert.Equal("2|88", q.SelectString("SELECT CONVERT(varchar(9), customer_id) + '|' + CONVERT(varchar(9), member_num) FROM memberships_customer2membership", 0))
    End Sub

    ' From frmMain's VIP button: frmVIP_Swipe -> frmVIP_Add gives customer 4 a card; the button again opens frmVip,
    ' whose percent off is changed behind the vip_percent privilege.
    <Fact>
    Public Sub VipCardAddedAndItsPercentChanged()
        ' The three customer rows add to the one already present, making the named customer id 4.
        ' Employee 1 holds the vip_percent privilege that the manual change checks.
        Dim q = Db("backoffice_vip", "INSERT INTO employees_privaledges (employee_id, vip_percent) VALUES (1, 'Y')",
                   "INSERT INTO customers (fname, lname) VALUES (NULL, NULL), (NULL, NULL), (ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Ann'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Lee'))")
        ' The first VIP tap adds card 5001 to customer 4. The second tap opens frmVip, where the
        ' manual change asks for the password and then takes 10 on the numpad.
        FormDriver.Drive(New frmMain With {.formLogin = Login(), .customerID = 4}, Tap(Of frmMain)("btnVipCard"), Press(Of frmVIP_Swipe)("Button3"), Press(Of frmConfirm)("btnYes"),
                         Key(Of frmVIP_Add)("txtNumber", "5001"), Press(Of frmVIP_Add)("btnAccept"), Tap(Of frmMain)("btnVipCard"), Press(Of frmVip)("btnManual"),
                         Key(Of frmPassword)("txtPassword", "1234"), Press(Of frmPassword)("btnOK"), Key(Of frmNumPad)("txtDisplay", "10"), Press(Of frmNumPad)("btnOK"),
                         Press(Of frmVip)("Button1"), CloseForm(Of frmMain)())

        Assert.Equal({"The VIP Card has been added to the customer."}, FormDriver.Messages.ToArray())
        ' The card is found through customer 4's vip_card_id, and its percent_off is stored as
        ' 10.00.
        Assert.Equal("5001|10.00", q.SelectString("SELECT card_num + '|' + CONVERT(varchar(20), percent_off) FROM customers_vip WHERE vip_card_id = (SELECT vip_card_id FROM customers WHERE customer_id = 4)", 0))
    End Sub

    <Fact>
    Public Sub VipRewardOfExactlyTheAvailablePointsCanBeChosen()
        ' Card 1 holds 50 points and the VIP coupon asks for 50. The dates span any run date, so
        ' the date window never hides the coupon.
        Db("backoffice_vip_reward", "INSERT INTO customers_vip (card_num) VALUES ('5001')", "INSERT INTO customers_vip_points (vip_card_id, points) VALUES (1, 50)",
           "INSERT INTO coupons_advanced (title, condition_coup, condition_variable, start_date, expiration_date, vip) VALUES ('Pie', 'VP', '50', '20000101', '29991231', 'Y')")
        Dim enabled As Boolean
        ' The first control in flwCoups is the coupon's button, and its Enabled state is read
        ' before the form is closed.
        FormDriver.Drive(New frmVip(1) With {.formMain = New frmMain With {.formLogin = Login()}}, Sub() enabled = Find(Of frmVip)("flwCoups").Controls(0).Enabled, CloseForm(Of frmVip)())
        Assert.True(enabled)
    End Sub

    <Fact>
    Public Sub ReservationTakesADeposit()
        ' CashSetup lets employee 1 open a bank and take cash for the deposit. The seeded customer
        ' is id 2.
        Dim q = Db("backoffice_reservation", CashSetup.Concat({"INSERT INTO customers (fname, lname) VALUES (ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Ann'), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE', 'Lee'))"}).ToArray())
        Dim main As New frmMain With {.formLogin = Login()}
        main._UserID = 1
        ' Four guests tomorrow, with index 1 picked in both AM/PM boxes. btnTransfer saves the
        ' reservation, which raises the first message.
        FormDriver.Drive(New frmReservation_New(2) With {.formMain = main}, Key(Of frmReservation_New)("txtGuests", "4"),
                         Sub() CType(Find(Of frmReservation_New)("cmbDate"), DateTimePicker).Value = Today.AddDays(1), Pick(Of frmReservation_New)("cmbFromAMPM", 1), Pick(Of frmReservation_New)("cmbToAMPM", 1),
                         Press(Of frmReservation_New)("btnTransfer"))
        ' OK is pressed once with no amount, which raises the second message. A 20 deposit is then
        ' paid through PayCash before the forms are closed in the order they were opened.
        FormDriver.Drive(New frmReservations With {.formMain = main},
                         {Press(Of frmReservations)("Button2"), Press(Of frmReservation_New)("btnDeposits"), Press(Of frmReservations_Deposits)("Button2"),
                          Press(Of frmReservation_Deposit_Amt)("btnOK"), Key(Of frmReservation_Deposit_Amt)("txtAmount", "20"), Press(Of frmReservation_Deposit_Amt)("btnOK")}.Concat(PayCash).Concat(
                         {Press(Of frmReservations_Deposits)("Button3"), Press(Of frmReservation_New)("Button2"), Press(Of frmReservations)("Button3")}).ToArray())

        Assert.Equal({"Reservation has been saved.", "Please enter an amount."}, FormDriver.Messages.ToArray())
        ' The saved reservation is for customer 2 with four guests and status O.
        Assert.Equal("2|4|O", q.SelectString("SELECT CONVERT(varchar(9), customer_id) + '|' + CONVERT(varchar(9), num_guests) + '|' + status FROM customers_reservations", 0))
        Assert.Equal(20D, q.SelectDecimal("SELECT amount FROM customers_reservations_deposits WHERE reservation_id = 1 AND employee_id = 1", 0))
        ' The deposit also lands as cash paid in employee 1's till rows.
        Assert.Equal(20D, q.SelectDecimal("SELECT SUM(cash_paid) FROM tills_employees WHERE employee_id = 1", 0))
    End Sub
    <Fact>
    Public Sub VoidNeedsAReasonBacksOutThePaymentAndReRings()
        ' Charged to an account (status A): its link and the 10 it added to the balance go with the void.
        Dim q = Db("backoffice_void", "INSERT INTO orders (invoice_id, order_id, ticket, employee_id, terminal, method, grand_total, order_date, status, eod_status) VALUES (1001, 5, 1, 1, '0001', 'T', 10, '" & Format(Now, "yyyyMMddHHmmss") & "', 'A', 'O')",
                   "INSERT INTO accounts (account_name, account_balance) VALUES ('Smith Co', 10)", "INSERT INTO accounts_order2account (account_id, invoice_id) VALUES (1, 1001)",
                   "INSERT INTO tills_employees (invoice_id, order_id, ticket, employee_id, terminal, cash_paid) VALUES ('1001', 5, 1, 1, '0001', 10)",
                   "INSERT INTO pending_order (unique_id, id, ticket, terminal, item_name, price, quantity, status) VALUES (1, 5, 1, '0001', 'Burger', 10, 1, 'C')",
                   "INSERT INTO orders_receipts (invoice_id, receiptR) VALUES ('1001', 'Sale')",
                   "INSERT INTO settings_terminals (terminal, station_printer) VALUES ('0001', 'Receipt')")
        ' Loads terminal 0001's settings, including its "Receipt" station printer, which the void
        ' and reprint receipts go to.
        MiraZo.Settings.DownloadSettings(q.GetTerminalID("0001"))
        ' managerID 1 is set on frmMain before the void is attempted.
        Dim main As New frmMain With {.formLogin = Login(), .managerID = 1}
        main._UserID = 1
        ' The order is selected in the void grid before it is opened. The first OK on frmReason
        ' has no reason picked and raises the only message. The first reason is then picked,
        ' followed by the reprint and the re-ring with checkout.
        FormDriver.Drive(main, Tap(Of frmMain)("btnViewTrans"), Sub() CType(Find(Of frmMain)("dgvVoid"), DataGridView).Rows(0).Selected = True, Tap(Of frmMain)("btnViewTransaction"),
                         Tap(Of frmMain)("btnVoid"), Press(Of frmConfirm)("btnYes"), Press(Of frmReason)("btnOK"), Pick(Of frmReason)("txtReason", 0), Press(Of frmReason)("btnOK"),
                         Tap(Of frmMain)("btnReprintReceipts"), Tap(Of frmMain)("btnRering"), Press(Of frmConfirm)("btnYes"), Press(Of frmRering)("btnCheckout"), CloseForm(Of frmMain)())

        Assert.Equal({"Please select a reason."}, FormDriver.Messages.ToArray())
        ' The order is marked V, and notes hold the reason picked at index 0.
        Assert.Equal("V|Customer Request", q.SelectString("SELECT status + '|' + notes FROM orders WHERE invoice_id = 1001", 0))
        ' The void backs the order's 10 out of the till, so its cash sums to 0.
        Assert.Equal(0D, q.SelectDecimal("SELECT SUM(cash_paid) FROM tills_employees WHERE invoice_id = '1001'", 0))
        ' The account's 10 is removed and the order-to-account link is deleted.
        Assert.Equal("0.00|0", q.SelectString("SELECT CONVERT(varchar(20), account_balance) + '|' + CONVERT(varchar(9), (SELECT COUNT(*) FROM accounts_order2account)) FROM accounts", 0))
        ' The void receipt, then its reprint; the re-rung order holds the voided order's line.
        Assert.Equal("2|1|Y", q.SelectString("SELECT CONVERT(varchar(9), COUNT(*)) + '|' + CONVERT(varchar(9), COUNT(DISTINCT receipt)) + '|' + MAX(CASE WHEN receipt = (SELECT receiptR FROM orders_receipts WHERE invoice_id = '1001') THEN 'Y' ELSE 'N' END) FROM printer_receipts WHERE printer_name = 'Receipt'", 0))
        ' The re-ring copies the Burger line under a new order id, leaving the voided order's line
        ' at id 5.
        Assert.Equal("Burger|10.00", q.SelectString("SELECT item_name + '|' + CONVERT(varchar(20), price) FROM pending_order WHERE id <> 5", 0))
    End Sub

    ' The pending lists reloaded after their orders were cancelled elsewhere: the buttons the list's
    ' selection left shown, the bar tab transfer with no tab listed, and a tap on the header of a cash
    ' sale's empty credit list do nothing with no row chosen.
    <Fact>
    Public Sub PendingButtonsWithNoRowChosenDoNothing()
        ' Banking is on for takeout and dine-in. One pending order is added for each list:
        ' drive-thru (U), takeout (T) and dine-in (D). Order 1001 is a completed cash sale, so it
        ' has no credit rows.
        Dim q = Db("backoffice_no_row", "UPDATE settings_pos SET bank_takeout = 'Y', bank_dinein = 'Y'",
                   "INSERT INTO orders_pending (id, terminal, method, paid, status, picked_up, ready_date) VALUES (7, '0001', 'U', 'N', 'P', 'N', '20260101120000'), (8, '0001', 'T', 'N', 'P', 'N', '20260101120000'), (9, '0001', 'D', 'N', 'P', 'N', '20260101120000')",
                   "INSERT INTO orders (invoice_id, order_id, ticket, employee_id, terminal, method, grand_total, order_date, status, eod_status) VALUES (1001, 5, 1, 1, '0001', 'T', 10, '" & Format(Now, "yyyyMMddHHmmss") & "', 'C', 'O')")
        Dim main As New frmMain With {.formLogin = Login()}
        main._UserID = 1
        ' Visibility is recorded at each check, so the three values show the buttons were still
        ' shown when tapped.
        Dim shown As New List(Of Boolean)
        ' Builds a step that records whether the named control is visible at that moment in the
        ' drive.
        Dim look = Function(name As String) New Action(Sub() shown.Add(Find(Of frmMain)(name).Visible))
        ' Each list is opened once while its order exists. All pending orders are then cancelled
        ' outside the form, and each list is reopened before its button is tapped.
        FormDriver.Drive(main, Tap(Of frmMain)("btnDriveThruOrders"), Tap(Of frmMain)("btnPendTakeout"), Tap(Of frmMain)("btnPendDineIn"),
                         Sub() q.NonQuery("UPDATE orders_pending SET status = 'X'"),
                         Tap(Of frmMain)("btnDriveThruOrders"), look("btnDrivePayout"), Tap(Of frmMain)("btnDrivePayout"), Tap(Of frmMain)("btnPendTakeout"), look("btnPayOut"), Tap(Of frmMain)("btnPayOut"),
                         Tap(Of frmMain)("btnPendDineIn"), look("btnCheckDine"), Tap(Of frmMain)("btnCheckDine"), Tap(Of frmMain)("btnTransferTab"),
                         Tap(Of frmMain)("btnViewTrans"), Sub() CType(Find(Of frmMain)("dgvVoid"), DataGridView).Rows(0).Selected = True, Tap(Of frmMain)("btnViewTransaction"),
                         Sub() GetType(frmMain).GetMethod("dgvCredit_CellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, {Find(Of frmMain)("dgvCredit"), New DataGridViewCellEventArgs(0, -1)}),
                         CloseForm(Of frmMain)())

        ' No step raised a message, so every tap with no row chosen was ignored.
        Assert.Empty(FormDriver.Messages)
        Assert.Equal({True, True, True}, shown.ToArray())
    End Sub

    ' An idle bar order still missing a required choice: while the reminder is open the sign-off timer
    ' opens no second one over it, and it runs again once the reminder is closed.
    <Fact>
    Public Sub IdleOrderMissingARequiredChoiceRemindsOneAtATime()
        Dim q = Db("backoffice_idle_required", "INSERT INTO settings_terminals (terminal, time_out, kitchen_selection) VALUES ('0001', '1', 'A')",
                   "INSERT INTO menu_items (menu_id, active, item_name, item_price) VALUES (1, 'Y', 'Burger', 10)",
                   "INSERT INTO menu_optionsets (optionset_name, type, required, has_bar) VALUES ('Size', 'S', 'Y', 'Y')",
                   "INSERT INTO menu_item2optionset (item_id, optionset_id) VALUES (1, 1)",
                   "INSERT INTO pending_order (unique_id, id, terminal, itemID, price, quantity, item_name, ticket) VALUES (71, 7, '0001', 1, 10, 1, 'Burger', 1)")
        ' The settings instance is reached the same way as in the clock test. Its values are
        ' changed below and put back at the end.
        Dim settings = CType(GetType(frmMain).Assembly.GetType("MiraZo.My.MySettings").GetProperty("Default", Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(Nothing), Configuration.ApplicationSettingsBase)
        ' The two settings are captured before DownloadSettings overwrites them.
        Dim kept As Object() = {settings("time_out"), settings("kitchen_selection")}
        settings("terminal") = "0001"
        MiraZo.Settings.DownloadSettings(q.GetTerminalID("0001"))
        ' The form is bound to pending order 7 and method "B" before being shown and started, so
        ' it picks up the existing line.
        Dim main As New frmMain With {.formLogin = Login(), .orderID = 7}
        main._UserID = 1
        main._Method = "B"
        main.Show()
        main.StartNewOrder()
        ' The sign-off timer is read through its non-public instance property.
        Dim timer As Timer = CType(GetType(frmMain).GetProperty("tmrSignOff", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main), Timer)
        ' Timer.OnTick is protected. Invoking it raises Tick synchronously without waiting for the
        ' interval.
        Dim tick As Reflection.MethodInfo = GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Cursor.Position = New Drawing.Point(10, 10)
        ' A first tick is run, then the test waits over a second before the ticks that are
        ' watched.
        tick.Invoke(timer, {EventArgs.Empty})
        Threading.Thread.Sleep(1100)
        ' Reminders open at once, seen from a watch that closes them after a second.
        Dim most As Integer = 0, seen As Integer = 0
        ' The watch polls every 50 ms. Seeing two dialogs at once stops the sign-off timer, which
        ' fails the Enabled check, and closes them all newest first. Otherwise the single reminder
        ' is closed after 20 polls with one open, about a second.
        Dim watch As New Timer With {.Interval = 50}
        AddHandler watch.Tick, Sub()
                                   Dim open As List(Of frmDialog) = Application.OpenForms.OfType(Of frmDialog)().ToList()
                                   most = Math.Max(most, open.Count)
                                   If open.Count > 1 Then timer.Enabled = False
                                   If open.Count > 0 Then seen += 1
                                   If open.Count > 1 OrElse seen >= 20 Then open.AsEnumerable().Reverse().ToList().ForEach(Sub(d) d.Close())
                               End Sub
        ' The watch must be running before the tick below, since it is what closes the reminder.
        watch.Start()
        ' Running as frmLogin starts it, with ticks a tenth of a second apart in place of five.
        timer.Interval = 100
        timer.Enabled = True
        ' The watch fires while this call is in progress and is disposed right after it returns.
        tick.Invoke(timer, {EventArgs.Empty})
        watch.Dispose()
        ' Later tests' forms are made with the time-out and kitchen send as they were.
        settings("time_out") = kept(0)
        settings("kitchen_selection") = kept(1)

        ' No more than one reminder was ever open at a time.
        Assert.Equal(1, most)
        ' Still enabled means the watch never saw two dialogs, and the timer keeps running after
        ' the reminder closed.
        Assert.True(timer.Enabled)
        Assert.False(main.IsDisposed)
        ' The timer is stopped before the form is closed, so no tick runs on a closing form.
        timer.Enabled = False
        main.Close()
        main.Dispose()
    End Sub
End Class
