Imports System.Drawing.Printing
Imports DPFP
Imports MELRATRA
Imports MELRATRA.PrintTicket
Imports System.Xml
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Text.RegularExpressions

Partial Public Class frmLogin
    Inherits System.Windows.Forms.Form
    Implements DPFP.Capture.EventHandler

    ''' <summary>
    ''' Runs when the SqlDependency watching tablet receipts fires. The notification can arrive off
    ''' the UI thread, so TabletReceipts is then queued onto the form's thread.
    ''' </summary>
    Private Sub dep_tabletreceipts_onchange(ByVal sender As System.Object, ByVal e As System.Data.SqlClient.SqlNotificationEventArgs)
        If Me.InvokeRequired Then
            ' BeginInvoke does not wait, so the handler goes on to detach itself before
            ' TabletReceipts runs.
            Me.BeginInvoke(New MethodInvoker(AddressOf TabletReceipts))
        Else
            TabletReceipts()
        End If

        ' The sender is the dependency instance that fired, so the handler is removed only from
        ' that instance.
        Dim dep As SqlDependency = CType(sender, SqlDependency)
        ' Notices are only a one shot deal so remove the existing one so a new one can be added
        RemoveHandler dep.OnChange, AddressOf dep_tabletreceipts_onchange
    End Sub

    ''' <summary>
    ''' Startup sequence for the terminal: it sets up receipt width, the customer displays, tablet
    ''' limits, caller ID and the fingerprint reader, then builds the main form that a later login
    ''' will show.
    ''' </summary>
    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' From here on, unhandled UI-thread exceptions go to ExceptionHandler rather than the
        ' default dialog.
        AddHandler Application.ThreadException, AddressOf ExceptionHandler

        Try
            ' Stopping before starting resets any listener already open for this connection string
            ' before TabletReceipts runs. A failure is only logged, and loading continues.
            SqlDependency.Stop(connStr)
            SqlDependency.Start(connStr)
            TabletReceipts()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, "")
        End Try

        lblTermNum.Text = "Terminal: " & My.Settings.terminal

        ' The receipt width in characters is 32 for dot-matrix printers and 42 otherwise. The same
        ' chars value is passed to every kitchen receipt builder in SendKitchen.
        If My.Settings.dot_matix = True Then
            chars = 32
        Else
            chars = 42
        End If

        If My.Settings.pole_display = True Then
            VFDDisplay = New MELRATRA.VFDDisplay(My.Settings.pole_display_name)
        End If

        If My.Settings.external_display Then
            formDisplay = New frmDisplay
            ' external_display_monitor is an index into Screen.AllScreens, so it must be lower
            ' than the number of attached screens.
            Dim monitor As Screen = Screen.AllScreens(My.Settings.external_display_monitor)
            formDisplay.StartPosition = FormStartPosition.Manual
            formDisplay.Location = monitor.Bounds.Location
            formDisplay.Show()
        End If

        Me.AcceptButton = btnSubmit
        txtInput.Focus()

        ' The demo timer is enabled only when a pole display is configured. Any error from
        ' enabling it is ignored.
        If My.Settings.pole_display Then
            Try
                tmrDemo.Enabled = True
            Catch

            End Try
        End If

        ' This runs only when tablets are on and an online_id is set. The remote row supplies two
        ' limits, which are copied into the local settings.
        If (qry.GetSetting("tablets", "settings_tablet", False, "") = "Y" And qry.GetSettingNum("online_id", "settings_tablet") <> 0) Then
            Dim sSQLCommand As String
            Dim cn As New AlviNia.Query("server=db.example;username=TABLET_DB_USER;password=TABLET_DB_PASSWORD;database=TABLET_DB_NAME")
            Dim max_connections As Integer
            Dim connection_timeout As Integer

            sSQLCommand = "SELECT max_connections, new_connection_timeout FROM tablet_connections WHERE online_id = " & qry.GetSettingNum("online_id", "settings_tablet")
            ' The same query runs twice, with column index 0 for max_connections and index 1 for
            ' the timeout.
            max_connections = cn.SelectInteger(sSQLCommand, 0)
            connection_timeout = cn.SelectInteger(sSQLCommand, 1)

            ' The UPDATE has no WHERE clause, so every row of settings_tablet gets these values.
            sSQLCommand = "UPDATE settings_tablet SET max_connections = " & max_connections & ", new_connection_timeout = " & connection_timeout
            qry.NonQuery(sSQLCommand)
        End If

        If qry.GetSetting("caller_id", "settings_pos", False, "") = "Y" Then
            formCallerID = New frmCallerID
        End If

        Capturer = New DPFP.Capture.Capture()
        Verificator = New DPFP.Verification.Verification()

        If Not Capturer Is Nothing Then
            ' Pointing the capture's EventHandler at this form routes reader events to OnComplete
            ' and the other handlers in this class.
            Capturer.EventHandler = Me
        Else
        End If

        StartCapture()

        ' This main form is built once with its sign-off timer off. ShowMainForm reuses it for the
        ' first login and builds a fresh one for each later login.
        mainForm = New frmMain
        If qry.GetSetting("caller_id", "settings_pos", False, "") = "Y" Then
            formCallerID.formMain = mainForm
        End If
        mainForm.tmrSignOff.Enabled = False
        mainForm.formLogin = Me
        tmrLoader.Enabled = True

    End Sub

    Private Sub btnLogin_Click(sender As System.Object, e As System.EventArgs) Handles btnLogin.Click, btnSubmit.Click
        ' The input is escaped for a LIKE pattern. Quotes are doubled and [, % and _ are bracketed
        ' so they match literally. "[" is replaced first so the brackets added for % and _ are not
        ' escaped again. For example, a_b%1 becomes a[_]b[%]1.
        Dim password As String = txtInput.Text.Replace("'", "''").Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]")
        ' The stored password is decrypted in SQL and matched against the escaped input. Only
        ' active employees count, and TOP 1 takes the first match.
        Dim sSQLCommand As String = "SELECT TOP 1 employee_id FROM employees_passwords WHERE CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',password)) LIKE '" & password & "' AND employee_id IN (SELECT employee_id FROM employees WHERE active = 'Y')"

        If txtInput.Text <> "" Then
            userID = qry.SelectInteger(sSQLCommand, 0)
            ' A userID of 0 is treated as no matching employee.
            If userID <> 0 Then
                sSQLCommand = "SELECT TOP 1 type FROM employees_clock WHERE employee_id = '" & userID & "' ORDER BY timestamp DESC"
                ' The newest punch decides whether the employee is clocked in. If it is anything
                ' but I, the terminal_clock privilege is checked next.
                If qry.SelectString(sSQLCommand, 0) <> "I" Then
                    sSQLCommand = "SELECT terminal_clock FROM employees_privaledges WHERE employee_id = '" & userID & "'"
                    ' Only employees whose terminal_clock is N may log in while clocked out. Any
                    ' other value, including no row, blocks the login and clears the input.
                    If qry.SelectString(sSQLCommand, 0) <> "N" Then
                        Dim answer As New frmDialog("You must be clocked in to access this terminal!")
                        Try
                            answer.ShowDialog()
                        Finally
                            answer.Dispose()
                        End Try
                        txtInput.Text = ""
                        Exit Sub
                    End If
                End If
                Me.ShowMainForm()
            Else
                Dim answer As New frmDialog("You have entered an invalid password.  Please Try Again.")
                ' This dialog is shown modeless, unlike the clock-in warning, so the login form
                ' stays usable behind it.
                answer.Show()
                txtInput.Text = ""
            End If
        Else
            Dim answer As New frmDialog("You must enter a password!")
            answer.Show()
        End If
    End Sub

    ''' <summary>
    ''' The method may be reached off the UI thread. Invoke re-runs it on the form's thread and
    ''' waits for it to finish.
    ''' </summary>
    Private Sub ShowMainForm()
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf ShowMainForm))
        Else
            ' Reader events are detached while the main form is in use. The password dialogs
            ' elsewhere in this class reattach them to Me afterwards.
            Capturer.EventHandler = Nothing
            ' started is 0 only for the first login after load, which reuses the form built in
            ' frmLogin_Load. Later logins need a new frmMain, and caller ID is pointed at it.
            If started = 0 Then
                started = 1
                mainForm.tmrSignOff.Enabled = True
            Else
                mainForm = New frmMain()
                If qry.GetSetting("caller_id", "settings_pos", False, "") = "Y" Then
                    formCallerID.formMain = mainForm
                End If
            End If

            mainForm._UserID = userID

            Dim oUser As New MELRATRA.User(connStr)

            ' Check that there are no unread messages.
            Dim sSQLCommand As String = "SELECT message_id, message FROM messages WHERE (job_id = 0 OR job_id = " & oUser.ClockedInAs(userID) & ") AND message_id NOT IN (SELECT message_id FROM messages_read WHERE employee_id = " & userID & ")"

            Try
                conn = New SqlConnection(connStr)
                conn.Open()

                cmd = New SqlCommand(sSQLCommand, conn)
                rdr = cmd.ExecuteReader()

                While rdr.Read()
                    Dim answer As New frmDialog(rdr.GetString(1))
                    Try
                        answer.ShowDialog()
                        ' Each message is marked read only after its dialog closes, so each one is
                        ' shown once per employee. The insert goes through qry while this reader
                        ' stays open.
                        sSQLCommand = "INSERT INTO messages_read (message_id, employee_id) VALUES (" & rdr.GetValue(0) & "," & userID & ")"
                        qry.NonQuery(sSQLCommand)
                    Finally
                        answer.Dispose()
                    End Try
                End While

                rdr.Close()
                cmd.Dispose()
                conn.Close()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, sSQLCommand)
            Finally
                ' The connection is disposed on both the success and the failure path.
                conn.Dispose()
            End Try

            ' The main form receives this form's receipt widths and till, which it does not load
            ' itself.
            mainForm.chars = Me.chars
            mainForm.chars1 = Me.chars1
            mainForm.chars2 = Me.chars2
            mainForm.chars3 = Me.chars3
            mainForm.chars4 = Me.chars4
            mainForm.chars5 = Me.chars5
            mainForm.chars6 = Me.chars6

            mainForm.tillID = Me.tillID

            mainForm.formLogin = Me

            ' The form is reset to the order-type panel with the other panels hidden, whether it
            ' is new or reused.
            mainForm.btnTables.Visible = False
            mainForm.btnSendKit.Visible = False
            mainForm.btnManage.Visible = False
            mainForm.pnlTickets.Visible = False
            mainForm.pnlOrder.Visible = False
            mainForm.pnlCart.Visible = False
            mainForm.pnlKitchen.Visible = False
            mainForm.pnlOrderType.Visible = True
            mainForm.pnlCPanel.Visible = False
            mainForm.tmrSignOff.Enabled = True

            Dim monitor As Screen = Screen.AllScreens(0)
            mainForm.StartPosition = FormStartPosition.Manual

            Dim wa As Rectangle = monitor.Bounds

            ' The form is centred on the first screen with integer division. For example, a
            ' 1920-wide screen and a 1024-wide form give a left edge of (1920-1024)\2 = 448.
            Dim pos_x = wa.Left + (wa.Width - mainForm.Width) \ 2
            Dim pos_y = wa.Top + (wa.Height - mainForm.Height) \ 2

            mainForm.Location = New Point(pos_x, pos_y)

            sSQLCommand = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)),  CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = '" & userID & "'"
            Dim fname As String = qry.SelectString(sSQLCommand, 0)
            Dim lname As String = qry.SelectString(sSQLCommand, 1)
            ' The last name is cut to its initial, so "Lee" shows as " L.". An empty last name
            ' adds nothing.
            If lname <> "" Then
                lname = " " & lname.Substring(0, 1) & "."
            End If
            mainForm.lblLogged.Text = "Hello," & vbCrLf & fname & lname

            mainForm.uniqueID = Order.GetUniqueID(My.Settings.terminal)

            mainForm.Show()
            mainForm.tmrNoUser.Enabled = True

            Me.Hide()

            ' In dual drive-thru mode a second main form opens for the same user. Its control
            ' panel, sign-off and time-clock buttons are hidden, and it is sent behind the first
            ' form.
            If My.Settings.dual_drive_thru Then
                mainForm2 = New frmMain
                mainForm2._UserID = userID
                mainForm2.skip_start = True

                mainForm2.chars = Me.chars
                mainForm2.chars1 = Me.chars1
                mainForm2.chars2 = Me.chars2
                mainForm2.chars3 = Me.chars3
                mainForm2.chars4 = Me.chars4
                mainForm2.chars5 = Me.chars5
                mainForm2.chars6 = Me.chars6

                mainForm2.tillID = Me.tillID

                mainForm2.formLogin = Me

                mainForm2.btnTables.Visible = False
                mainForm2.btnSendKit.Visible = False
                mainForm2.btnManage.Visible = False
                mainForm2.pnlTickets.Visible = False
                mainForm2.pnlOrder.Visible = False
                mainForm2.pnlKitchen.Visible = False
                mainForm2.pnlOrderType.Visible = True
                mainForm2.pnlCPanel.Visible = False
                mainForm2.tmrSignOff.Enabled = True

                mainForm2.btnControlPanel.Visible = False
                mainForm2.btnSignOff.Visible = False
                mainForm2.btnTimeClock.Visible = False

                mainForm2.pnlDualDrive.Visible = True

                ' The separate-screen option uses Screen.AllScreens(1), so a second monitor must
                ' be attached.
                If My.Settings.dual_drive_thru_separate Then
                    monitor = Screen.AllScreens(1)
                Else
                    monitor = Screen.AllScreens(0)
                End If

                mainForm2.StartPosition = FormStartPosition.Manual
                mainForm2.Location = monitor.Bounds.Location

                sSQLCommand = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = '" & userID & "'"
                ' The employee's full name is kept in this form's Name property and shown on the
                ' second form.
                Me.Name = qry.SelectString(sSQLCommand, 0)

                mainForm2.lblLogged.Text = "Logged in as: " & Me.Name
                mainForm2.uniqueID = Order.GetUniqueID(My.Settings.terminal)

                mainForm2.Show()
                mainForm2.SendToBack()
            End If

            Me.Hide()
            txtInput.Text = ""
        End If

        ' This runs after the Invoke call returns as well, so the main form comes to the front
        ' either way.
        mainForm.BringToFront()

    End Sub

    Public Sub DisposeMain()
        mainForm.Dispose()
    End Sub


    ''' <summary>
    ''' The frmInOrOut result picks the action. Yes means clock in, No means clock out, Abort and
    ''' Cancel mean the same with a manager password, and Retry leaves. Any other result leaves both
    ''' flags False, so frmClock opens for clock-out.
    ''' </summary>
    Private Sub btnTimeClock_Click(sender As System.Object, e As System.EventArgs) Handles btnTimeClock.Click
        Try
            clocking = True
            ' The focus timer is turned off so it cannot pull focus back to txtInput while the
            ' clock dialogs are open.
            tmrFocus.Enabled = False
            Dim answer As New frmInOrOut(Me)
            Dim clockin As Boolean

            Dim masterPass As Boolean
            Try
                answer.ShowDialog()
                If answer.DialogResult = Windows.Forms.DialogResult.Yes Then
                    clockin = True
                    masterPass = False
                ElseIf answer.DialogResult = Windows.Forms.DialogResult.No Then
                    clockin = False
                    masterPass = False
                ElseIf answer.DialogResult = Windows.Forms.DialogResult.Abort Then
                    clockin = True
                    masterPass = True
                ElseIf answer.DialogResult = Windows.Forms.DialogResult.Cancel Then
                    clockin = False
                    masterPass = True
                ElseIf answer.DialogResult = Windows.Forms.DialogResult.Retry Then
                    Exit Sub
                End If
            Finally
                answer.Dispose()
            End Try

            If masterPass Then
                Dim answerPass As New frmPassword("Clock In/Out Employee", 0, "", "clock", True, "")
                answerPass.formLogin = Me
                Try
                    ' If the manager password dialog is not accepted, the method leaves without
                    ' opening the clock manager.
                    If Not answerPass.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        clocking = False
                        Exit Sub
                    End If
                Finally
                    answerPass.Dispose()
                    ' Reader events are returned to this form after the password dialog, whether
                    ' it was accepted or not.
                    Capturer.EventHandler = Me
                End Try

                Dim clockAct As New frmClock_Mgr(clockin)
                Try
                    clockAct.ShowDialog()
                Finally
                    clockAct.Dispose()
                End Try
            Else

                Dim clock As New frmClock(0, clockin)
                clock.formLogin = Me

                Try
                    clock.ShowDialog()
                Finally
                    clock.Dispose()
                End Try
            End If

            clocking = False
        Finally
            ' The login box regains focus on every exit path, including the early ones.
            txtInput.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' These are the seven timers that StartTimers enables again.
    ''' </summary>
    Private Sub StopTimers()
        tmrConnection.Enabled = False
        tmrPrintServer.Enabled = False
        tmrPrintError.Enabled = False
        tmrPrintLocked.Enabled = False
        tmrAllSched.Enabled = False
        tmrAutoClockOut.Enabled = False
        tmrFireKitchen.Enabled = False
    End Sub

    Private Sub StartTimers()
        tmrConnection.Enabled = True
        tmrPrintServer.Enabled = True
        tmrPrintError.Enabled = True
        tmrPrintLocked.Enabled = True
        tmrAllSched.Enabled = True
        tmrAutoClockOut.Enabled = True
        tmrFireKitchen.Enabled = True
    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' When override_exit is Y, closing needs a password. A running backup blocks exit in every
        ' case.
        If qry.GetSetting("override_exit", "settings_pos", False, "") = "Y" Then
            Dim answerPass As New frmPassword("Exit BelriVik.com POS?", 0, "Login", "exit", True, "")
            answerPass.formLogin = Me

            Try
                If Not answerPass.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            Finally
                answerPass.Dispose()
                Capturer.EventHandler = Me
            End Try

        End If

        If bgwBackup.IsBusy Then
            Dim dlgBackupRunning As New frmDialog("A backup is in progress.  Please wait a few minutes before closing the application.")
            Try
                dlgBackupRunning.ShowDialog()
            Finally
                dlgBackupRunning.Dispose()
            End Try
            Exit Sub
        End If

        ' okToClose is raised just before Application.Exit, as in the restart handler.
        okToClose = True
        Application.Exit()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not txtInput.Focused Then
            txtInput.Focus()
        End If
    End Sub

    ''' <summary>
    ''' This is a one-shot timer. It turns itself off and starts the print-error check.
    ''' </summary>
    Private Sub Timer1_Tick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSettings.Tick
        tmrSettings.Enabled = False
        tmrPrintError.Enabled = True

        Me.Focus()
        txtInput.Focus()
    End Sub

    Private Sub tmrClock_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClock.Tick
        lblDate.Text = Format(Now, "D")
        ' The "hh" format gives a 12-hour clock with no AM/PM marker.
        lblClock.Text = Format(Now, "hh:mm")
    End Sub

    Private Sub Button263_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pnlLogin.Visible = True
        txtInput.Focus()
        Me.AcceptButton = btnSubmit
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFocus.Tick
        ' Focus is taken back only while the login form is visible, so it does not steal focus
        ' from the main form.
        If Not txtInput.Focused And Me.Visible Then
            txtInput.Focus()
            Me.AcceptButton = btnSubmit
        End If
    End Sub

    ''' <summary>
    ''' This runs on both show and hide, so the finger handling and memory flush happen at each
    ''' switch.
    ''' </summary>
    Private Sub frmLogin_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ChangeFinger()
        MemoryManagement.FlushMemory()
    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        ' okToClose stays True while the settings dialogs are open and is reset to False on both
        ' the cancel path and the normal path.
        okToClose = True
        Dim answerPass As New frmPassword("Change Terminal Settings", 0, "Login", "settings", True, "")
        answerPass.formLogin = Me

        Try
            If Not answerPass.ShowDialog() = Windows.Forms.DialogResult.OK Then
                okToClose = False
                Exit Sub
            End If
        Finally
            answerPass.Dispose()
            Capturer.EventHandler = Me
        End Try

        Dim settingsForm As New frmSettings()
        Try
            settingsForm.ShowDialog()
        Finally
            settingsForm.Dispose()
        End Try
        okToClose = False
    End Sub

    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        Dim answerPass As New frmPassword("Change Printer Settings", 0, "Login", "settings", True, "")
        answerPass.formLogin = Me

        Try
            If Not answerPass.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        Finally
            answerPass.Dispose()
            Capturer.EventHandler = Me
        End Try

        Dim printerSettingsForm As New frmPrinterSettings()
        Try
            printerSettingsForm.ShowDialog()
        Finally
            printerSettingsForm.Dispose()
        End Try
    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        Dim sSQLCommand As String
        sSQLCommand = "SELECT override_settings FROM settings_pos"

        ' override_settings is read straight from settings_pos. A cancelled password also clears
        ' the control and alt flags.
        If qry.SelectString(sSQLCommand, 0) = "Y" Then
            Dim answerPass As New frmPassword("Change Settings?", 0, "Login", "settings", True, "")
            answerPass.formLogin = Me

            Try
                If Not answerPass.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    control = False
                    alt = False
                    Exit Sub
                End If
            Finally
                answerPass.Dispose()
                Capturer.EventHandler = Me
            End Try
        End If

        Dim connection As New frmConnection
        connection.byPass = True
        Try
            connection.ShowDialog()
        Finally
            connection.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Each helper executable is started when no process with its name is running. UBound below 0
    ''' means GetProcessesByName returned an empty array. Each block has its own Try, so one failure
    ''' does not stop the others.
    ''' </summary>
    Private Sub tmrPrintServer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPrintServer.Tick
        If qryQk.GetSetting("prt_server_restart", "settings_pos", False, "") = "Y" Then
            Try
                ' The print spooler also needs this form's own handle to be absent or exited.
                ' tmrPrintLocked kills a stuck spooler, and this tick then starts it again.
                If UBound(Process.GetProcessesByName("winprtspl")) < 0 AndAlso (printSpooler Is Nothing OrElse printSpooler.HasExited) Then
                    Try
                        printSpooler = Process.Start(".\winprtspl.exe")
                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, "")
                    End Try
                End If
            Catch

            End Try
        End If

        Try
            If My.Settings.run_ocps Then
                If UBound(Process.GetProcessesByName("OCPaymentProc")) < 0 Then
                    Try
                        Process.Start(".\OCPaymentProc.exe")
                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, "")
                    End Try
                End If
            End If
        Catch

        End Try

        Try
            If My.Settings.run_online Then
                If UBound(Process.GetProcessesByName("MELRATRA - Online Order")) < 0 Then
                    Try
                        Process.Start(".\MELRATRA - Online Order.exe")
                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, "")
                    End Try
                End If
            End If
        Catch

        End Try

        Try
            If My.Settings.run_backup Then
                If UBound(Process.GetProcessesByName("melratra_backups")) < 0 Then
                    Try
                        Process.Start(".\melratra_backups.exe")
                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, "")
                    End Try
                End If
            End If
        Catch

        End Try

        Try
            If My.Settings.run_pccharge Then
                If UBound(Process.GetProcessesByName("Active-Charge")) < 0 Then
                    Try
                        ' pccharge_path is prefixed directly, so it must end with a path
                        ' separator, e.g. a folder path ending in "\".
                        Process.Start(My.Settings.pccharge_path & "Active-Charge.exe")
                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, "")
                    End Try
                End If
            End If
        Catch

        End Try

        Try
            If My.Settings.run_notifications Then
                If UBound(Process.GetProcessesByName("melratra_notifications")) < 0 Then
                    Try
                        Process.Start(".\melratra_notifications.exe")
                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, "")
                    End Try
                End If
            End If
        Catch

        End Try

        Try
            If My.Settings.run_kds Then
                If UBound(Process.GetProcessesByName("melratra_kds_server")) < 0 Then
                    Try
                        Process.Start(".\melratra_kds_server.exe")
                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, "")
                    End Try
                End If
            End If
        Catch

        End Try

    End Sub

    Private Sub tmrPrintError_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPrintError.Tick
        ' This finds one errored receipt for this terminal or for its station printer. Quotes in
        ' both names are doubled for the string literal.
        Dim sSQLCommand As String = "SELECT TOP 1 receipt_id, printer_name FROM printer_receipts WHERE status = 'E' AND (terminal = '" & Replace(My.Settings.terminal, "'", "''") & "' OR printer_name = '" & Replace(My.Settings.station_printer, "'", "''") & "')"

        If qryQk.SelectInteger(sSQLCommand, 0) <> 0 Then
            ' The check pauses while the error dialog is open. It resumes only if the dialog
            ' returns OK; otherwise it stays off until another timer enables it again.
            tmrPrintError.Enabled = False
            okToEnable = False
            ' The receipt id is read a second time through qry to pass it to the dialog.
            Dim Error2Answer As New frmPrinterError(qry.SelectInteger(sSQLCommand, 0))
            Error2Answer.formLogin = Me
            Try
                If Error2Answer.ShowDialog = Windows.Forms.DialogResult.OK Then
                    tmrPrintError.Enabled = True
                    okToEnable = True
                End If
            Finally
                Error2Answer.Dispose()
            End Try
        End If
    End Sub

    Private Sub Button32_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button32_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tmrPrintReset_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' This builds a connection string from the given server and the stored credentials. It returns
    ''' True if a connection opens and False on any exception.
    ''' </summary>
    Private Function TestConnection(ByVal serverIP) As Boolean
        Dim connect_str As String = "server=" & serverIP & ";" &
                                    "username=" & My.Settings.username & ";" &
                                    "password=" & My.Settings.password & ";"

        Dim conn As New SqlConnection(connect_str)
        Try
            conn.Open()
            conn.Close()
            conn.Dispose()
            Return True
        Catch ex As Exception
            conn.Dispose()
            Return False
        End Try
    End Function


End Class
