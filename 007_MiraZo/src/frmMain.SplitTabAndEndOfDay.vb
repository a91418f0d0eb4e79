Imports System.Data.SqlClient
Imports System.String
Imports System.IO
Imports System.Xml
Imports DPFPShared
Imports DPFPVerification
Imports DPFPEnrollment
Imports DPFPImaging
Imports DPFPDevNET
Imports MELRATRA

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Splits the selected bar tab into tickets. The lowest-numbered unpaid ticket of the tab's
    ''' order becomes bigTicket, and up to three other tickets fill ticket2, ticket3 and ticket4.
    ''' Any slot left empty gets a new number past the order's highest ticket. Example: the order
    ''' has ticket 1 unpaid and ticket 2 paid, so bigTicket = 1 and ticket2 = 2; ticket3 is still 0,
    ''' so it becomes MAX(2)+1 = 3 and ticket4 becomes 4.
    ''' </summary>
    Private Sub Button263_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSplitTab.Click
        If dgvTabs.SelectedRows.Count > 0 Then

            ' Column 0 of the selected tab row holds the tab id, which is used both for tabID and
            ' for the order lookup below.
            tabID = dgvTabs.SelectedRows(0).Cells(0).Value
            SQL = "SELECT order_id FROM orders_tabs WHERE tab_id = '" & dgvTabs.SelectedRows(0).Cells(0).Value & "'"

            orderID = Query.SelectInteger(SQL, 0)
            method = "B"
            ' Ticket rows are refreshed for this order before they are read, so the ticket queries
            ' below see the order's current tickets.
            Cart.UpdateTickets(orderID)

            ' Ordering by ticket with TOP 1 picks the smallest unpaid ticket number as the main
            ' ticket.
            SQL = "SELECT TOP 1 ticket FROM orders_tickets WHERE paid = 'N' AND order_id = " & orderID & " ORDER BY ticket "

            bigTicket = Query.SelectInteger(SQL, 0)

            ticket2 = 0
            ticket3 = 0
            ticket4 = 0

            Dim x As Integer = 0

            ' Sorting by paid puts 'N' before 'Y', so unpaid tickets fill the slots first, then
            ' paid ones, each group ascending by number. TOP 3 matches the three secondary slots,
            ' and bigTicket is left out so it never appears twice.
            SQL = "SELECT TOP 3 ticket FROM orders_tickets WHERE order_id = " & orderID & " AND ticket <> " & bigTicket & " ORDER BY paid, ticket"

            Try
                myConn = New SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myReader = myCommand.ExecuteReader()
                ' x counts the rows read, so the first row goes to ticket2, the second to ticket3
                ' and the third to ticket4.
                While (myReader.Read())

                    x += 1

                    If x = 1 Then
                        ticket2 = myReader.GetValue(0)
                    ElseIf x = 2 Then
                        ticket3 = myReader.GetValue(0)
                    ElseIf x = 3 Then
                        ticket4 = myReader.GetValue(0)
                    End If

                End While
                myReader.Close()
                myCommand.Dispose()
                myConn.Close()
            Catch ex As Exception
                ' On a failure the SQL text is logged and any slots not yet read stay 0, so the
                ' fallback steps below still give them new numbers.
                ErrorLog.AppEventLog(ex, SQL)
            Finally
                ' The connection is disposed in Finally whether the read worked or not.
                myConn.Dispose()
            End Try

            ' No other ticket exists, so three new numbers follow the current maximum. Example:
            ' MAX = 1 gives 2, 3 and 4.
            If ticket2 = 0 Then
                SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
                ticket2 = Query.SelectInteger(SQL, 0) + 1
                ticket3 = ticket2 + 1
                ticket4 = ticket2 + 2
            End If

            ' Only one other ticket was found, so the two remaining slots continue after the
            ' maximum. Example: tickets 1 and 5 give ticket2 = 5, then ticket3 = 6 and ticket4 =
            ' 7.
            If ticket3 = 0 Then
                SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
                ticket3 = Query.SelectInteger(SQL, 0) + 1
                ticket4 = ticket3 + 1
            End If

            ' Two other tickets were found, so only the last slot needs a new number past the
            ' maximum.
            If ticket4 = 0 Then
                SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
                ticket4 = Query.SelectInteger(SQL, 0) + 1
            End If

            ' PopulateTickets is called only after all four ticket fields are set, so the ticket
            ' panel is filled from them before it is shown.
            PopulateTickets()

            pnlBarTabs.Visible = False
            pnlTickets.Visible = True

        End If

    End Sub


    ''' <summary>
    ''' Opens the customer info panel with blank address fields and sets newAddress, so the entry
    ''' that follows is handled as a new address rather than an edit.
    ''' </summary>
    Private Sub Button147_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button147.Click
        pnlCustInfo.Visible = True
        pnlAddressShow.Visible = False
        newAddress = True

        txtInfoAdd1.Text = ""
        txtInfoAdd2.Text = ""
        txtInfoCity.Text = ""
        txtInfoNotes.Text = ""
        txtInfoZipcode.Text = ""


    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns Object. When the smart_map setting is anything
    ''' other than "Y", it returns "Y" at once without any lookup. Otherwise it reads the stored
    ''' address, sends its parts to the address web service and returns the value of the fourth XML
    ''' node read from the reply.
    ''' </summary>
    Private Function CheckAddress(ByVal addressID As Integer)

        If Not Query.GetSetting("smart_map", "settings_pos", False, "") = "Y" Then

            Return "Y"

        End If

        Dim xAddress1 As String
        Dim xAddress2 As String
        Dim xCity As String
        Dim xState As String
        Dim xZipcode As String

        ' address1 and address2 are stored encrypted and are decrypted inside the query itself.
        ' City, state and zipcode are read as plain columns.
        SQL = "SELECT TOP 1 CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) AS address1, " &
        "CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)) AS address2, " &
        "city, state, zipcode " &
        "FROM customers_addresses WHERE address_id = '" & addressID & "' "

        Dim restaurant_id As Integer = Query.GetSetting("restaurant_id", "settings_pos", False, "")

        Try
            conn = New SqlConnection(myConnString)
            conn.Open()
            myCommand = New SqlCommand(SQL, conn)
            myReader = myCommand.ExecuteReader()
            ' With TOP 1 at most one row comes back. If no row matches, the x variables stay
            ' Nothing and the request below is built with empty parts.
            While myReader.Read
                xAddress1 = myReader.GetString(0)
                xAddress2 = myReader.GetString(1)
                xCity = myReader.GetString(2)
                xState = myReader.GetString(3)
                xZipcode = myReader.GetString(4)
            End While
            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()
        Catch exp As SqlException
            ' Give a notification message box.
            Dim forms1 As New frmDialog("An error has occured with the database connection." & vbCrLf & "Error: " & exp.Message)
            ' Show is not modal, so after a database error the method goes on to the web lookup
            ' with whatever values were read.
            forms1.Show()
            conn.Dispose()
        End Try

        Dim accesskey As String = Query.GetSetting("accessKey", "settings_pos", False, "")

        Dim address1 As String

        Try
            ' XmlTextReader fetches the reply straight from the URL. The address parts,
            ' restaurant_id and the accessKey setting are sent as query parameters.
            Dim xmlreader As New XmlTextReader("http://address-service.example/address/?address1=" & xAddress1 &
                                               "&city=" & xCity &
                                               "&state=" & xState &
                                               "&zipcode=" & xZipcode &
                                               "&restaurant_id=" & restaurant_id &
                                               "&accesskey=" & accesskey)
            ' With DTD processing prohibited, a reply that carries a DTD raises an error, which is
            ' caught below. Keeping only significant whitespace leaves formatting-only whitespace
            ' out of the node count that i keeps.
            xmlreader.DtdProcessing = DtdProcessing.Prohibit
            xmlreader.WhitespaceHandling = WhitespaceHandling.Significant

            Dim i As Integer = 0

            While (xmlreader.Read())

                ' i counts nodes in the order they are read, and only the node at index 3 is kept.
                ' For a reply shaped as an XML declaration, then a root element, then an inner
                ' element holding text, that node is the text.
                If i = 3 Then

                    address1 = xmlreader.Value

                End If
                i += 1
            End While

        Catch ex As Exception
            ' This error dialog is also not modal, and address1 keeps whatever it held when the
            ' error occurred.
            Dim forms As New frmDialog("Error: " & ex.Message)
            forms.Show()
        End Try

        ' If the reply never reached a fourth node, or the request failed before it, Nothing is
        ' returned.
        Return address1

    End Function
    ''' <summary>
    ''' Sets the quantity of every selected cart line from one number pad entry. A number that is
    ''' lower than the current quantity of any selected line first needs the remove_item password.
    ''' </summary>
    Private Sub Button279_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuantity.Click
        txtQty.Text = ""
        Dim xformNumPad As New frmNumPad("Enter Amount", True, False)
        xformNumPad.textBox = txtQty
        Try
            xformNumPad.ShowDialog()
        Finally
            xformNumPad.Dispose()
        End Try
        ' CDec turns the entry into its decimal form before it is reused, so "007" becomes "7".
        If IsNumeric(txtQty.Text) Then txtQty.Text = CDec(txtQty.Text)

        Dim showpassword As Boolean = False
        ' UniqueIDList holds the selected cart lines. Example: one line has quantity 3 and the new
        ' value is 2, so the password is required.
        For Each uniqueID As Integer In UniqueIDList
            SQL = "SELECT quantity FROM pending_order WHERE unique_id = " & uniqueID
            ' AndAlso stops CDbl from running on text that is not numeric.
            If IsNumeric(txtQty.Text) AndAlso CDbl(txtQty.Text) < Query.SelectInteger(SQL, 0) Then
                showpassword = True
            End If
        Next

        If showpassword = True Then
            Dim xformPass As New frmPassword("Remove Quantity?", 0, "", "remove_item", True, "")
            xformPass.formMain = Me
            xformPass.formLogin = formLogin
            Try
                ' Cancelling the password leaves all quantities unchanged and also skips the cart
                ' refresh below.
                If xformPass.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            Finally
                xformPass.Dispose()
            End Try
        End If

        If IsNumeric(txtQty.Text) Then
            For Each uniqueID As Integer In UniqueIDList
                ' The same quantity is written to every selected line.
                SQL = "UPDATE pending_order SET quantity = '" & txtQty.Text & "' WHERE unique_id = '" & uniqueID & "'"
                Query.NonQuery(SQL)
            Next
        Else
            ' Empty or non-numeric text, for example when the pad is closed without an entry, only
            ' shows this message. The refresh below still runs.
            Dim xformDialog As New frmDialog("Quantity must be a valid number.")
            Try
                xformDialog.ShowDialog()
            Finally
                xformDialog.Dispose()
            End Try
        End If

        ShowItems(dgvCart, orderID, False, False)
        PopulateCategory()
        ' After the refresh a new uniqueID is taken for this terminal, so the next item added gets
        ' a fresh id.
        uniqueID = Order.GetUniqueID(My.Settings.terminal)
        pnlSubItemPages.Visible = False
        PopulateMenu(lastCatID)
        pnlCartReset()


    End Sub

    ''' <summary>
    ''' Runs the end-of-day sequence. It asks for an optional password, warns about employees still
    ''' clocked in and checks for open tables and pending orders, stopping if eod_open is "N". It
    ''' then shows the end-of-day form, can clock everyone out and can batch credit. If batching
    ''' fails it stops there; otherwise it schedules the backup and closes the main form or forms.
    ''' </summary>
    Private Sub EndOfDay()
        If Query.GetSetting("override_end_of_day", "settings_pos", False, "") = "Y" Then
            Dim xformPass As New frmPassword("Perform end of day." & vbCrLf & "** Closes all open tills. **", 0, "Main", "end_of_day", True, "")
            xformPass.formLogin = formLogin
            xformPass.formMain = Me
            Try
                If xformPass.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            Finally
                xformPass.Dispose()
            End Try
        End If


        'validate Time Card
        Dim count As Integer = 0
        Dim name As String = ""

        ' OUTER APPLY takes each active employee's latest punch before now. COALESCE counts an
        ' employee with no punch as 'O', so only employees whose last punch is 'I' are listed.
        SQL = "SELECT emp.employee_id, COALESCE(emp_clock.type, 'O') AS type, " &
              "CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',emp.fname)) + ' ' + CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',emp.lname)) AS name " &
              "FROM employees AS emp " &
              "OUTER APPLY ( " &
              "SELECT TOP 1 type " &
              "FROM employees_clock " &
              "WHERE employee_id = emp.employee_id and datetime_punch < CURRENT_TIMESTAMP " &
              "ORDER BY datetime_punch DESC " &
              ") AS emp_clock " &
              "WHERE emp.active = 'Y' AND type = 'I'"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            While (myReader.Read())
                ' The names are joined with ", " between them, for example "A, B, C".
                If count > 0 Then
                    name = name & ", "
                End If
                name = name & myReader.GetString(2)
                count += 1
            End While
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, "")
            myConn.Dispose()
        End Try

        If Not name = "" Then
            ' Any answer other than Yes, including closing the dialog, stops the end of day.
            Dim xformConfirm As New frmConfirm("The following employees are still clocked in: " & name & ".  Continue with end of day?", False, "", "")
            Try
                If xformConfirm.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
            Finally
                xformConfirm.Dispose()
            End Try
        End If

        ' message gets one line for each category that has a nonzero count.
        Dim message As String = ""

        'tables
        SQL = "SELECT COUNT(*) AS number FROM tables_info WHERE status <> 0"
        ' The count decides the wording. Example: 1 gives "There is 1 table open." and 3 gives
        ' "There are 3 tables open."
        If Query.SelectInteger(SQL, 0) > 0 Then
            If Query.SelectInteger(SQL, 0) = 1 Then
                message = message & "There is " & Query.SelectInteger(SQL, 0) & " table open." & vbCrLf
            Else
                message = message & "There are " & Query.SelectInteger(SQL, 0) & " tables open." & vbCrLf
            End If
        End If

        'delivery orders
        SQL = "SELECT COUNT(*) AS number FROM orders_pending WHERE (status = 'P' OR status = 'W') AND method = 'V' AND ready_date < " & Microsoft.VisualBasic.Format(Now.AddHours(2), "yyyyMMddHHmmss")
        ' ready_date is compared with a yyyyMMddHHmmss value two hours ahead. At 18:00 this counts
        ' delivery orders that are due before 20:00 that day.
        If Query.SelectInteger(SQL, 0) > 0 Then
            If Query.SelectInteger(SQL, 0) = 1 Then
                message = message & "There is " & Query.SelectInteger(SQL, 0) & " pending delivery order." & vbCrLf
            Else
                message = message & "There are " & Query.SelectInteger(SQL, 0) & " pending delivery orders." & vbCrLf
            End If
        End If

        'takeout orders
        SQL = "SELECT COUNT(*) AS number FROM orders_pending WHERE picked_up = 'N' AND (status = 'P' OR status = 'C') AND method = 'T' AND ready_date < " & Microsoft.VisualBasic.Format(Now.AddHours(1), "yyyyMMddHHmmss")
        ' Takeout orders not yet picked up count if they are ready within the next hour.
        If Query.SelectInteger(SQL, 0) > 0 Then
            If Query.SelectInteger(SQL, 0) = 1 Then
                message = message & "There is " & Query.SelectInteger(SQL, 0) & " pending takeout order." & vbCrLf
            Else
                message = message & "There are " & Query.SelectInteger(SQL, 0) & " pending takeout orders." & vbCrLf
            End If
        End If

        'inhouse orders
        SQL = "SELECT COUNT(*) AS number FROM orders_pending WHERE status = 'P' AND method = 'D' AND ready_date < " & Microsoft.VisualBasic.Format(Now.AddHours(1), "yyyyMMddHHmmss")
        ' Pending dine in orders use the same one-hour window.
        If Query.SelectInteger(SQL, 0) > 0 Then
            If Query.SelectInteger(SQL, 0) = 1 Then
                message = message & "There is " & Query.SelectInteger(SQL, 0) & " pending dine in order." & vbCrLf
            Else
                message = message & "There are " & Query.SelectInteger(SQL, 0) & " pending dine in orders." & vbCrLf
            End If
        End If

        ' The day is blocked only when something is open and eod_open is exactly "N". With any
        ' other value the day ends anyway and message is never shown.
        If Not message = "" And Query.GetSetting("eod_open", "settings_pos", False, "") = "N" Then

            Dim xformDialog As New frmDialog("End of Day can not be performed:" & vbCrLf & message)
            Try
                xformDialog.ShowDialog()
            Finally
                xformDialog.Dispose()
            End Try

            Exit Sub

        End If

        ' The dialog's result is not checked, so the steps below run however the end-of-day form
        ' is closed.
        Dim xformEod As New frmEndofDay(managerID)
        xformEod.formMain = Me
        xformEod.ShowDialog()

        If Query.GetSetting("eod_clock", "settings_pos", False, "") = "Y" Then
            Dim xformConfirm As New frmConfirm("Clock out all employees?", False, "", "")

            Try
                If xformConfirm.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                    ' For each active employee, the latest punch by timestamp is checked. An
                    ' employee still on 'I' gets an 'O' punch and has their overtime rows deleted.
                    SQL = "SELECT employee_id FROM employees WHERE active = 'Y'"
                    Try
                        myConn = New SqlConnection(myConnString)
                        myConn.Open()
                        myCommand = New SqlCommand(SQL, myConn)
                        myReader = myCommand.ExecuteReader()
                        While (myReader.Read())
                            SQL = "SELECT TOP 1 type FROM employees_clock WHERE employee_id = '" & myReader.GetValue(0) & "' ORDER BY timestamp DESC "
                            If Query.SelectString(SQL, 0) = "I" Then
                                ' timestamp comes from the local clock through
                                ' Time.returnTimeStamp, while datetime_punch uses the database
                                ' server's CURRENT_TIMESTAMP.
                                SQL = "INSERT INTO employees_clock (employee_id, timestamp, type, datetime_punch) VALUES ('" & myReader.GetValue(0) & "'," & Time.returnTimeStamp(Now) & ",'O', CURRENT_TIMESTAMP)"
                                Query.NonQuery(SQL)
                                SQL = "DELETE FROM employees_overtime WHERE employee_id = " & myReader.GetValue(0)
                                Query.NonQuery(SQL)
                            End If
                        End While
                        myReader.Close()
                        myCommand.Dispose()
                        myConn.Close()
                        myConn.Dispose()
                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, "")
                        myConn.Dispose()
                    End Try
                End If
            Finally
                xformConfirm.Dispose()
            End Try
        End If

        If Query.GetSetting("credit", "settings_pos", False, "") = "Y" Then

            ' If Batch returns False, the end of day stops here, before the backup and before the
            ' form closes, so the main screen stays open.
            If Batch(True) = False Then
                Exit Sub
            End If

        End If

        Try
            ' The backup timer on the login form starts only when a backup location is set. A
            ' failure here is logged and does not stop the end of day.
            If Query.GetSetting("backup_enabled", "settings_backup", False, "") = "Y" Then
                If Not Query.GetSetting("backup_location", "settings_backup", False, "") = "" Then
                    formLogin.tmrBackup.Enabled = True
                Else
                    Dim forms As New frmDialog("Backup location is not set.  Please setup backups from the control panel of your primary terminal.")
                    Try
                        forms.ShowDialog()
                    Finally
                        forms.Dispose()
                    End Try
                End If
            End If
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, "")
        End Try

        ' The sign-off timer is turned off before the form is closed, so it does not fire on a
        ' closing form.
        tmrSignOff.Enabled = False

        ' With dual drive-thru, both main forms held by formLogin are closed; otherwise only this
        ' form is.
        If My.Settings.dual_drive_thru = True Then
            formLogin.mainForm.Hide()
            formLogin.mainForm.Close()
            formLogin.mainForm.Dispose()

            formLogin.mainForm2.Hide()
            formLogin.mainForm2.Close()
            formLogin.mainForm2.Dispose()

        Else
            Me.Hide()
            Me.Close()
            Me.Dispose()
        End If

    End Sub
    Private Sub Button280_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEOD.Click

        EndOfDay()

    End Sub

    ''' <summary>
    ''' Returns True when there is no credit path, when nothing is waiting to batch, or when
    ''' frmBatch ends with OK. The confirm prompt is asked unless this is end of day with auto_batch
    ''' not "Y". The password is asked when override_batch is "Y", or at end of day with auto_batch
    ''' "N". Example: eod True with auto_batch "N" skips the confirm but needs the password.
    ''' </summary>
    Private Function Batch(Optional ByVal eod As Boolean = False) As Boolean

        If eod = False Or Query.GetSetting("auto_batch", "settings_pos", False, "") = "Y" Then

            Dim xformConfirm As New frmConfirm("Would you like to batch/settle the credit transactions?" & vbCrLf & "Please verify that all tips have been added to credit transactions before doing so.", False, "", "")
            Try
                If xformConfirm.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                    ' Assigning to the function name sets the return value before Exit Function.
                    Batch = False
                    Exit Function
                End If
            Finally
                xformConfirm.Dispose()
            End Try

        End If


        If Query.GetSetting("override_batch", "settings_pos", False, "") = "Y" Or (eod = True And Query.GetSetting("auto_batch", "settings_pos", False, "") = "N") Then

            Dim xformPass As New frmPassword("Batch Credit Transactions", 0, "Main", "batch", True, "")
            xformPass.formLogin = formLogin
            xformPass.formMain = Me
            Try
                If xformPass.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Batch = False
                    Exit Function
                End If
            Finally
                xformPass.Dispose()
            End Try

        End If

        ' With no credit software path set, True is returned, so the end of day carries on without
        ' batching.
        If My.Settings.pccharge_path = "" Then
            Dim xformMan As New frmDialog("No path to credit software is setup.")
            Try
                xformMan.ShowDialog()
            Finally
                xformMan.Dispose()
            End Try

            Batch = True

        Else

            ' Only credit rows with batched = 'N' count; if there are none, True is returned.
            SQL = "SELECT COUNT(*) FROM orders_credit WHERE batched = 'N'"
            If Query.SelectInteger(SQL, 0) = 0 Then

                Dim xformMan As New frmDialog("There are no transactions waiting to batch.")
                Try
                    xformMan.ShowDialog()
                Finally
                    xformMan.Dispose()
                End Try

                Batch = True

            Else

                Dim forms As New frmBatch
                Try
                    ' Returning inside Try still runs Finally, so the batch form is disposed on
                    ' both outcomes.
                    If forms.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Return True
                    Else
                        Return False
                    End If
                Finally
                    forms.Dispose()
                End Try

            End If

        End If

    End Function


    ''' <summary>
    ''' Opens fingerprint enrollment for employees, behind a password only when
    ''' override_add_fingerprint is "Y".
    ''' </summary>
    Private Sub Button282_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinger.Click

        If Query.GetSetting("override_add_fingerprint", "settings_pos", False, "") = "Y" Then
            Dim xformPass As New frmPassword("Add a finger print.", 0, "Main", "add_fingerprint", True, "")
            xformPass.formMain = Me
            xformPass.formLogin = formLogin
            Try
                If xformPass.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            Finally
                xformPass.Dispose()
            End Try
        End If


        Dim forms As New frmFingerPrint_Employees
        forms.formMain = Me
        forms.formLogin = formLogin
        Try
            forms.ShowDialog()
        Finally
            forms.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Shared Click handler for many text boxes. sender is the box that was clicked, and the modal
    ''' keyboard edits that box in place.
    ''' </summary>
    Friend Sub txtEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInfoFName.Click, txtInfoLName.Click, txtAdd1.Click, txtAdd2.Click, txtCity.Click, txtAddressNotes.Click, txtAddFName.Click, txtAddLName.Click, txtSearchFName.Click, txtLastName.Click, txtSearchLName.Click, txtName.Click, txtReason.Click, txtInfoNotes.Click, txtInfoCity.Click, txtInfoAdd1.Click, txtInfoAdd2.Click
        If My.Settings.onscreen_keyboard = True Then
            Dim xformKeyboard As New frmKeyboard
            xformKeyboard.textBox = sender
            Try
                xformKeyboard.ShowDialog()
            Finally
                xformKeyboard.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as txtEnter, but for numeric fields, using the number pad instead.
    ''' </summary>
    Friend Sub txtEnterNum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZipcode.Click, txtExpDate.Click, txtPhone.Click, txtSearchInvoice.Click, txtCard.Click, txtInfoZipcode.Click, txtInfoPhone.Click
        If My.Settings.onscreen_keyboard = True Then
            Dim xformNum As New frmNumPad("", False, False)
            xformNum.textBox = sender
            Try
                xformNum.ShowDialog()
            Finally
                xformNum.Dispose()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Opens the menu editor, behind a password only when override_menu is "Y".
    ''' </summary>
    Private Sub Button284_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click

        If Query.GetSetting("override_menu", "settings_pos", False, "") = "Y" Then
            Dim xformPass As New frmPassword("Edit Menu", 0, "Main", "menu", True, "")
            xformPass.formMain = Me
            xformPass.formLogin = formLogin
            Try
                If xformPass.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            Finally
                xformPass.Dispose()
            End Try
        End If

        Dim forms As New frmMenu
        Try
            forms.ShowDialog()
        Finally
            forms.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Finishes the options for the current item. CheckRequired returns an empty string when
    ''' nothing is missing; any other text is shown and the item stays open. On success lastUnique
    ''' keeps the finished item's id and a new uniqueID is taken for the next item.
    ''' </summary>
    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        showInfo = False
        showAllItems = False

        Dim error_message As String = CheckRequired(False)
        If Not error_message = "" Then
            Dim xformDialog As New frmDialog(error_message)
            Try
                xformDialog.ShowDialog()
            Finally
                xformDialog.Dispose()
            End Try
        Else
            gotoBar = False
            optionShow = False
            pnlCartReset()
            pnlOptions.Visible = False
            lastUnique = uniqueID
            uniqueID = Order.GetUniqueID(My.Settings.terminal)
            modifierType = ""
            modifierPizza = ""
        End If
    End Sub


    ''' <summary>
    ''' The cart panel is reset before scanning, and the cart is reloaded afterwards so it shows
    ''' whatever frmScan added to the order.
    ''' </summary>
    Private Sub Button92_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScan.Click
        pnlCartReset()
        Dim forms As New frmScan(orderID)
        Try
            forms.ShowDialog()
        Finally
            forms.Dispose()
        End Try
        ShowItems(dgvCart, orderID, False, False)

    End Sub


End Class
