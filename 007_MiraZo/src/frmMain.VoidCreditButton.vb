' Voids a card transaction and handles a group of other main-form buttons: scheduling an order,
' picking a default customer, searching employees, toggling panels and opening map directions. The
' void handler reads the terminal stored for transID and asks the user to confirm. When the
' setting requires it, a password is also needed. It then sends the void through whichever
' processor My.Settings.credit_processor names. On success it prints a slip, marks the
' orders_credit row 'V', posts a negative amount to a till and inserts a negative orders row. The
' helpers at the end open their own connection per call and log errors instead of throwing, so a
' failure shows up to callers as Nothing, 0 or no change.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Text
Imports System.Drawing.Printing
Imports AxCASSCALELib

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every step below works on the form-level transID. The handler ends at 265 unless the user
    ''' backs out or the processor reports it is not running.
    ''' </summary>
    Private Sub btnVoidCredit_Click(sender As Object, e As EventArgs) Handles btnVoidCredit.Click

        SQL = "SELECT ocpp_term FROM orders_credit WHERE trans_id = @trans_id"
        ' SelectFirstRow returns Nothing when no row matches or the query fails. termID then
        ' becomes an empty string, the server lookup finds no terminal and the user gets the
        ' cannot-connect message.
        Dim termRow As Object() = SelectFirstRow(SQL, VarCharParameter("@trans_id", CStr(transID)))
        Dim termID As String = If(termRow Is Nothing OrElse IsDBNull(termRow(0)), "", CStr(termRow(0)))

        ' Make sure they want to cancel this transaction
        Using frm As New frmConfirm("Are you sure you wish to void this credit transaction?", False, "", "")
            ' Only an explicit No stops the void. Any other dialog result continues.
            If frm.ShowDialog = DialogResult.No Then
                Exit Sub
            End If
        End Using

        ' The password gate applies only when the override_credit_void setting is exactly "Y". The
        ' empty Then branch means an OK result carries on, and any other result leaves without
        ' voiding.
        If Query.GetSetting("override_credit_void", "settings_pos", False, "") = "Y" Then
            Using frm As New frmPassword("Void Credit Transaction.", 0, "Main", "credit_void", True, "")
                frm.formMain = Me
                frm.formLogin = formLogin
                If frm.ShowDialog = DialogResult.OK Then
                Else
                    Exit Sub
                End If
            End Using
        End If

        ' Process void through OCPayment
        If My.Settings.credit_processor = "OCPayment" Then

            Dim api As New GalleTia.API

            Dim isSuccess As Boolean = False

            ' Each server registered for the transaction's terminal is tried in the order the
            ' reader returns them. The first one whose OpenConn succeeds is kept open for
            ' VoidTransaction at 76.
            SQL = "SELECT server_path, terminal FROM ocpp_servers WHERE terminal = @terminal"
            Try
                conn = New SqlConnection(myConnString)
                conn.Open()
                myCommand = New SqlCommand(SQL, conn)
                myCommand.Parameters.Add(VarCharParameter("@terminal", termID))
                myReader = myCommand.ExecuteReader

                While myReader.Read
                    api.SetServer(myReader.GetString(0), myReader.GetString(1))

                    ' Exit While stops at the first reachable server, so api keeps that server's
                    ' settings. Later rows are never tried once one connects.
                    If api.OpenConn Then
                        isSuccess = True
                        Exit While
                    End If

                End While

                ' These cleanup calls run only when no exception occurred. On an error the catch
                ' logs the SQL and isSuccess keeps whatever value it had reached.
                myReader.Close()
                myCommand.Dispose()
                conn.Close()
                conn.Dispose()


            Catch ex As Exception
                ErrorLog.AppEventLog(ex, SQL)
                conn.Dispose()
            End Try


            ' The void is sent only after a server connection opened. Otherwise the user sees the
            ' message at 125 and nothing is written.
            If isSuccess Then

                ' Do the transaction here
                Dim response As GalleTia.Response = api.VoidTransaction(transID, termID)
                api.CloseConn()

                ' Only a trimmed status of exactly "VOID" counts as success. Any other status is
                ' shown to the user together with _textResponse.
                Dim responseText As String = Trim(response._status)

                ' Void was successful
                If responseText = "VOID" Then
                    ' Get the amount of the void
                    Dim voidTotal As Decimal = SelectCreditTotal(CStr(transID))

                    ' Print the void slip
                    Printers.Print(My.Settings.station_printer, VoidCreditSlip(transID, voidTotal), My.Settings.terminal, "", "Y", 0)
                    'Success
                    SetCreditVoided(CStr(transID))

                    'Need to subtract from the till
                    If My.Settings.has_till Then
                        'get the till id to subtract the cash from
                        tillID = Till.GetTillUser(userID, My.Settings.terminal)
                        ' The reversal goes to the user's till when has_till is on and GetTillUser
                        ' returns a nonzero id. Otherwise it goes to the employee till. The amount
                        ' is negated: an amount of 20.00 plus a 3.00 tip gives voidTotal 23.00,
                        ' and -23.00 is posted.
                        If Not tillID = 0 Then
                            Till.AddTill(tillID, My.Settings.terminal, userID, 0, -voidTotal, 0, 0, 0, 0, -2, 0, 0)
                        Else
                            Till.AddEmployeeTill(My.Settings.terminal, userID, 0, -voidTotal, 0, 0, 0, 0, -2, 0, 0)
                        End If

                    Else
                        Till.AddEmployeeTill(My.Settings.terminal, userID, 0, -voidTotal, 0, 0, 0, 0, -2, 0, 0)
                    End If

                    ' A fresh invoice id is taken for the terminal so the void is recorded as its
                    ' own orders row, not as a change to the original sale.
                    Dim invoice_id As Integer = Order.CreateInvoiceID(My.Settings.terminal)

                    ' subtotal and grand_total both hold the negated total, with status 'C' and
                    ' method 'D'. order_date is a 14-digit year-first stamp; for a time of
                    ' 14:05:09 it ends in 140509.
                    SQL = "INSERT INTO orders (invoice_id, employee_id, terminal, order_date, subtotal, grand_total, status, method, order_datetime) " & _
                      "VALUES ('" & invoice_id & "','" & userID & "','" & My.Settings.terminal & "','" & Format(Now, "yyyyMMddHHmmss") & "','" & -voidTotal & "','" & -voidTotal & "','C','D',CURRENT_TIMESTAMP)"
                    Query.NonQuery(SQL)

                    Using frm As New frmDialog("The transaction has been voided.")
                        frm.ShowDialog()
                    End Using


                Else
                    ' The failure dialog shows the processor status followed by its text response
                    ' as the error code.
                    Using frm As New frmDialog(response._status & " - Transaction NOT Voided." & vbNewLine & "Error Code: " & response._textResponse)
                        frm.ShowDialog()
                    End Using

                End If

            Else

                MessageBox.Show("Can't connect to the OCPP Server that contains this transaction.")

            End If

        ElseIf My.Settings.credit_processor = "PCCharge" Then

            ' This branch runs when the second processor is selected and drives the PCCharge
            ' object. The first attempt uses Command "P2". If that is not accepted, a second
            ' attempt with Action "3" follows.
            With PCCharge

                .Path = My.Settings.pccharge_path
                .IPAddress = My.Settings.pccharge_ip
                .Port = My.Settings.pccharge_port

                ' A True result from PccSysExists shows the not-running message and leaves before
                ' anything is sent.
                If .PccSysExists() Then
                    MessageBox.Show("PCCharge not running", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                .User = My.Settings.pccharge_user
                .Command = "P2"
                .TimeOut = My.Settings.pccharge_timeout
                .Multi = My.Settings.pccharge_multi
                .PrintReceipts = "0"
                .TroutD = transID
                .XMLtran = True

                ' Send submits the request built from the properties above. GetResult is then
                ' trimmed and compared against fixed status words.
                .Send()

                Dim returnStatus As String
                returnStatus = Trim(.GetResult())

                ' "REVERSED" or "CAPTURED" is treated as success and runs the same slip, flag,
                ' till and orders steps as the first processor.
                If returnStatus = "REVERSED" OrElse returnStatus = "CAPTURED" Then
                    ' Get the amount of the refund
                    Dim refundTotal As Decimal = SelectCreditTotal(CStr(transID))

                    ' show the void slip
                    Printers.Print(My.Settings.station_printer, VoidCreditSlip(transID, refundTotal), My.Settings.terminal, "", "Y", 0)
                    'Success
                    SetCreditVoided(CStr(transID))

                    'Need to subtract from the till
                    If My.Settings.has_till Then
                        'get the till id to subtract the cash from
                        tillID = Till.GetTillUser(userID, My.Settings.terminal)
                        If Not tillID = 0 Then
                            Till.AddTill(tillID, My.Settings.terminal, userID, 0, -refundTotal, 0, 0, 0, 0, -2, 0, 0)
                        Else
                            Till.AddEmployeeTill(My.Settings.terminal, userID, 0, -refundTotal, 0, 0, 0, 0, -2, 0, 0)
                        End If

                    Else
                        Till.AddEmployeeTill(My.Settings.terminal, userID, 0, -refundTotal, 0, 0, 0, 0, -2, 0, 0)
                    End If

                    Dim invoice_id As Integer = Order.CreateInvoiceID(My.Settings.terminal)

                    SQL = "INSERT INTO orders (invoice_id, employee_id, terminal, order_date, subtotal, grand_total, status, method, order_datetime) " & _
                      "VALUES ('" & invoice_id & "','" & userID & "','" & My.Settings.terminal & "','" & Format(Now, "yyyyMMddHHmmss") & "','" & -refundTotal & "','" & -refundTotal & "','C','D',CURRENT_TIMESTAMP)"
                    Query.NonQuery(SQL)

                    Using frm As New frmDialog("The transaction has been voided.")
                        frm.ShowDialog()
                    End Using

                    ' The user files are deleted and the object is cleared on every outcome, so no
                    ' settings or result carry into the next transaction.
                    .DeleteUserFiles()
                    .Clear()
                Else
                    ' Clear runs before the retry, so path, address, port and the other request
                    ' fields are assigned again before the second send.
                    .DeleteUserFiles()
                    .Clear()

                    .Path = My.Settings.pccharge_path
                    .IPAddress = My.Settings.pccharge_ip
                    .Port = My.Settings.pccharge_port

                    If .PccSysExists() Then
                        MessageBox.Show("PCCharge not running", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    .User = My.Settings.pccharge_user
                    ' The retry sets Action "3" where the first attempt set Command "P2". Its
                    ' success words are "VOIDED" or "CAPTURED".
                    .Action = "3"
                    .TimeOut = My.Settings.pccharge_timeout
                    .Multi = My.Settings.pccharge_multi
                    .PrintReceipts = "0"
                    .TroutD = transID
                    .XMLtran = True

                    .Send()

                    Dim reversalResult As String = Trim(.GetResult())

                    If reversalResult = "VOIDED" OrElse reversalResult = "CAPTURED" Then
                        ' Get the amount of the refund
                        Dim refundTotal As Decimal = SelectCreditTotal(CStr(transID))

                        ' show the void slip
                        Printers.Print(My.Settings.station_printer, VoidCreditSlip(transID, refundTotal), My.Settings.terminal, "", "Y", 0)
                        'Success
                        SetCreditVoided(CStr(transID))

                        'Need to subtract from the till
                        If My.Settings.has_till Then
                            'get the till id to subtract the cash from
                            tillID = Till.GetTillUser(userID, My.Settings.terminal)
                            If Not tillID = 0 Then
                                Till.AddTill(tillID, My.Settings.terminal, userID, 0, -refundTotal, 0, 0, 0, 0, -2, 0, 0)
                            Else
                                Till.AddEmployeeTill(My.Settings.terminal, userID, 0, -refundTotal, 0, 0, 0, 0, -2, 0, 0)
                            End If

                        Else
                            Till.AddEmployeeTill(My.Settings.terminal, userID, 0, -refundTotal, 0, 0, 0, 0, -2, 0, 0)
                        End If

                        Dim invoice_id As Integer = Order.CreateInvoiceID(My.Settings.terminal)

                        SQL = "INSERT INTO orders (invoice_id, employee_id, terminal, order_date, subtotal, grand_total, status, method, order_datetime) " & _
                            "VALUES ('" & invoice_id & "','" & userID & "','" & My.Settings.terminal & "','" & Format(Now, "yyyyMMddHHmmss") & "','" & -refundTotal & "','" & -refundTotal & "','C','D',CURRENT_TIMESTAMP)"
                        Query.NonQuery(SQL)

                        Using frm As New frmDialog("The transaction has been voided.")
                            frm.ShowDialog()
                        End Using

                        .DeleteUserFiles()
                        .Clear()
                    Else
                        ' When both attempts fail, the processor's error code and description are
                        ' shown and the object is cleared as on the other paths.
                        MessageBox.Show("Error Code: " & .GetErrorCode() & vbNewLine & _
                            "Error Description: " & .GetErrorDesc(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        .DeleteUserFiles()
                        .Clear()
                    End If


                End If

            End With

        End If


        ' This runs after every path that reaches End If, including failed voids and a
        ' credit_processor value that matches neither branch.
        PopulateUntipped()

    End Sub

    ''' <summary>
    ''' Uses the same password gate as the void: it applies only when override_customers is "Y", and
    ''' only an OK result goes on to open the customer editor modally.
    ''' </summary>
    Private Sub Button205_Click_1(sender As Object, e As EventArgs) Handles btnCustomer.Click
        If Query.GetSetting("override_customers", "settings_pos", False, "") = "Y" Then
            Using frm As New frmPassword("Edit Customer Database?", 0, "Main", "customers", True, "")
                frm.formMain = Me
                frm.formLogin = formLogin
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Else
                    Exit Sub
                End If
            End Using
        End If

        Using customerForm As New frmCustomer
            customerForm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Schedules the current order. It takes a time from frmTime, makes sure a pending row exists,
    ''' then stores readyDate on it.
    ''' </summary>
    Private Sub Button97_Click(sender As Object, e As System.EventArgs) Handles btnSchedule.Click

        pnlOrderFuncs.Visible = False

        Dim schTime As New frmTime
        schTime.formMain = Me
        Dim resultTime As DialogResult = schTime.ShowDialog
        schTime.Dispose()
        ' A cancelled time dialog also clears readyDate, so no earlier value is left on the form.
        If resultTime = Windows.Forms.DialogResult.Cancel Then
            readyDate = ""
            Exit Sub
        End If

        ' A blank method or "F", "G" or "U" is switched to "T" and saved before scheduling. Other
        ' methods are kept unchanged.
        If method.Trim = "" Or method = "F" Or method = "G" Or method = "U" Then
            method = "T"

            SQL = "UPDATE orders_pending SET method = '" & method & "' WHERE id = " & orderID
            Query.NonQuery(SQL)

            SQL = "SELECT customer_id FROM orders_pending WHERE id = " & orderID
            ' When both the stored customer_id and customerID are 0 or 1, the customer panel
            ' replaces the order view so a customer can be chosen. The send buttons are hidden
            ' until then.
            If (Query.SelectInteger(SQL, 0) = 0 Or Query.SelectInteger(SQL, 0) = 1) And (customerID = 0 Or customerID = 1) Then
                CleanCustomer()
                pnlCustomer.Visible = True
                pnlOrder.Visible = False

                btnSaveOrder.Visible = False
                btnSendForHere.Visible = False
                btnSendDT.Visible = False
                btnSendKit.Visible = False
                btnCurrentOrder.Visible = True
                pnlCart.Visible = False

                ' The two quick default-customer buttons appear only when the default_customer
                ' setting is "Y".
                If Query.GetSetting("default_customer", "settings_pos", False, "") = "Y" Then
                    btnDefault.Visible = True
                    btnDefault2.Visible = True
                End If
            End If

        End If

        SQL = "SELECT null FROM orders_pending WHERE id = " & orderID
        ' A pending row is created only when none exists for orderID, so the UPDATE below always
        ' has a row to change.
        If Query.NumRows(SQL) = 0 Then
            Order.CreatePending(CInt(orderID), method, "N", My.Settings.terminal, customerID, addressID)
        End If

        ' sched_print 'N' and scheduled 'Y' are set together with ready_date in one statement.
        SQL = "UPDATE orders_pending SET ready_date = @ready_date, scheduled = 'Y', sched_print = 'N' WHERE id = " & orderID
        ExecuteParameterized(SQL, VarCharParameter("@ready_date", readyDate))

        ShowOrderInfo()

    End Sub

    ''' <summary>
    ''' Acts as a one-shot timer. It restarts the login form's demo timer when a pole display is
    ''' configured, then turns itself off.
    ''' </summary>
    Private Sub tmrChange_Tick(sender As Object, e As EventArgs) Handles tmrChange.Tick
        If My.Settings.pole_display Then
            formLogin.tmrDemo.Enabled = True
        End If

        tmrChange.Enabled = False
    End Sub

    ''' <summary>
    ''' Only an explicit Yes starts ReRing. Any other result leaves the transaction as it is.
    ''' </summary>
    Private Sub btnRering_Click(sender As Object, e As EventArgs) Handles btnRering.Click
        Using frm As New frmConfirm("Are you sure you want to re ring this transaction?", False, "", "")
            If frm.ShowDialog = DialogResult.Yes Then
            Else
                Exit Sub
            End If
        End Using
        ReRing()

    End Sub

    Private Sub Button99_Click(sender As Object, e As EventArgs) Handles Button99.Click
        Using frm As New frmMemberships_Prompt
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub Button100_Click(sender As Object, e As EventArgs) Handles btnTillManager.Click
        Using frm As New frmTillBankMgr
            frm.formMain = Me
            frm.formLogin = formLogin
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Works only for method "T". It assigns fixed customer id 2, shows that customer's decrypted
    ''' first and last name, resets the cart and reloads category 1.
    ''' </summary>
    Private Sub Button100_Click_1(sender As Object, e As EventArgs) Handles btnDefault.Click
        If method = "T" Then
            pnlOrder.Visible = True
            btnCurrentOrder.Visible = False
            pnlCart.Visible = True

            pnlCartReset()

            customerID = 2

            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = 2"
            lblCustomer.Text = Query.SelectString(SQL, 0)
            lblCustomer.Visible = True

            catNum = 1
            PopulateCategory()

            pnlCustomer.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Does the same as the handler above, but for fixed customer id 3.
    ''' </summary>
    Private Sub Button100_Click_3(sender As Object, e As EventArgs) Handles btnDefault2.Click
        If method = "T" Then
            pnlOrder.Visible = True
            btnCurrentOrder.Visible = False
            pnlCart.Visible = True

            pnlCartReset()

            customerID = 3

            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = 3"
            lblCustomer.Text = Query.SelectString(SQL, 0)
            lblCustomer.Visible = True

            catNum = 1
            PopulateCategory()

            pnlCustomer.Visible = False
        End If
    End Sub
    Private Sub Button100_Click_2(sender As Object, e As EventArgs) Handles Button100.Click
        ' Both addresses use the form "address, city, state zip". The customer side comes from the
        ' info fields and the store side from settings_pos.
        Dim strAddress As String = txtInfoAdd1.Text & ", " & txtInfoCity.Text & ", " & cmbInfoState.Text & " " & txtInfoZipcode.Text
        Dim strStore As String = Query.GetSetting("address1", "settings_pos", False, "") & ", " & Query.GetSetting("city", "settings_pos", False, "") & ", " & Query.GetSetting("state", "settings_pos", False, "") & " " & Query.GetSetting("zipcode", "settings_pos", False, "")
        ' Both addresses are percent-encoded so every character stays inside its own query value.
        strAddress = Uri.EscapeDataString(strAddress)
        strStore = Uri.EscapeDataString(strStore)

        ' The store address is used as the start point and the customer address as the
        ' destination.
        Dim strURL As String = "http://maps.google.com/maps?f=d&saddr=" & strStore & "&daddr=" & strAddress

        ' Process.Start opens the URL with the system's default handler. The form is then sent
        ' back so the browser is visible.
        System.Diagnostics.Process.Start(strURL)

        Me.SendToBack()
    End Sub
    Private Sub Button95_Click(sender As Object, e As EventArgs) Handles btnTransferFunds.Click
        Using frm As New frmTransferBank(userID)
            frm.formLogin = formLogin
            frm.formMain = Me
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Fills the employee filter with "All Employees" (id 0) first, then active employees sorted by
    ''' last name, then inactive ones. Employee id 1 is always left out.
    ''' </summary>
    Private Sub Button84_Click_1(sender As Object, e As EventArgs) Handles btnSearch.Click
        cmbSearchEmp.Items.Clear()
        Dim all As New Category(0, "All Employees")
        cmbSearchEmp.Items.Add(all)

        SQL = "SELECT employee_id, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) + ', ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS name FROM employees WHERE employee_id != 1 AND active = 'Y' ORDER BY CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname))"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader
            While myReader.Read
                Dim item As New Category(CInt(myReader.GetValue(0)), myReader.GetString(1))
                cmbSearchEmp.Items.Add(item)
            End While
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, SQL)
            myConn.Dispose()
        End Try

        ' The inactive list uses its own connection, so a failure in the first query still leaves
        ' these rows added after "All Employees".
        SQL = "SELECT employee_id, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) + ', ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS name FROM employees WHERE employee_id != 1 AND active = 'N' ORDER BY CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname))"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader
            While myReader.Read
                Dim item As New Category(CInt(myReader.GetValue(0)), myReader.GetString(1))
                cmbSearchEmp.Items.Add(item)
            End While
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, SQL)
            myConn.Dispose()
        End Try
        ' Index 0 is always the "All Employees" entry added before either query ran.
        cmbSearchEmp.SelectedIndex = 0

        pnlSearch.Visible = True
    End Sub

    Private Sub Button79_Click(sender As Object, e As EventArgs) Handles btnSearchTransactions.Click
        ' Transactions are reloaded with the search flag set before the search panel is hidden.
        PopulateTransactions(True)
        pnlSearch.Visible = False
    End Sub

    Private Sub Button80_Click(sender As Object, e As EventArgs) Handles btnReservations.Click
        Using frmRes As New frmReservations
            frmRes.formMain = Me
            frmRes.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' The panel and tmrOrderFunc are shown or hidden together. On opening, btnInfo's tag is set to
    ''' pink or orange according to showInfo and the theme is reapplied so the color takes effect.
    ''' </summary>
    Private Sub Button81_Click(sender As Object, e As EventArgs) Handles btnOrderFunctions.Click
        If Not pnlOrderFuncs.Visible Then
            pnlOrderFuncs.Visible = True
            tmrOrderFunc.Enabled = True

            If showInfo Then
                btnInfo.Tag = "btnColorPink"
            Else
                btnInfo.Tag = "btnColorOrange"
            End If

            My.Forms.frmLogin.applyButtonTheme(btnInfo)
        Else
            pnlOrderFuncs.Visible = False
            tmrOrderFunc.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Returns the cart to its normal size: top at y 96 and 493 high, so it ends at y 589. It also
    ''' stops the finish flash and clears any multi-item selection.
    ''' </summary>
    Public Sub pnlCartReset()
        pnlOptions.Visible = False
        tmrFinishFlash.Enabled = False

        pnlCart.BringToFront()
        Me.itemSelectionMethod = "Single"
        UniqueIDList.Clear()
        showAll = False
        Me.pnlCart.Location = New System.Drawing.Point(660, 96)
        Me.pnlCart.Size = New System.Drawing.Size(361, 493)

    End Sub

    ''' <summary>
    ''' Enlarges the cart to run from y 3 to y 765 (3 + 762). It clears the selection and sets the
    ''' multi-select button back to orange.
    ''' </summary>
    Private Sub pnlCartExpand()
        tmrFinishFlash.Enabled = True
        pnlCart.BringToFront()
        showAll = True
        UniqueIDList.Clear()
        Me.itemSelectionMethod = "Single"
        btnSelectMultiple.Tag = "btnColorOrange"
        My.Forms.frmLogin.applyButtonTheme(btnSelectMultiple)
        Me.pnlCart.Location = New System.Drawing.Point(660, 3)
        Me.pnlCart.Size = New System.Drawing.Size(361, 762)
    End Sub

    ''' <summary>
    ''' Returns all columns of the first row as an array, or Nothing when there is no row or any
    ''' error occurs. Extra rows are never read.
    ''' </summary>
    Private Function SelectFirstRow(ByVal commandText As String, ByVal ParamArray parameters As SqlParameter()) As Object()
        Dim values As Object() = Nothing
        Try
            Using connection As New SqlConnection(myConnString)
                connection.Open()
                Using command As New SqlCommand(commandText, connection)
                    command.Parameters.AddRange(parameters)
                    Using reader As SqlDataReader = command.ExecuteReader()
                        If reader.Read() Then
                            values = New Object(reader.FieldCount - 1) {}
                            reader.GetValues(values)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, commandText)
        End Try
        Return values
    End Function

    ''' <summary>
    ''' Runs a statement and discards the affected-row count. Errors are only logged, so callers
    ''' cannot tell whether the update happened.
    ''' </summary>
    Private Sub ExecuteParameterized(ByVal commandText As String, ByVal ParamArray parameters As SqlParameter())
        Try
            Using connection As New SqlConnection(myConnString)
                connection.Open()
                Using command As New SqlCommand(commandText, connection)
                    command.Parameters.AddRange(parameters)
                    command.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, commandText)
        End Try
    End Sub

    ''' <summary>
    ''' Returns amount plus tip for the transaction, treating a null column as 0 and a missing row
    ''' as 0 overall. For example, amount 18.50 with a null tip gives 18.50.
    ''' </summary>
    Private Function SelectCreditTotal(ByVal creditTransID As String) As Decimal
        SQL = "SELECT amount, tip FROM orders_credit WHERE trans_id = @trans_id"
        Dim row As Object() = SelectFirstRow(SQL, VarCharParameter("@trans_id", creditTransID))
        If row Is Nothing Then
            Return 0
        End If
        Dim amount As Decimal = If(IsDBNull(row(0)), 0D, Convert.ToDecimal(row(0)))
        Dim tip As Decimal = If(IsDBNull(row(1)), 0D, Convert.ToDecimal(row(1)))
        Return amount + tip
    End Function

    ''' <summary>
    ''' Marks the credit row with approved 'V'. Like SelectCreditTotal, it overwrites the form-level
    ''' SQL field.
    ''' </summary>
    Private Sub SetCreditVoided(ByVal creditTransID As String)
        SQL = "UPDATE orders_credit SET approved = 'V' WHERE trans_id = @trans_id"
        ExecuteParameterized(SQL, VarCharParameter("@trans_id", creditTransID))
    End Sub

End Class
