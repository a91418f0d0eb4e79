' Drives the login screen: the PIN keypad, password login, hidden Ctrl+Alt maintenance shortcuts,
' and the handling of tablet receipt rows. Keypad buttons build the PIN in txtInput, and the login
' handler turns it into an employee id that it passes to a new main form. KeyDown records Ctrl and
' then Alt in the control and alt fields, and a third key runs one maintenance action, usually
' behind a password dialog. TabletReceipts reads unprinted tablet_receipts rows under a
' SqlDependency subscription. Each row is either cancelled through RemoveTabletOrder or sent
' through SendKitchenTablet, and is then marked printed. The form-level qry, conn, cmd, rdr,
' contEnd and Capturer handler are shared across these methods.
Imports System.Data.SqlClient
Imports System.Security.Permissions

Imports MELRATRA
Imports DPFP
Imports DPFP.Capture
Imports DPFP.Processing
Imports DPFP.Verification

Partial Public Class frmLogin
    Inherits System.Windows.Forms.Form
    Implements DPFP.Capture.EventHandler

    'non form-generated vars

    '== end code


    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Application.Exit()
    End Sub


    ''' <summary>
    ''' Clears the card box as well as the PIN, so a half-entered PIN and a card read are discarded
    ''' together.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNumPadClear.Click
        txtInput.Text = ""
        txtCard.Text = ""
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        txtInput.Text &= "0"
    End Sub

    ''' <summary>
    ''' Digits 1 to 9 of the PIN keypad: each appends its own Text.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click, Button14.Click, Button15.Click, Button16.Click, Button17.Click, Button18.Click, Button19.Click, Button20.Click, Button21.Click
        ' The digit comes from the button's caption, so one handler serves all nine buttons and a
        ' caption change alters what is typed.
        txtInput.Text &= CType(sender, Button).Text
        ' Returning focus to the input box keeps physical keyboard typing going there after a
        ' click on the keypad.
        txtInput.Focus()
    End Sub

    Private Sub btnBackspace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackspace.Click
        ' With an empty box this does nothing, because Substring(0, -1) would throw.
        If txtInput.TextLength > 0 Then
            txtInput.Text = txtInput.Text.Substring(0, txtInput.TextLength - 1)
        End If
    End Sub

    ''' <summary>
    ''' Looks up the typed PIN and, on a match, swaps this form for a fresh main form that carries
    ''' the employee id.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'new method of checking password
        Dim qry As New Query(connStr)
        ' TOP 1 with the active = 'Y' subquery returns one active employee whose decrypted stored
        ' password equals the input, even if several rows match.
        Dim sel As String = "SELECT TOP 1 employee_id FROM employees_passwords " & _
                                        "WHERE CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',password)) = @password " & _
                                        "AND employee_id IN (SELECT employee_id FROM employees WHERE active = 'Y')"
        If txtInput.Text <> "" Then
            Dim employeeID As Integer = SelectEmployeeByPassword(sel, txtInput.Text)
            ' Zero is the not-found result of SelectEmployeeByPassword, so an employee with id 0
            ' can never log in this way.
            If employeeID <> 0 Then
                'caller id stuff
                mainForm = New frmMain()
                ' The caller-ID form is given the new main form only when the caller_id setting is
                ' "Y".
                If qry.GetSetting("caller_id", "settings_pos", False, "") = "Y" Then
                    formCallerID.formMain = mainForm
                End If

                ' The user id, chars and a back reference to this login form are set before Show,
                ' so the main form has them when it loads.
                mainForm._UserID = employeeID
                mainForm.chars = chars
                mainForm.formLogin = Me
                mainForm.Show()
                ' The login form is hidden rather than closed, so the main form can return to it
                ' through formLogin.
                Me.Hide()
                txtInput.Text = ""
            Else
                ' The input is cleared after a failed attempt. An empty submission below leaves
                ' the box alone, since there is nothing to clear.
                Dim d As New frmDialog("You have entered an invalid password.  Please Try Again.")
                d.Show()
                txtInput.Text = ""
            End If
        Else
            Dim d As New frmDialog("You must enter a password!")
            d.Show()
        End If
    End Sub


    ''' <summary>
    ''' Returns the first column of the first row for the given query, or 0 when there is no row,
    ''' the value is NULL, or any exception occurs. Errors are logged and never reach the caller.
    ''' </summary>
    Private Function SelectEmployeeByPassword(ByVal sel As String, ByVal password As String) As Integer
        Try
            Using c As New SqlConnection(connStr)
                Using com As New SqlCommand(sel, c)
                    ' Size -1 declares the parameter as varchar(max), which matches the
                    ' CONVERT(varchar(max), ...) in the query.
                    com.Parameters.Add("@password", SqlDbType.VarChar, -1).Value = password
                    c.Open()
                    Dim result As Object = com.ExecuteScalar()
                    If result Is Nothing OrElse IsDBNull(result) Then
                        Return 0
                    End If
                    Return CInt(result)
                End Using
            End Using
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, "")
            Return 0
        End Try
    End Function

    Private Sub frmLogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stops any query-notification listener running for this connection string, so no
        ' notifications arrive for TabletReceipts after the form closes.
        SqlDependency.Stop(connStr)
    End Sub

    Sub ChangeFinger()
        ' Fingerprint capture events come back to this form only while it is on screen.
        If Me.Visible = True Then
            Capturer.EventHandler = Me
        End If
    End Sub

    Private Sub frmLogin_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
    End Sub

    ''' <summary>
    ''' Shortcuts need Ctrl, then Alt, then a command key. Alt counts only once Ctrl is set, and any
    ''' unlisted key resets both flags, so the keys have to be pressed in order.
    ''' </summary>
    Private Sub frmLogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.ControlKey Then
            control = True
        ElseIf e.KeyCode = Keys.Menu And control Then 'alt
            alt = True
        ElseIf e.KeyCode = Keys.U And control And alt Then 'update
            ' The update path always asks for the password. The settings, connection, printer,
            ' credit and batch paths ask only when override_settings is "Y".
            Dim pass As New frmPassword("Change Settings?", 0, "Login", "settings", True, "")
            pass.formLogin = Me
            Try
                If pass.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    control = False
                    alt = False
                    Exit Sub
                End If
            Finally
                pass.Dispose()
                ' Reassigning the capturer's handler in Finally sends fingerprint events back to
                ' this form however the password dialog closed.
                Capturer.EventHandler = Me
            End Try
            'updates
            Try
                ' If an updater cannot be started, the error is ignored and the next one is still
                ' tried.
                Process.Start(".\wyUpdate.exe")
            Catch

            End Try
            Try
                Process.Start(".\update.exe")
            Catch

            End Try
            ' okToClose is set before Application.Exit.
            okToClose = True
            Application.Exit()

        ElseIf e.KeyCode = Keys.OemOpenBrackets And control And alt Then 'settings
            Dim checkPass As String = "SELECT override_settings FROM settings_pos"
            ' When override_settings is anything other than "Y", the settings dialog opens without
            ' a password.
            If qry.SelectString(checkPass, 0) = "Y" Then
                Dim pass As New frmPassword("Change Settings?", 0, "Login", "settings", True, "")
                pass.formLogin = Me
                Try
                    If pass.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                        control = False
                        alt = False
                        Exit Sub
                    End If
                Finally
                    pass.Dispose()
                    Capturer.EventHandler = Me
                End Try
            End If
            Dim sett As New frmSettings
            Try
                sett.ShowDialog()
            Finally
                sett.Dispose()
            End Try
            control = False
            alt = False
        ElseIf e.KeyCode = Keys.OemCloseBrackets And control And alt Then 'connection
            Dim checkPass As String = "SELECT override_settings FROM settings_pos"
            If qry.SelectString(checkPass, 0) = "Y" Then
                Dim pass As New frmPassword("Change Settings?", 0, "Login", "settings", True, "")
                pass.formLogin = Me
                Try
                    If pass.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                        control = False
                        alt = False
                        Exit Sub
                    End If
                Finally
                    pass.Dispose()
                    Capturer.EventHandler = Me
                End Try
            End If

            'disable printing timers
            tmrPrintError.Enabled = False
            ' Both print timers are stopped while the connection dialog is open, and this branch
            ' does not turn them back on.
            tmrPrintServer.Enabled = False
            Dim conSet As New frmConnection
            conSet.byPass = True
            conSet.ShowDialog()
            control = False
            alt = False
        ElseIf e.KeyCode = Keys.P And control And alt Then 'printer
            Dim checkPass As String = "SELECT override_settings FROM settings_pos"
            If qry.SelectString(checkPass, 0) = "Y" Then
                Dim pass As New frmPassword("Change Settings?", 0, "Login", "settings", True, "")
                pass.formLogin = Me
                Try
                    If pass.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                        control = False
                        alt = False
                        Exit Sub
                    End If
                Finally
                    pass.Dispose()
                    Capturer.EventHandler = Me
                End Try
            End If

            Dim prnSet As New frmPrinterSettings
            Try
                prnSet.ShowDialog()
            Finally
                prnSet.Dispose()
            End Try
            control = False
            alt = False
        ElseIf e.KeyCode = Keys.OemPipe And control And alt Then 'credit card settings
            Dim checkPass As String = "SELECT override_settings FROM settings_pos"
            If qry.SelectString(checkPass, 0) = "Y" Then
                Dim pass As New frmPassword("Change Settings?", 0, "Login", "settings", True, "")
                pass.formLogin = Me
                Try
                    If pass.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                        control = False
                        alt = False
                        Exit Sub
                    End If
                Finally
                    pass.Dispose()
                    Capturer.EventHandler = Me
                End Try
            End If
            Dim settCred As New frmCreditSettings
            Try
                settCred.ShowDialog()
            Finally
                settCred.Dispose()
            End Try
            control = False
            alt = False
        ElseIf e.KeyCode = Keys.OemQuotes And control And alt Then 'batch
            Dim checkPass As String = "SELECT override_settings FROM settings_pos"
            If qry.SelectString(checkPass, 0) = "Y" Then
                Dim pass As New frmPassword("Change Settings?", 0, "Login", "settings", True, "")
                pass.formLogin = Me
                Try
                    If pass.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                        control = False
                        alt = False
                        Exit Sub
                    End If
                Finally
                    pass.Dispose()
                    Capturer.EventHandler = Me
                End Try
            End If

            Dim Credit As New Credit(connStr)
            ' The batch report is printed and paycheck tips are entered before the rows are
            ' marked, so the report and tips cover the rows that are still unbatched.
            Printers.Print(My.Settings.station_printer, CStr(Credit.CreateBatchReport("")), My.Settings.terminal, "", "N", 0)
            Call frmBatch.EnterPaycheckTips()

            Dim s As String

            ' Every unbatched credit row is marked both batched and applied in one statement, and
            ' then every unbatched gift card transaction is marked batched.
            s = "UPDATE orders_credit SET batched = 'Y', applied = 'Y' WHERE batched = 'N'"
            qry.NonQuery(s)

            s = "UPDATE giftcards_trans SET batched = 'Y' WHERE batched = 'N'"
            qry.NonQuery(s)
            control = False
            alt = False

        ElseIf e.KeyCode = Keys.C And control And alt Then 'compile data
            ' Compile Data always asks for the password. The compiler form then opens without
            ' blocking this form.
            Dim pass As New frmPassword("Compile Data?", 0, "Login", "settings", True, "")
            pass.formLogin = Me
            Try
                If pass.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    control = False
                    alt = False
                    Exit Sub
                End If
            Finally
                pass.Dispose()
                Capturer.EventHandler = Me
            End Try
            Dim dCompiler As New frmDataCompiler
            dCompiler.Show()
            control = False
            alt = False
        Else
            control = False
            alt = False
        End If

    End Sub

    ''' <summary>
    ''' Appends a block with the message, source and stack trace to logs\melratra_exe_uncaught.log
    ''' under the current directory. The folder is created first if it is missing.
    ''' </summary>
    Private Sub ExceptionHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        ' Create the error log text
        Dim ex As Exception = e.Exception
        ' A fresh StackTrace captures this handler's own call stack. Frame 1 is the method that
        ' invoked the handler, not the place where the exception was thrown.
        Dim st As New StackTrace
        If IO.Directory.Exists(System.Environment.CurrentDirectory & "\logs") = False Then
            IO.Directory.CreateDirectory(System.Environment.CurrentDirectory & "\logs")
        End If
        Using sw As New IO.StreamWriter(System.Environment.CurrentDirectory & "\logs\melratra_exe_uncaught.log", True)
            sw.WriteLine("--------------------------------------")
            sw.WriteLine("Date:           " & Now())
            sw.WriteLine("Error:          " & e.Exception.Message)
            sw.WriteLine("Line:           " & st.GetFrame(1).GetFileName)
            sw.WriteLine("Source:         " & ex.Source)
            sw.WriteLine("StackTrace:     " & ex.StackTrace)
            sw.WriteLine("--------------------------------------")
            sw.WriteLine("")
            sw.Close()
            sw.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Returns True only if a demand for unrestricted SqlClientPermission succeeds. Any exception
    ''' from the demand yields False.
    ''' </summary>
    Private Function DoesUserHavePermission() As Boolean

        Try
            Dim permission As SqlClientPermission = New SqlClientPermission( _
                       PermissionState.Unrestricted)
            permission.Demand()
            Return True
        Catch e As Exception
            Return False
        End Try


    End Function

    Public Sub TabletReceipts()
        Try
            ' Only terminal "0001" reads tablet receipts, so on other stations this method does
            ' nothing.
            If My.Settings.terminal = "0001" Then

                ' Create a dependency connection to the database. 
                Using conn As New SqlConnection(connStr)
                    Using com As SqlCommand = conn.CreateCommand()
                        com.CommandType = CommandType.Text
                        com.CommandText = "SELECT [order_id], [continue], [end], [void], [terminal], [table_order] FROM [dbo].[tablet_receipts] WHERE [printed] = 'N'"

                        ' The SqlDependency constructor attaches its own notification request, so
                        ' the command must not already carry one.
                        com.Notification = Nothing

                        ' The subscription is registered when this command executes. A
                        ' SqlDependency fires OnChange at most once, so another subscription needs
                        ' this method to run again.
                        Dim dependency As New SqlDependency(com)

                        ' Bind the OnChange event to dep_tabletreceipts_onchange.

                        AddHandler dependency.OnChange, New OnChangeEventHandler(AddressOf dep_tabletreceipts_onchange)
                        conn.Open()
                        Dim sourceOrderID As Integer
                        Dim method, sel As String
                        Dim tableID As Integer

                        Using reader As SqlDataReader = com.ExecuteReader()

                            ' Columns by position are 0 order_id, 1 continue, 2 end, 3 void, 4
                            ' terminal and 5 table_order. A NULL flag makes GetString throw, which
                            ' stops the loop and is logged below.
                            Do While reader.Read()
                                contEnd = ""
                                ' Continue wins over end. For example, continue = "Y" with end =
                                ' "Y" gives "C", and both "N" give "".
                                If reader.GetString(1) = "Y" Then
                                    contEnd = "C"
                                ElseIf reader.GetString(2) = "Y" Then
                                    contEnd = "E"
                                End If
                                method = ""
                                tableID = 0
                                'evaluate the source terminal and grab method accordingly
                                If reader.GetString(5) = "Y" Then 'table order
                                    method = "L"
                                    'grab table id from tables_orders
                                    sel = "SELECT table_id FROM tables_orders WHERE order_id = " & reader.GetValue(0)
                                    tableID = qry.SelectInteger(sel, 0)
                                Else
                                    sel = "SELECT method FROM orders_pending WHERE id = " & reader.GetValue(0)
                                    method = qry.SelectString(sel, 0)
                                End If

                                If reader.GetString(3) = "Y" Then 'void
                                    RemoveTabletOrder(reader.GetValue(0), method)
                                Else
                                    SendKitchenTablet(reader.GetValue(0), method, reader.GetString(4), tableID)
                                End If
                                'set receipt to printed
                                sel = "UPDATE tablet_receipts SET [printed] = 'Y' WHERE order_id = " & reader.GetValue(0)
                                qry.NonQuery(sel)
                            Loop
                        End Using
                    End Using
                End Using
            End If
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, "")
        End Try
    End Sub


    ''' <summary>
    ''' Prints kitchen cancel tickets when the order reached the kitchen. It then records each open
    ''' item in orders_removals and marks that item's KDS entry 'X'.
    ''' </summary>
    Public Sub RemoveTabletOrder(ByVal orderID As Integer, ByVal method As String)
        'kitchen printing
        Dim sel As String = "SELECT kitchen_id FROM pending_order " & _
                             "WHERE kitchen_id <> 0 " & _
                             "AND id = " & orderID
        ' A cancel ticket is needed only if some line of the order has a nonzero kitchen_id.
        If qry.NumRows(sel) > 0 Then
            'kitchen cancel
            Dim receiptMemo(9) As String
            ' receiptMemo has slots 0 to 9, so numPrinters is expected to be 10 or less. Slot i
            ' holds the cancel text for printer i + 1. For example, numPrinters = 3 fills slots 0
            ' to 2 and leaves the rest Nothing.
            For i As Integer = 0 To CInt(My.Settings.numPrinters - 1)
                receiptMemo(i) = Order.CreateKitchenCancel(orderID, i + 1)
            Next

            Dim printer1, printer2, printer3, printer4, printer5, printer6, printer7, printer8, printer9, printer10 As String

            ' The method code selects the settings group: "D" dinein, "T" takeout, "V" delivery,
            ' "L" table, "B" bar, "F" forhere, "G" togo and "U" drivethru. Any other code leaves
            ' all ten printer names Nothing.
            Select Case method
                Case "D"
                    printer1 = My.Settings.printer1_dinein
                    printer2 = My.Settings.printer2_dinein
                    printer3 = My.Settings.printer3_dinein
                    printer4 = My.Settings.printer4_dinein
                    printer5 = My.Settings.printer5_dinein
                    printer6 = My.Settings.printer6_dinein
                    printer7 = My.Settings.printer7_dinein
                    printer8 = My.Settings.printer8_dinein
                    printer9 = My.Settings.printer9_dinein
                    printer10 = My.Settings.printer10_dinein
                Case "T"
                    printer1 = My.Settings.printer1_takeout
                    printer2 = My.Settings.printer2_takeout
                    printer3 = My.Settings.printer3_takeout
                    printer4 = My.Settings.printer4_takeout
                    printer5 = My.Settings.printer5_takeout
                    printer6 = My.Settings.printer6_takeout
                    printer7 = My.Settings.printer7_takeout
                    printer8 = My.Settings.printer8_takeout
                    printer9 = My.Settings.printer9_takeout
                    printer10 = My.Settings.printer10_takeout
                Case "V"
                    printer1 = My.Settings.printer1_delivery
                    printer2 = My.Settings.printer2_delivery
                    printer3 = My.Settings.printer3_delivery
                    printer4 = My.Settings.printer4_delivery
                    printer5 = My.Settings.printer5_delivery
                    printer6 = My.Settings.printer6_delivery
                    printer7 = My.Settings.printer7_delivery
                    printer8 = My.Settings.printer8_delivery
                    printer9 = My.Settings.printer9_delivery
                    printer10 = My.Settings.printer10_delivery
                Case "L"
                    printer1 = My.Settings.printer1_table
                    printer2 = My.Settings.printer2_table
                    printer3 = My.Settings.printer3_table
                    printer4 = My.Settings.printer4_table
                    printer5 = My.Settings.printer5_table
                    printer6 = My.Settings.printer6_table
                    printer7 = My.Settings.printer7_table
                    printer8 = My.Settings.printer8_table
                    printer9 = My.Settings.printer9_table
                    printer10 = My.Settings.printer10_table
                Case "B"
                    printer1 = My.Settings.printer1_bar
                    printer2 = My.Settings.printer2_bar
                    printer3 = My.Settings.printer3_bar
                    printer4 = My.Settings.printer4_bar
                    printer5 = My.Settings.printer5_bar
                    printer6 = My.Settings.printer6_bar
                    printer7 = My.Settings.printer7_bar
                    printer8 = My.Settings.printer8_bar
                    printer9 = My.Settings.printer9_bar
                    printer10 = My.Settings.printer10_bar
                Case "F"
                    printer1 = My.Settings.printer1_forhere
                    printer2 = My.Settings.printer2_forhere
                    printer3 = My.Settings.printer3_forhere
                    printer4 = My.Settings.printer4_forhere
                    printer5 = My.Settings.printer5_forhere
                    printer6 = My.Settings.printer6_forhere
                    printer7 = My.Settings.printer7_forhere
                    printer8 = My.Settings.printer8_forhere
                    printer9 = My.Settings.printer9_forhere
                    printer10 = My.Settings.printer10_forhere
                Case "G"
                    printer1 = My.Settings.printer1_togo
                    printer2 = My.Settings.printer2_togo
                    printer3 = My.Settings.printer3_togo
                    printer4 = My.Settings.printer4_togo
                    printer5 = My.Settings.printer5_togo
                    printer6 = My.Settings.printer6_togo
                    printer7 = My.Settings.printer7_togo
                    printer8 = My.Settings.printer8_togo
                    printer9 = My.Settings.printer9_togo
                    printer10 = My.Settings.printer10_togo
                Case "U"
                    printer1 = My.Settings.printer1_drivethru
                    printer2 = My.Settings.printer2_drivethru
                    printer3 = My.Settings.printer3_drivethru
                    printer4 = My.Settings.printer4_drivethru
                    printer5 = My.Settings.printer5_drivethru
                    printer6 = My.Settings.printer6_drivethru
                    printer7 = My.Settings.printer7_drivethru
                    printer8 = My.Settings.printer8_drivethru
                    printer9 = My.Settings.printer9_drivethru
                    printer10 = My.Settings.printer10_drivethru
            End Select
            ' Printers._Receipt has to hold the cancel texts before PrintKitchen runs.
            Printers._Receipt = receiptMemo

            Printers.PrintKitchen(My.Settings.numPrinters, printer1, printer2, printer3, printer4, printer5, _
                                    printer6, printer7, printer8, printer9, printer10, My.Settings.terminal, 0, 0)
        End If

        ' Only lines with status 'O' are recorded as removals.
        sel = "SELECT unique_id, printed, ticket FROM pending_order " & _
                            "WHERE id = '" & orderID & "' " & _
                            "AND status = 'O'"

        Dim createdDate As String
        Dim itemID As Integer

        Try
            conn = New SqlConnection(connStr)
            conn.Open()

            cmd = New SqlCommand(sel, conn)
            rdr = cmd.ExecuteReader

            While rdr.Read
                ' The timestamp is rebuilt for each item as a 14-digit
                ' year-month-day-hour-minute-second string.
                createdDate = Format(Now(), "yyyyMMddHHmmss")
                sel = "SELECT price, itemID FROM pending_order " & _
                        "WHERE unique_id = '" & rdr.GetValue(0) & "'"
                ' The item price and the item id come from the same query, as columns 0 and 1.
                Dim price As Decimal = qry.SelectDecimal(sel, 0)
                itemID = qry.SelectInteger(sel, 1)
                'options
                sel = "SELECT SUM(price) AS options " & _
                      "FROM pending_options " & _
                      "WHERE unique_id = '" & rdr.GetValue(0) & "'"
                ' The stored removal price is the item price plus the sum of its option prices.
                ' For example, 8.50 plus options of 0.75 and 0.50 is stored as 9.75.
                Dim options As Decimal = qry.SelectDecimal(sel, 0)

                ' The employee_id written here comes from the form's userID field, not from an
                ' argument.
                sel = "INSERT INTO orders_removals (employee_id, price, date, item_id, " & _
                            "printed, order_id, ticket, datetime_removed) " & _
                            "VALUES ('" & userID & "','" & (price + options) & "','" & _
                            createdDate & "','" & itemID & "','N','" & orderID & "','" & _
                            rdr.GetValue(2) & "', CURRENT_TIMESTAMP)"

                qry.NonQuery(sel)

                ' Status 'X' marks the item's kitchen display row as removed.
                sel = "UPDATE orders_kds_items " & _
                        "SET status = 'X' " & _
                        "WHERE unique_id = " & rdr.GetValue(0)

                qry.NonQuery(sel)
            End While
            rdr.Close()
            cmd.Dispose()
            conn.Close()
            conn.Dispose()
        Catch ex As SqlException
            ' Only SqlException is caught here. The message is shown in a modal dialog, and other
            ' exception types pass to the caller.
            Dim d As New frmDialog("There has been an error!" & vbCrLf & ex.Message)
            Try
                d.ShowDialog()
            Finally
                d.Dispose()
            End Try
            conn.Dispose()

        End Try


    End Sub


End Class
