''' <summary>
''' Manages the one or two cash registers tied to this terminal and the open employee banks: staff
''' can open and close tills, assign employees to an open till, print till or bank reports, and
''' close a bank. Load hides panels and buttons according to settings, then builds each till panel
''' and the bank grid. Each till panel switches between an open and a closed state, and its main
''' button's click handler is swapped to match, so the same button both opens and closes the till.
''' The till ids found while building the panels are kept in fields that the add, remove, print and
''' close handlers read later, so a panel must be rebuilt after any change to its till. Each
''' privileged action first passes an frmPassword dialog naming the privilege it needs, and the bank
''' grid holds raw ids and sums that the cell-formatting handler turns into names, dates and
''' currency.
''' </summary>
Public Class frmTillBankMgr

    ''' <summary>
    ''' Shared SQL text for every query in the form. The error handlers log whatever it last held,
    ''' which is not always the statement that failed.
    ''' </summary>
    Dim mSQL As String
    Dim mQuery As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    ''' <summary>
    ''' Connection, command and reader used only by the PopulateUsers methods, which open and
    ''' dispose them on each call.
    ''' </summary>
    Dim mConn As SqlClient.SqlConnection
    Dim mCommand As SqlClient.SqlCommand
    Dim mReader As SqlClient.SqlDataReader
    Dim Printer As New MELRATRA.Printer(MELRATRA.Security.returnConnStr(""))
    Dim Order As New MELRATRA.Orders(MELRATRA.Security.returnConnStr(""))
    Dim Till As New MELRATRA.Tills(MELRATRA.Security.returnConnStr(""))
    Dim User As New MELRATRA.User(MELRATRA.Security.returnConnStr(""))

    ''' <summary>
    ''' Id of the open till for register 1 at this terminal, or 0 when none is open. PopulateTill1
    ''' sets it, and the add, remove, print and close handlers for panel 1 use it as their till_id.
    ''' </summary>
    Dim till1 As Integer
    Dim till2 As Integer

    ''' <summary>
    ''' Parent forms handed on to every child dialog this form opens.
    ''' </summary>
    Public formMain As frmMain
    Public formLogin As frmLogin
    ''' <summary>
    ''' Employee picked in frmTills_AddUser. That dialog receives this form as formTill_Users, and
    ''' the add handlers read this field after it returns OK.
    ''' </summary>
    Public userID As Integer

    Public Sub New()
        InitializeComponent()

        ' Runs after InitializeComponent so the controls the theme walks over already exist.
        MiraZo.frmLogin.setFormBackground(Me, False)
        MiraZo.frmLogin.applyTheme(Controls)
    End Sub

    Private Sub frmTillBankMgr_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The till panels are only hidden here. PopulateTill1 and PopulateTill2 still run below,
        ' so their queries execute even when no till is configured.
        If My.Settings.has_till = False Then
            pnlTill1.Visible = False
            pnlTill2.Visible = False
        End If

        If My.Settings.dual_till = False Then
            pnlTill2.Visible = False
        End If

        ' In group-till mode the user lists show one placeholder entry instead of employees.
        ' Hiding add and remove keeps per-employee assignment from being edited here.
        If mQuery.GetSetting("group_till", "settings_pos", False, "") = "Y" Then
            btnAdd1.Visible = False
            btnAdd2.Visible = False
            btnRemove1.Visible = False
            btnRemove2.Visible = False
        End If

        ' Tills are built before banks. PopulateBanks does not depend on till1 or till2, so only
        ' the two till calls share state.
        PopulateTill1()
        PopulateTill2()
        PopulateBanks()
    End Sub

    Private Sub PopulateTill1()
        ' Both possible handlers are detached before one is attached again. Without this, each
        ' refresh would stack another delegate, and one click would both open and close the till.
        ' Removing a handler that is not attached does nothing.
        RemoveHandler btnTill1.Click, AddressOf OpenClick1
        RemoveHandler btnTill1.Click, AddressOf ClosedClick1
        Dim terminal As String = My.Settings.terminal
        ' A terminal may be mapped in settings_terminals to another terminal's till. An empty
        ' result keeps this terminal's own name, so a terminal with no mapping looks up its own
        ' register.
        mSQL = "SELECT till_terminal FROM settings_terminals WHERE terminal = '" & Replace(My.Settings.terminal, "'", "''") & "'"
        Dim term As String = mQuery.SelectString(mSQL, 0)
        If term <> "" Then terminal = term
        ' Looks for a till with status 'O' on register 1. A result of 0 is treated as "no open
        ' till", which puts the panel in its closed state.
        mSQL = "SELECT till_id FROM tills_register WHERE terminal = '" & Replace(terminal, "'", "''") & "' AND register_id = 1 AND status = 'O'"
        If mQuery.SelectInteger(mSQL, 0) = 0 Then
            till1 = 0
            btnTill1.Text = "Open Till"
            ' In the closed state the big button opens a till (ClosedClick1), and the add, remove
            ' and print buttons are greyed out and disabled because there is no till id to act on.
            btnTill1.Tag = "btnColorGreen"
            AddHandler btnTill1.Click, AddressOf ClosedClick1
            btnAdd1.Tag = "btnColorLightGray"
            btnRemove1.Tag = "btnColorLightGray"
            btnPrint1.Tag = "btnColorLightGray"
            btnAdd1.Enabled = False
            btnRemove1.Enabled = False
            btnPrint1.Enabled = False
        Else
            ' The query runs a second time to capture the id. till1 then keys every user-list and
            ' report call for panel 1.
            till1 = mQuery.SelectInteger(mSQL, 0)
            btnTill1.Text = "Close Till"
            btnTill1.Tag = "btnColorGray"
            AddHandler btnTill1.Click, AddressOf OpenClick1
            btnAdd1.Tag = "btnColorOrange"
            btnRemove1.Tag = "btnColorRed"
            btnPrint1.Tag = "btnColorGray"
            btnAdd1.Enabled = True
            btnRemove1.Enabled = True
            btnPrint1.Enabled = True
            ' Users are loaded only in the open branch. The closed branch leaves lbxUsers as it
            ' was, which is why the close handlers clear it themselves.
            PopulateUsers1()
        End If

        ' The theme is applied again because the button Tag values just changed.
        MiraZo.frmLogin.applyTheme(Controls)
    End Sub
    ''' <summary>
    ''' Same as PopulateTill1, but for register 2, panel 2 and till2.
    ''' </summary>
    Private Sub PopulateTill2()
        RemoveHandler btnTill2.Click, AddressOf OpenClick2
        RemoveHandler btnTill2.Click, AddressOf ClosedClick2
        Dim terminal As String = My.Settings.terminal
        mSQL = "SELECT till_terminal FROM settings_terminals WHERE terminal = '" & Replace(My.Settings.terminal, "'", "''") & "'"
        Dim term As String = mQuery.SelectString(mSQL, 0)
        If term <> "" Then terminal = term
        ' Same terminal mapping as panel 1, but filtered on register_id = 2.
        mSQL = "SELECT till_id FROM tills_register WHERE terminal = '" & Replace(terminal, "'", "''") & "' AND register_id = 2 AND status = 'O'"
        If mQuery.SelectInteger(mSQL, 0) = 0 Then
            till2 = 0
            btnTill2.Text = "Open Till"
            btnTill2.Tag = "btnColorGreen"
            AddHandler btnTill2.Click, AddressOf ClosedClick2
            btnAdd2.Tag = "btnColorLightGray"
            btnRemove2.Tag = "btnColorLightGray"
            btnPrint2.Tag = "btnColorLightGray"
            btnAdd2.Enabled = False
            btnRemove2.Enabled = False
            btnPrint2.Enabled = False
        Else
            till2 = mQuery.SelectInteger(mSQL, 0)
            btnTill2.Text = "Close Till"
            btnTill2.Tag = "btnColorGray"
            AddHandler btnTill2.Click, AddressOf OpenClick2
            btnAdd2.Tag = "btnColorOrange"
            btnRemove2.Tag = "btnColorRed"
            btnPrint2.Tag = "btnColorGray"
            btnAdd2.Enabled = True
            btnRemove2.Enabled = True
            btnPrint2.Enabled = True
            PopulateUsers2()
        End If

        MiraZo.frmLogin.applyTheme(Controls)
    End Sub

    ''' <summary>
    ''' Opens a till. The register comes from the clicking button's name: a name containing "1"
    ''' gives register 1, anything else gives 2. Only an OK result rebuilds panel 1, and the rebuild
    ''' swaps its button to the close handler.
    ''' </summary>
    Private Sub ClosedClick1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim register_id As Integer
        If CType(sender, Button).Name.Contains("1") Then
            register_id = 1
        Else
            register_id = 2
        End If

        Using frm As New frmTill_Open(register_id)
            frm.formLogin = formLogin
            frm.formMain = formMain
            If frm.ShowDialog() = DialogResult.OK Then
                PopulateTill1()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Register-2 counterpart of ClosedClick1. The name test sends btnTill2 to register 2, and an
    ''' OK result rebuilds panel 2.
    ''' </summary>
    Private Sub ClosedClick2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim register_id As Integer
        If CType(sender, Button).Name.Contains("1") Then
            register_id = 1
        Else
            register_id = 2
        End If

        Using frm As New frmTill_Open(register_id)
            frm.formLogin = formLogin
            frm.formMain = formMain
            If frm.ShowDialog() = DialogResult.OK Then
                PopulateTill2()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Closes the till on register 1. The order matters: permission check, fee group, the close
    ''' itself, optional report, cash-drawer kick row, then panel rebuild. Cancelling either dialog
    ''' ends the handler before anything changes.
    ''' </summary>
    Private Sub OpenClick1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Click and close bank
        Dim tCurrent As New MELRATRA.Tills(MELRATRA.Security.returnConnStr(""))

        ' If till1 is the till GetTillUser returns for the signed-in user on this terminal, the
        ' own-till privilege is enough and the close-all privilege is passed as the alternative.
        ' For anyone else's till, only the close-all privilege is accepted.
        If till1 = tCurrent.GetTillUser(formMain._UserID, My.Settings.terminal) Then
            Using frm As New frmPassword("Close till?", 0, "Tills", "till_close_own", True, "till_bank_close_all")
                frm.formMain = formMain
                frm.formLogin = formLogin
                If frm.ShowDialog() <> DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        Else
            Using frm As New frmPassword("Close Till?", 0, "Tills", "till_bank_close_all", True, "")
                frm.formMain = formMain
                frm.formLogin = formLogin
                If frm.ShowDialog() <> DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        End If

        ' fee_group "Y" asks the user to pick a group in frmFeeGroup, and cancelling aborts the
        ' close. "D" uses the configured default number. Any other value uses 0. The chosen
        ' formMain.feeGroup is then passed to the close report.
        If mQuery.GetSetting("fee_group", "settings_pos", False, "") = "Y" Then
            Using frm As New frmFeeGroup("")
                frm.formMain = formMain
                If frm.ShowDialog() <> DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        ElseIf mQuery.GetSetting("fee_group", "settings_pos", False, "") = "D" Then
            formMain.feeGroup = mQuery.GetSettingNum("fee_group_default", "settings_pos")
        Else
            formMain.feeGroup = 0
        End If

        ' The till is closed before the report is built, so CloseTillReport runs against the
        ' closed till.
        tCurrent.CloseTill(till1)

        If mQuery.GetSetting("print_close_till", "settings_pos", False, "") = "Y" Then
            ' The report is for register 1 and is attributed to formMain.managerID, the same id
            ' passed to frmPassword, rather than the signed-in user.
            Dim report As String = tCurrent.CloseTillReport(My.Settings.terminal, 1, formMain.managerID, 42, till1, formMain.feeGroup)
            Dim printer As New MELRATRA.Printer(MELRATRA.Security.returnConnStr(""))
            printer.Print(My.Settings.station_printer, report, My.Settings.terminal, "", "N", 0)
        End If

        ' A 14-digit local timestamp, year first down to seconds, stored as text in
        ' printer_receipts.
        Dim dateString As String = Format(Now(), "yyyyMMddHHmmss")
        ' Queues a 'D' row in printer_receipts for the drawer printer of the button's register
        ' (drawer1 or drawer2) at this terminal, whether or not a report was printed.
        If CType(sender, Button).Name.Contains("1") Then
            mSQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) VALUES ('" & dateString & "','" & Replace(My.Settings.drawer1, "'", "''") & "','D','" & Replace(My.Settings.terminal, "'", "''") & "')"
        ElseIf CType(sender, Button).Name.Contains("2") Then
            mSQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) VALUES ('" & dateString & "','" & Replace(My.Settings.drawer2, "'", "''") & "','D','" & Replace(My.Settings.terminal, "'", "''") & "')"
        End If

        mQuery.NonQuery(mSQL)

        ' PopulateTill1 takes its closed branch after a close and never reloads users, so the
        ' stale list is cleared here first.
        lbxUsers.Items.Clear()
        PopulateTill1()
    End Sub
    ''' <summary>
    ''' Register-2 counterpart of OpenClick1. It uses till2, prints the report for register 2, and
    ''' clears lbxUsers2.
    ''' </summary>
    Private Sub OpenClick2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Click and close bank
        Dim tCurrent As New MELRATRA.Tills(MELRATRA.Security.returnConnStr(""))

        ' Same own-till versus close-all privilege choice as OpenClick1, made against till2.
        If till2 = tCurrent.GetTillUser(formMain._UserID, My.Settings.terminal) Then
            Using frm As New frmPassword("Close till?", 0, "Tills", "till_close_own", True, "till_bank_close_all")
                frm.formMain = formMain
                frm.formLogin = formLogin
                If frm.ShowDialog() <> DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        Else
            Using frm As New frmPassword("Close Till?", 0, "Tills", "till_bank_close_all", True, "")
                frm.formMain = formMain
                frm.formLogin = formLogin
                If frm.ShowDialog() <> DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        End If

        If mQuery.GetSetting("fee_group", "settings_pos", False, "") = "Y" Then
            Using frm As New frmFeeGroup("")
                frm.formMain = formMain
                If frm.ShowDialog() <> DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        ElseIf mQuery.GetSetting("fee_group", "settings_pos", False, "") = "D" Then
            formMain.feeGroup = mQuery.GetSettingNum("fee_group_default", "settings_pos")
        Else
            formMain.feeGroup = 0
        End If

        ' till2 is closed before its report is built and before the drawer row is queued.
        tCurrent.CloseTill(till2)

        If mQuery.GetSetting("print_close_till", "settings_pos", False, "") = "Y" Then
            Dim report As String = tCurrent.CloseTillReport(My.Settings.terminal, 2, formMain.managerID, 42, till2, formMain.feeGroup)
            Dim printer As New MELRATRA.Printer(MELRATRA.Security.returnConnStr(""))
            printer.Print(My.Settings.station_printer, report, My.Settings.terminal, "", "N", 0)
        End If

        ' The button name again chooses which drawer printer gets the 'D' row.
        Dim dateString As String = Format(Now(), "yyyyMMddHHmmss")
        If CType(sender, Button).Name.Contains("1") Then
            mSQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) VALUES ('" & dateString & "','" & Replace(My.Settings.drawer1, "'", "''") & "','D','" & Replace(My.Settings.terminal, "'", "''") & "')"
        ElseIf CType(sender, Button).Name.Contains("2") Then
            mSQL = "INSERT INTO printer_receipts (time, printer_name, type, terminal) VALUES ('" & dateString & "','" & Replace(My.Settings.drawer2, "'", "''") & "','D','" & Replace(My.Settings.terminal, "'", "''") & "')"
        End If

        mQuery.NonQuery(mSQL)

        lbxUsers2.Items.Clear()
        PopulateTill2()
    End Sub
    ''' <summary>
    ''' Rebuilds lbxUsers for till1. Each item pairs an id with a display name; _CatID is later read
    ''' back as the user_id to deactivate.
    ''' </summary>
    Private Sub PopulateUsers1()
        lbxUsers.Items.Clear()
        ' Group-till mode shows one "Group Till" entry with id 0 and skips the employee query.
        If mQuery.GetSetting("group_till", "settings_pos", False, "") = "Y" Then
            Dim category As New Category(0, "Group Till")
            lbxUsers.Items.Add(category)
        Else

            ' Lists employees with an active assignment to till1, excluding employee_id 1. Names
            ' are decrypted in the query as "Last, First" and sorted by decrypted last name.
            mSQL = "SELECT employee_id, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) + ', ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS name FROM employees " & _
                "WHERE employee_id != 1 AND employee_id IN (SELECT user_id FROM tills_register_users WHERE till_id = '" & till1 & "' AND active = 'Y') ORDER BY CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname))"
            ' A fresh connection is opened for each call. On failure the query is logged with its
            ' SQL and the connection is disposed, which leaves the list with whatever rows were
            ' already added.
            Try
                mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
                mConn.Open()

                mCommand = New SqlClient.SqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader

                While mReader.Read
                    Dim category As New Category(mReader.GetValue(0), mReader.GetString(1))
                    lbxUsers.Items.Add(category)
                End While

                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()

            Catch ex As Exception
                ErrorLog.AppEventLog(ex, mSQL)
                mConn.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same as PopulateUsers1, but fills lbxUsers2 from till2's active assignments.
    ''' </summary>
    Private Sub PopulateUsers2()
        lbxUsers2.Items.Clear()
        If mQuery.GetSetting("group_till", "settings_pos", False, "") = "Y" Then
            Dim category As New Category(0, "Group Till")
            lbxUsers2.Items.Add(category)
        Else

            ' Same employee query as panel 1, keyed on till2.
            mSQL = "SELECT employee_id, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) + ', ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS name FROM employees " & _
                "WHERE employee_id != 1 AND employee_id IN (SELECT user_id FROM tills_register_users WHERE till_id = '" & till2 & "' AND active = 'Y') ORDER BY CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname))"
            Try
                mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
                mConn.Open()

                mCommand = New SqlClient.SqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader

                While mReader.Read
                    Dim category As New Category(mReader.GetValue(0), mReader.GetString(1))
                    lbxUsers2.Items.Add(category)
                End While

                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()

            Catch ex As Exception
                ErrorLog.AppEventLog(ex, mSQL)
                mConn.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Adds an employee to till1 after the till_bank_open_all check. An assignment row is never
    ''' duplicated: an existing row is reactivated, and a new one is inserted only when the lookup
    ''' returns 0.
    ''' </summary>
    Private Sub btnAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd1.Click
        Using frm As New frmPassword("Add user to till?", 0, "Till", "till_bank_open_all", True, "")
            frm.formLogin = formLogin
            frm.formMain = formMain
            If frm.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
        End Using

        Using frm As New frmTills_AddUser
            frm.formTill_Users = Me
            If frm.ShowDialog() = DialogResult.OK Then
                ' Finds any existing row for this till and employee, active or not. Rows removed
                ' earlier with active = 'N' take the UPDATE path.
                mSQL = "SELECT user_id FROM tills_register_users WHERE till_id = '" & till1 & "' AND user_id = '" & userID & "'"
                If mQuery.SelectInteger(mSQL, 0) = 0 Then
                    mSQL = "INSERT INTO tills_register_users (till_id, user_id) VALUES ('" & till1 & "','" & userID & "')"
                    mQuery.NonQuery(mSQL)
                Else
                    mSQL = "UPDATE tills_register_users SET active = 'Y' WHERE till_id = '" & till1 & "' AND user_id = '" & userID & "'"
                    mQuery.NonQuery(mSQL)
                End If
                ' The list is reloaded so the added employee appears, sorted by last name.
                PopulateUsers1()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Register-2 counterpart of btnAdd1_Click, writing assignments for till2.
    ''' </summary>
    Private Sub btnAdd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd2.Click
        Using frm As New frmPassword("Add user to till?", 0, "Till", "till_bank_open_all", True, "")
            frm.formMain = Me.formMain
            frm.formLogin = formLogin
            If frm.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
        End Using

        Using frm As New frmTills_AddUser
            frm.formTill_Users = Me
            If frm.ShowDialog() = DialogResult.OK Then
                mSQL = "SELECT user_id FROM tills_register_users WHERE till_id = '" & till2 & "' AND user_id = '" & userID & "'"
                If mQuery.SelectInteger(mSQL, 0) = 0 Then
                    mSQL = "INSERT INTO tills_register_users (till_id, user_id) VALUES ('" & till2 & "','" & userID & "')"
                    mQuery.NonQuery(mSQL)
                Else
                    mSQL = "UPDATE tills_register_users SET active = 'Y' WHERE till_id = '" & till2 & "' AND user_id = '" & userID & "'"
                    mQuery.NonQuery(mSQL)
                End If
                PopulateUsers2()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Removes the selected employee from till1 by setting active to 'N', not by deleting the row.
    ''' Doing nothing with no selection, and the Yes confirmation, both guard the update.
    ''' </summary>
    Private Sub btnRemove1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove1.Click
        If lbxUsers.SelectedItem Is Nothing Then Exit Sub

        Using frm As New frmConfirm("Are you sure you want to remove the selected user from the till?", False, "", "")
            If frm.ShowDialog <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        ' The selected list item's _CatID is the employee_id loaded by PopulateUsers1.
        mSQL = "UPDATE tills_register_users SET active = 'N' WHERE till_id = '" & till1 & "' AND user_id = '" & CType(lbxUsers.SelectedItem, Category)._CatID & "'"
        mQuery.NonQuery(mSQL)

        PopulateUsers1()
    End Sub

    ''' <summary>
    ''' Register-2 counterpart of btnRemove1_Click, acting on lbxUsers2 and till2.
    ''' </summary>
    Private Sub btnRemove2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove2.Click
        If lbxUsers2.SelectedItem Is Nothing Then Exit Sub

        Using frm As New frmConfirm("Are you sure you want to remove the selected user from the till?", False, "", "")
            If frm.ShowDialog <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        mSQL = "UPDATE tills_register_users SET active = 'N' WHERE till_id = '" & till2 & "' AND user_id = '" & CType(lbxUsers2.SelectedItem, Category)._CatID & "'"
        mQuery.NonQuery(mSQL)

        PopulateUsers2()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DialogResult = DialogResult.OK
        Close()

    End Sub

    ''' <summary>
    ''' Fills dgvBanks with one row per employee who has open ('O') rows in tills_employees. Columns
    ''' are Date/Time Opened, Employee, Cash, Credit, Check, Giftcard, Total, and a trailing
    ''' employee_id.
    ''' </summary>
    Private Sub PopulateBanks()
        'populate bank view based on user_id, and view permissions

        Dim mDatatable As DataTable
        Dim mWhere As String = ""
        ' Cash takes card, check and giftcard tips out of cash paid. Credit, Check and Giftcard
        ' add their own tips. Total sums all payments and takes out cash tips. Example: cash_paid
        ' 200, credit_tips 10, giftcard_tips 5, check_tips 0 gives Cash 185.
        Dim mSelect As String = "SUM(cash_paid - credit_tips - check_tips - giftcard_tips) AS 'Cash', SUM(credit_paid + credit_tips) AS 'Credit', SUM(check_paid + check_tips) AS 'Check', SUM(giftcard_paid + giftcard_tips) AS 'Giftcard', SUM(cash_paid + credit_paid + check_paid + giftcard_paid - cash_tips) AS 'Total'"
        ' A user without view-all sees only their own row. A user who also lacks view-own gets the
        ' literal '$##.##' in each amount column, which CellFormatting recognises and leaves as it
        ' is.
        If Not User.HasPrivaledge("till_bank_view_all", formMain._UserID) Then
            mWhere = " AND employee_id = " & formMain._UserID
            If Not User.HasPrivaledge("till_bank_view_own", formMain._UserID) Then
                mSelect = "'$##.##' AS 'Cash', '$##.##' AS 'Credit', '$##.##' AS 'Check', '$##.##' AS 'Giftcard', '$##.##' AS 'Total'"
            End If
        End If

        ' Date/Time Opened is selected as null and filled in per cell by CellFormatting. Employee
        ' holds the raw id, which CellFormatting shows as a name while the cell value keeps the id
        ' for later queries.
        mSQL = "SELECT null AS 'Date/Time Opened', employee_id AS 'Employee', " & mSelect & ", employee_id FROM tills_employees WHERE status = 'O' " & mWhere & " GROUP BY employee_id"

        mDatatable = New DataTable

        mDatatable = mQuery.SelectAll(mSQL)

        With dgvBanks
            .DataSource = mDatatable
        End With
        ' Clears any row the grid selects by default, so the print and close handlers see a
        ' selection only after the user picks a row.
        dgvBanks.ClearSelection()
        With dgvBanks
            ' Index 7 is the duplicate employee_id column. It is hidden, and the print and close
            ' handlers read it to know whose bank they act on.
            .Columns(0).Width = 200
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 100
            .Columns(6).Width = 100
            .Columns(7).Visible = False
        End With

    End Sub

    ''' <summary>
    ''' Runs for each cell as it is painted and issues database queries for most columns. It
    ''' replaces only the displayed value; the underlying cell values (for example the employee id
    ''' in column 1) stay unchanged.
    ''' </summary>
    Private Sub dgvBanks_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvBanks.CellFormatting
        If dgvBanks.Columns(e.ColumnIndex).Name = "Date/Time Opened" Then
            ' Takes the earliest open trans_date for the row's employee (column 1 still holds the
            ' id).
            mSQL = "SELECT TOP 1 trans_date FROM tills_employees WHERE status = 'O' AND employee_id = " & dgvBanks.Rows(e.RowIndex).Cells(1).Value & " ORDER BY trans_date "
            ' The text is read as year, month, day, hour, minute at character positions 1, 5, 7, 9
            ' and 11 and rearranged to month/day/year hour:minute. The query runs once for each
            ' piece.
            e.Value = Mid(mQuery.SelectString(mSQL, 0), 5, 2) & "/" & Mid(mQuery.SelectString(mSQL, 0), 7, 2) & "/" & Mid(mQuery.SelectString(mSQL, 0), 1, 4) & " " & Mid(mQuery.SelectString(mSQL, 0), 9, 2) & ":" & Mid(mQuery.SelectString(mSQL, 0), 11, 2)
        ElseIf dgvBanks.Columns(e.ColumnIndex).Name = "Employee" Then
            ' Shown as "First Last", whereas the till lists show "Last, First".
            mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & e.Value
            e.Value = mQuery.SelectString(mSQL, 0)
        ElseIf dgvBanks.Columns(e.ColumnIndex).Name = "Cash" Then
            ' The '$##.##' placeholder means amounts are hidden, so formatting, the
            ' starting-amount lookup and colouring are all skipped.
            If e.Value.ToString <> "$##.##" Then
                ' Adds the employee's open starting amount to the cash sum before formatting as
                ' currency. Example: Cash 90 and starting 100 gives $190.00 before the tip step
                ' below.
                mSQL = "SELECT starting_amount FROM tills_employees_starting WHERE employee_id = " & dgvBanks.Rows(e.RowIndex).Cells(1).Value & " AND status = 'O'"
                e.Value = Format(e.Value + mQuery.SelectDecimal(mSQL, 0), "c")

                ' Subtracts cash tips recorded with invoice_id = 1 only. Example: Cash 90,
                ' starting 100 and such tips of 15 shows $175.00. SelectDecimal keeps any cents in
                ' the tip sum.
                mSQL = "SELECT SUM(cash_tips) FROM tills_employees WHERE employee_id = " & dgvBanks.Rows(e.RowIndex).Cells(1).Value & " AND status = 'O' AND invoice_id = 1"
                e.Value = Format(CDec(e.Value) - mQuery.SelectDecimal(mSQL, 0), "c")

                ' Positive amounts are green, negative red, and zero keeps the default colour.
                If e.Value > 0 Then
                    dgvBanks.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.ForeColor = Color.Green
                ElseIf e.Value < 0 Then
                    dgvBanks.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.ForeColor = Color.Red
                End If
            End If
        ElseIf dgvBanks.Columns(e.ColumnIndex).Name = "Credit" Then
            ' Credit, Check and Giftcard are only formatted as currency and coloured, with no
            ' extra lookups.
            If e.Value.ToString <> "$##.##" Then
                e.Value = Format(e.Value, "c")

                If e.Value > 0 Then
                    dgvBanks.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.ForeColor = Color.Green
                ElseIf e.Value < 0 Then
                    dgvBanks.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.ForeColor = Color.Red
                End If
            End If
        ElseIf dgvBanks.Columns(e.ColumnIndex).Name = "Check" Then
            If e.Value.ToString <> "$##.##" Then
                e.Value = Format(e.Value, "c")

                If e.Value > 0 Then
                    dgvBanks.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.ForeColor = Color.Green
                ElseIf e.Value < 0 Then
                    dgvBanks.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.ForeColor = Color.Red
                End If
            End If
        ElseIf dgvBanks.Columns(e.ColumnIndex).Name = "Giftcard" Then
            If e.Value.ToString <> "$##.##" Then
                e.Value = Format(e.Value, "c")

                If e.Value > 0 Then
                    dgvBanks.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.ForeColor = Color.Green
                ElseIf e.Value < 0 Then
                    dgvBanks.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.ForeColor = Color.Red
                End If
            End If
        ElseIf dgvBanks.Columns(e.ColumnIndex).Name = "Total" Then
            ' Total adds the starting amount but, unlike Cash, does not subtract the invoice_id =
            ' 1 cash tips. Example: Total 300 with starting 100 shows $400.00.
            If e.Value.ToString <> "$##.##" Then
                mSQL = "SELECT starting_amount FROM tills_employees_starting WHERE employee_id = " & dgvBanks.Rows(e.RowIndex).Cells(1).Value & " AND status = 'O'"
                e.Value = Format(e.Value + mQuery.SelectDecimal(mSQL, 0), "c")

                If e.Value > 0 Then
                    dgvBanks.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.ForeColor = Color.Green
                ElseIf e.Value < 0 Then
                    dgvBanks.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.ForeColor = Color.Red
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prints an unclosed bank report for the selected row's employee (column 7). The own-bank
    ''' privilege suffices for the signed-in user's row, and other rows need view-all. The empty
    ''' Catch means that with no row selected, or on any failure, the handler simply ends without a
    ''' message.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            If formMain._UserID = dgvBanks.SelectedRows(0).Cells(7).Value Then
                Using frm As New frmPassword("Print Bank Report?", 0, "Tills", "till_bank_view_own", True, "till_bank_view_all")
                    frm.formMain = formMain
                    frm.formLogin = formLogin
                    If frm.ShowDialog() <> DialogResult.OK Then
                        Exit Sub
                    End If
                End Using
            Else
                Using frm As New frmPassword("Print Bank Report?", 0, "Tills", "till_bank_view_all", True, "")
                    frm.formMain = formMain
                    frm.formLogin = formLogin
                    If frm.ShowDialog() <> DialogResult.OK Then
                        Exit Sub
                    End If
                End Using
            End If

            Dim report As String = Order.CreateServerReportUn(dgvBanks.SelectedRows(0).Cells(7).Value)

            Printer.Print(My.Settings.station_printer, report, My.Settings.terminal, "", "N", 0)

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Prints a report for register 1 without closing it. Unlike the close path, it is attributed
    ''' to the signed-in user, and the own-till check compares till1 with the user's till on this
    ''' terminal.
    ''' </summary>
    Private Sub btnPrint1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint1.Click
        If till1 = Till.GetTillUser(formMain._UserID, My.Settings.terminal) Then
            Using frm As New frmPassword("Print Till Report?", 0, "Tills", "till_bank_view_own", True, "till_bank_view_all")
                frm.formMain = formMain
                frm.formLogin = formLogin
                If frm.ShowDialog() <> DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        Else
            Using frm As New frmPassword("Print Till Report?", 0, "Tills", "till_bank_view_all", True, "")
                frm.formMain = formMain
                frm.formLogin = formLogin
                If frm.ShowDialog() <> DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        End If

        Dim report As String = Till.CloseTillReportUn(My.Settings.terminal, 1, formMain._UserID, 42, till1)
        Printer.Print(My.Settings.station_printer, report, My.Settings.terminal, "", "N", 0)
    End Sub

    ''' <summary>
    ''' Register-2 counterpart of btnPrint1_Click, reporting on till2.
    ''' </summary>
    Private Sub btnPrint2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint2.Click
        If till2 = Till.GetTillUser(formMain._UserID, My.Settings.terminal) Then
            Using frm As New frmPassword("Print Till Report?", 0, "Tills", "till_bank_view_own", True, "till_bank_view_all")
                frm.formMain = formMain
                frm.formLogin = formLogin
                If frm.ShowDialog() <> DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        Else
            Using frm As New frmPassword("Print Till Report?", 0, "Tills", "till_bank_view_all", True, "")
                frm.formMain = formMain
                frm.formLogin = formLogin
                If frm.ShowDialog() <> DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        End If

        Dim report As String = Till.CloseTillReportUn(My.Settings.terminal, 2, formMain._UserID, 42, till2)
        Printer.Print(My.Settings.station_printer, report, My.Settings.terminal, "", "N", 0)
    End Sub

    ''' <summary>
    ''' Closes the selected employee's bank. Open tables need a confirmation plus the
    ''' bank_close_table_open privilege, and credit sales without a tip need only a confirmation.
    ''' Then come the own-or-all privilege check, fee group selection, and either the custom close
    ''' dialog or the server report. This handler writes no update itself; the close happens inside
    ''' frmCustomBankClose or CreateServerReport.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If dgvBanks.SelectedRows.Count = 0 Then Exit Sub

        'check if user banking has open table
        mSQL = "SELECT COUNT(*) FROM tables_users WHERE user_id = " & dgvBanks.SelectedRows(0).Cells(7).Value
        If mQuery.SelectInteger(mSQL, 0) > 0 Then
            Using frm As New frmConfirm("This employee currently has " & mQuery.SelectInteger(mSQL, 0) & " tables open." & vbNewLine & "Continue with bank closing?", False, "", "")
                If frm.ShowDialog() <> DialogResult.Yes Then
                    Exit Sub
                End If
            End Using
            Using frm As New frmPassword("Close bank with open tables?", 0, "Main", "bank_close_table_open", True, "")
                frm.formMain = formMain
                frm.formLogin = formLogin
                If frm.ShowDialog() <> DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        End If

        'Check if banking has open credit transactions
        mSQL = "SELECT COUNT(*) FROM orders_credit WHERE tip_added = 'N' AND batched = 'N' AND user_id = " & dgvBanks.SelectedRows(0).Cells(7).Value
        If mQuery.SelectInteger(mSQL, 0) > 0 Then
            Using frm As New frmConfirm("This employee currently has " & mQuery.SelectInteger(mSQL, 0) & " credit transactions that do not have a tip added." & vbNewLine & "Continue with bank closing?", False, "", "")
                If frm.ShowDialog() <> DialogResult.Yes Then
                    Exit Sub
                End If
            End Using
        End If

        Try
            'click and close bank
            If formMain._UserID = dgvBanks.SelectedRows(0).Cells(7).Value Then
                Using frm As New frmPassword("Close Bank?", 0, "Tills", "bank_close_own", True, "till_bank_close_all")
                    frm.formMain = formMain
                    frm.formLogin = formLogin
                    If frm.ShowDialog() <> DialogResult.OK Then
                        Exit Sub
                    End If
                End Using
            Else
                Using frm As New frmPassword("Close Bank?", 0, "Tills", "till_bank_close_all", True, "")
                    frm.formMain = formMain
                    frm.formLogin = formLogin
                    If frm.ShowDialog() <> DialogResult.OK Then
                        Exit Sub
                    End If
                End Using
            End If

            ' Same three-way fee group rule as closing a till. Cancelling the picker aborts the
            ' bank close.
            If mQuery.GetSetting("fee_group", "settings_pos", False, "") = "Y" Then
                Using frm As New frmFeeGroup("")
                    frm.formMain = formMain
                    If frm.ShowDialog() <> DialogResult.OK Then
                        Exit Sub
                    End If
                End Using
            ElseIf mQuery.GetSetting("fee_group", "settings_pos", False, "") = "D" Then
                formMain.feeGroup = mQuery.GetSettingNum("fee_group_default", "settings_pos")
            Else
                formMain.feeGroup = 0
            End If

            ' The custom close dialog gets the employee id and fee group and is disposed in
            ' Finally even if ShowDialog throws.
            If mQuery.GetSetting("bank_close_custom", "settings_pos", False, "") = "Y" Then
                Dim frmBankClose As New frmCustomBankClose(dgvBanks.SelectedRows(0).Cells(7).Value, formMain.feeGroup)
                frmBankClose.formMain = formMain
                frmBankClose.formLogin = formLogin
                Try
                    frmBankClose.ShowDialog()
                Finally
                    frmBankClose.Dispose()
                End Try
            Else
                ' The report is always built, even when print_server_close is off and it is not
                ' printed.
                Dim report As String = Order.CreateServerReport(dgvBanks.SelectedRows(0).Cells(7).Value, formMain.feeGroup)
                If mQuery.GetSetting("print_server_close", "settings_pos", False, "") = "Y" Then
                    Printer.Print(My.Settings.station_printer, report, My.Settings.terminal, "", "N", 0)
                End If
            End If

            ' The grid is reloaded so a closed bank drops out of the open-status query.
            PopulateBanks()
        Catch ex As Exception
            ' A failed close is logged and reported, then the grid reload is retried inside its
            ' own Try so a second failure cannot escape the handler.
            ErrorLog.AppEventLog(ex, mSQL)
            MessageBox.Show("The bank could not be closed: " & ex.Message)
            Try
                PopulateBanks()
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Any click, content click or keyboard entry into a cell reveals the bank print and close
    ''' buttons.
    ''' </summary>
    Private Sub dgvBanks_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBanks.CellClick, dgvBanks.CellContentClick, dgvBanks.CellEnter
        btnPrint.Visible = True
        btnClose.Visible = True
    End Sub
End Class
