' Handles the main form's order-screen buttons: sending an order to the kitchen with the
' for-here/to-go prompts, switching tax exemption on or off, VIP card lookup and enrolment,
' offline credit, delivery map directions and card pre-authorisation. The handlers share the
' form's fields orderID, method, customerID, addressID and the SQL string, and most of them also
' write orders_pending. That row is created through Order.CreatePending before any update that
' needs it. The three helpers at the top run parameterised commands on a new connection for each
' call. Errors are written to ErrorLog and are not rethrown. AuthCard fills troutID, last4 and
' cardholder_name and then records them in orders_credit_auth.
Imports System.Data
Imports System.Data.SqlClient

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Payment Form

    Private Sub ExecuteNonQueryWithParameters(ByVal commandText As String, ByVal ParamArray parameters() As SqlParameter)
        ' Opens a new connection for this one command. Any exception is logged with the command
        ' text and then swallowed, so the caller cannot tell whether the statement ran.
        Try
            Using cn As New SqlConnection(myConnString)
                cn.Open()
                Using cmd As New SqlCommand(commandText, cn)
                    cmd.Parameters.AddRange(parameters)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, commandText)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row as an Integer. It returns 0 when there is no row,
    ''' when the value is NULL, when CInt cannot convert it, or when any other exception occurs, so
    ''' 0 cannot be told apart from a stored zero.
    ''' </summary>
    Private Function SelectIntegerWithParameters(ByVal commandText As String, ByVal ParamArray parameters() As SqlParameter) As Integer
        Try
            Using cn As New SqlConnection(myConnString)
                cn.Open()
                Using cmd As New SqlCommand(commandText, cn)
                    cmd.Parameters.AddRange(parameters)
                    Dim result As Object = cmd.ExecuteScalar()
                    If result Is Nothing OrElse IsDBNull(result) Then Return 0
                    Return CInt(result)
                End Using
            End Using
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, commandText)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' A Nothing value is sent as an empty string, so the column receives '' and never NULL.
    ''' </summary>
    Private Function VarCharParameter(ByVal name As String, ByVal value As String) As SqlParameter
        Dim p As New SqlParameter(name, SqlDbType.VarChar)
        p.Value = If(value, "")
        Return p
    End Function

    ''' <summary>
    ''' CheckRequired(False) returns the text of any missing fields; if that text is not empty, the
    ''' order is not sent and only the message is shown.
    ''' </summary>
    Private Sub Button71_Click_1(sender As System.Object, e As System.EventArgs) Handles btnSendDT.Click
        Dim missing As String = CheckRequired(False)
        If missing <> "" Then
            Using frmErr As New frmDialog(missing)
                frmErr.ShowDialog()
            End Using
            Exit Sub
        End If

        '*** Send to Kitchen Order ***
        showInfo = False

        ' Flags every line of the order with remove = 'Y'. Because Or does not short-circuit, the
        ' override_remove_item setting is read even when the local setting is already True.
        If My.Settings.remove_override = True Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "I" Then
            SQL = "UPDATE pending_order SET remove = 'Y' WHERE id = '" & orderID & "'"
            Query.NonQuery(SQL)
        End If

        '*** DELIVERY ORDER ***
        If method = "U" Then
            ' Method "U" goes straight to the kitchen with no for-here/to-go prompt, and it is the
            ' only path here that resets the cart.
            SendKitchen(CInt(orderID), "")
            pnlCartReset()
            If Query.GetSetting("kitchen_popup", "settings_pos", False, "") = "Y" Then
                Using frmKit As New frmDialog("The order has been sent to the kitchen.")
                    frmKit.ShowDialog()
                End Using
            End If
            btnSendDT.Tag = "btnColorPink"
            frmLogin.applyButtonTheme(btnSendDT)
            tmrSent.Enabled = True
        Else
            ' A blank method is settled by the prompt: Yes gives "F", No gives "G", and any other
            ' result, such as closing the dialog, leaves without sending.
            If method = "" Then
                Using frmconfirm1 As New frmConfirm("For Here or To Go?", False, "For Here", "To Go")
                    If frmconfirm1.ShowDialog = Windows.Forms.DialogResult.Yes Then
                        method = "F"
                    ElseIf frmconfirm1.DialogResult = Windows.Forms.DialogResult.No Then
                        method = "G"
                    Else
                        Exit Sub
                    End If
                End Using
            End If

            ' Three cases: with no pending row, the row is created and a number is asked for; with
            ' a row whose order_num is blank, only the number is asked for; with a row that
            ' already has a number, that number is kept. Cancelling either prompt exits before
            ' SendKitchen, but a row created in the first case stays.
            If method = "F" And Query.GetSetting("for_here_number", "settings_pos", False, "") = "Y" Then
                'Request an order number
                txtOrderNum.Text = ""

                ' NumRows returning 0 means no orders_pending row exists yet for this order.
                SQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
                If Query.NumRows(SQL) = 0 Then
                    Order.CreatePending(CInt(orderID), method, "N", My.Settings.terminal, customerID, addressID)
                    Using form As New frmOrderNumSeq With {.textBox = txtOrderNum}
                        If form.ShowDialog <> Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        End If
                    End Using

                    ' frmOrderNumSeq writes the chosen number into txtOrderNum through its textBox
                    ' property, and that text is stored here as a parameter.
                    SQL = "UPDATE orders_pending SET order_num = @order_num WHERE id = " & orderID
                    ExecuteNonQueryWithParameters(SQL, VarCharParameter("@order_num", txtOrderNum.Text))
                ElseIf Query.SelectString(SQL, 0) = "" Then
                    Using form As New frmOrderNumSeq With {.textBox = txtOrderNum}
                        If form.ShowDialog <> Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        End If
                    End Using

                    SQL = "UPDATE orders_pending SET order_num = @order_num WHERE id = " & orderID
                    ExecuteNonQueryWithParameters(SQL, VarCharParameter("@order_num", txtOrderNum.Text))
                End If
            End If

            ' Runs only for a to-go order whose customerID is 0 or 1 with togo_name on. And does
            ' not short-circuit, so the setting is read in every case.
            If method = "G" And (customerID = 1 Or customerID = 0) And Query.GetSetting("togo_name", "settings_pos", False, "") = "Y" Then
                'Request a name
                SQL = "SELECT null FROM orders_pending WHERE id = " & orderID
                ' The pending row must exist before the customer_id update further down can match
                ' it.
                If Query.NumRows(SQL) = 0 Then Order.CreatePending(CInt(orderID), method, "N", My.Settings.terminal, customerID, addressID)

                ' frmInput fills txtAddFName, and that text becomes the encrypted fname of the new
                ' customer row.
                Using form As New frmInput("Enter Customer Name") With {.textBox = txtAddFName}
                    If form.ShowDialog <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End Using

                SQL = "INSERT INTO customers (fname, discard) VALUES (ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@fname),'Y'); SELECT CAST(SCOPE_IDENTITY() AS int)"
                ' The new customer's id is the one this insert generated, and it is linked to the
                ' pending order.
                customerID = SelectIntegerWithParameters(SQL, VarCharParameter("@fname", txtAddFName.Text))
                ' When the insert fails, the helper returns 0, so customerID and the order's
                ' customer_id both become 0.
                SQL = "UPDATE orders_pending SET customer_id = " & customerID & " WHERE id = " & orderID
                Query.NonQuery(SQL)
            ElseIf method = "G" And (customerID = 1 Or customerID = 0) And Query.GetSetting("togo_full", "settings_pos", False, "") = "Y" Then
                'Request a name
                Using frmErr As New frmDialog("You must enter a customer name to continue.")
                    ' This branch is reached only when togo_name is not "Y". It opens the customer
                    ' panel and exits without sending, so the order waits until a customer is
                    ' entered.
                    frmErr.ShowDialog()
                End Using

                CleanCustomer()
                pnlCustomer.Visible = True
                pnlCustomer.BringToFront()
                Exit Sub
            End If

            ' For-here, to-go and every other method except "U" arrive here. The cart is not reset
            ' on this path.
            SendKitchen(CInt(orderID), "")
            btnSendDT.Tag = "btnColorPink"
            frmLogin.applyButtonTheme(btnSendDT)
            tmrSent.Enabled = True
        End If

        ' Early exits above skip this refresh; only the two completed send paths reach it.
        ShowOrderInfo()
    End Sub

    ''' <summary>
    ''' Branches on the stored tax_exempt value: no row, "N" or "Y". Any other value, such as NULL,
    ''' does nothing. Each branch first needs frmPassword to return OK under the tax_exempt
    ''' permission.
    ''' </summary>
    Private Sub Button71_Click_2(sender As System.Object, e As System.EventArgs) Handles btnTaxExempt.Click
        SQL = "SELECT tax_exempt FROM orders_pending WHERE id = " & orderID
        If Query.NumRows(SQL) = 0 Then
            Order.CreatePending(CInt(orderID), method, "N", My.Settings.terminal, customerID, addressID)

            'Its tax exempt please
            Using frmform As New frmPassword("Make order tax exempt?", 0, "Main", "tax_exempt", True, "") With {.formMain = Me, .formLogin = formLogin}
                If frmform.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            End Using

            SQL = "UPDATE orders_pending SET tax_exempt = 'Y' WHERE id = " & orderID
            Query.NonQuery(SQL)

            ' Only open lines (status 'O') lose their tax code; lines with any other status keep
            ' theirs.
            SQL = "UPDATE pending_order SET taxcode = 0 WHERE id = " & orderID & " AND status = 'O'"
            Query.NonQuery(SQL)
        ElseIf Query.SelectString(SQL, 0) = "N" Then
            'Its tax exempt please
            Using frmform As New frmPassword("Make order tax exempt?", 0, "Main", "tax_exempt", True, "") With {.formMain = Me, .formLogin = formLogin}
                If frmform.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            End Using

            SQL = "UPDATE orders_pending SET tax_exempt = 'Y' WHERE id = " & orderID
            Query.NonQuery(SQL)

            SQL = "UPDATE pending_order SET taxcode = 0 WHERE id = " & orderID & " AND status = 'O'"
            Query.NonQuery(SQL)
        ElseIf Query.SelectString(SQL, 0) = "Y" Then
            'Remove tax exempt status from order
            Using frmform As New frmPassword("Remove tax exemption status from this order?", 0, "Main", "tax_exempt", True, "") With {.formMain = Me, .formLogin = formLogin}
                If frmform.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            End Using

            SQL = "UPDATE orders_pending SET tax_exempt = 'N' WHERE id = " & orderID
            Query.NonQuery(SQL)

            'Go through items and set taxable status.
            SQL = "SELECT unique_id, itemID FROM pending_order WHERE id = " & orderID & " AND status = 'O'"

            ' Recalculates each open line's taxcode from the taxable column of its menu item, one
            ' query and one update per line, while this reader stays open on its own connection.
            Try
                myConn = New SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myReader = myCommand.ExecuteReader()

                Do While myReader.Read()
                    ' SQL is assigned twice. The menu_items query string is read by
                    ' Query.SelectInteger while the second assignment's right side is evaluated,
                    ' before SQL is overwritten, so the two lines must stay in this order.
                    SQL = "SELECT taxable FROM menu_items WHERE item_id = " & myReader.GetValue(1)
                    SQL = "UPDATE pending_order SET taxcode = " & Query.SelectInteger(SQL, 0) & " WHERE unique_id = " & myReader.GetValue(0)
                    Query.NonQuery(SQL)
                Loop

                myReader.Close()
                myCommand.Dispose()
                myConn.Close()
                myConn.Dispose()
            Catch ex As Exception
                ' SQL holds whichever statement was assigned last, so that is the text logged. The
                ' restore below also returns to 0 any lines that were already updated before the
                ' failure.
                ErrorLog.AppEventLog(ex, SQL)
                myConn.Dispose()
                ' Put the order back to exempt so the flag and its open lines agree.
                SQL = "UPDATE orders_pending SET tax_exempt = 'Y' WHERE id = " & orderID
                Query.NonQuery(SQL)
                SQL = "UPDATE pending_order SET taxcode = 0 WHERE id = " & orderID & " AND status = 'O'"
                Query.NonQuery(SQL)
            End Try
        End If
    End Sub

    Private Sub tmrEdit_Tick(sender As System.Object, e As System.EventArgs) Handles tmrEdit.Tick

    End Sub

    ''' <summary>
    ''' The offline permission check comes first; the form shown then depends on the configured
    ''' credit processor.
    ''' </summary>
    Private Sub Button72_Click(sender As System.Object, e As System.EventArgs) Handles btnOffline.Click
        Using frmform As New frmPassword("Offline Credit Transactions", 0, "main", "offline", True, "") With {.formLogin = formLogin, .formMain = Me}
            If frmform.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        End Using

        If My.Settings.credit_processor = "OCPayment" Then
            Using form As New frmOfflineTrans
                form.ShowDialog()
            End Using
        Else
            Using form As New frmOffline
                form.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub btnChange_Click(sender As System.Object, e As System.EventArgs) Handles btnChange.Click
        ' Switches only between "T" and "V". Any other method is left as it is, and the button
        ' text names the method a further press would switch to.
        If method = "T" Then
            method = "V"
            btnChange.Text = "Change to Takeout"
        ElseIf method = "V" Then
            method = "T"
            btnChange.Text = "Change to Delivery"
        End If
    End Sub

    Private Sub Button72_Click_1(sender As System.Object, e As System.EventArgs) Handles btnVipCard.Click
        'If customer has VIP card, bring up the materials/points screen.
        'If customer does not have VIP card, ask if one should be added to the account.
        If Query.GetSetting("hosted_vip", "settings_vip", False, "") = "Y" Then
            'Hosted VIP
            If customerID < 4 Then
                ' Finally makes sure the order info is redrawn even if the swipe form throws.
                Using form As New frmVIPHosted_Swipe With {.formMain = Me}
                    Try
                        If form.ShowDialog = Windows.Forms.DialogResult.Abort Then
                            ' An Abort result sets addVIP and opens a cleared customer panel, so
                            ' the card can be attached to a new customer.
                            addVIP = True
                            CleanCustomer()
                            pnlCustomer.Visible = True
                            pnlCustomer.BringToFront()
                        End If
                    Finally
                        ShowOrderInfo()
                    End Try
                End Using
            Else
                ' A nonzero vip_customer_id means the customer is already enrolled. The query runs
                ' a second time to build mVIPCard, which replaces any earlier card object.
                SQL = "SELECT vip_customer_id FROM customers WHERE customer_id = " & customerID
                If Query.SelectInteger(SQL, 0) <> 0 Then
                    mVIPCard = New VIPCard(Query.SelectInteger(SQL, 0))

                    Using form As New frmVIPHosted(mVIPCard) With {.formMain = Me}
                        form.ShowDialog()
                    End Using
                Else
                    Using formSwipe As New frmVIPHosted_Swipe With {.formMain = Me}
                        'Check to see if card holder wants to be added.
                        If formSwipe.ShowDialog = Windows.Forms.DialogResult.Abort Then
                            addVIP = True
                            CleanCustomer()
                            pnlCustomer.Visible = True
                            pnlCustomer.BringToFront()
                        ElseIf formSwipe.DialogResult = Windows.Forms.DialogResult.Yes Then
                            ' Yes on the swipe form enrols the current customer through
                            ' frmVIPHosted_Add.
                            Using form As New frmVIPHosted_Add(customerID) With {.formMain = Me}
                                form.ShowDialog()
                            End Using
                        End If
                    End Using
                End If
            End If
        Else
            'Regular VIP
            If customerID >= 4 Then
                ' The regular scheme reads vip_card_id, while the hosted scheme reads
                ' vip_customer_id.
                SQL = "SELECT vip_card_id FROM customers WHERE customer_id = " & customerID

                If Query.SelectInteger(SQL, 0) = 0 Then
                    'This user has not been set as a VIP Customer.
                    Using formSwipe As New frmVIP_Swipe With {.formMain = Me}
                        If formSwipe.ShowDialog = Windows.Forms.DialogResult.Abort Then
                            addVIP = True
                            CleanCustomer()
                            pnlCustomer.Visible = True
                            pnlCustomer.BringToFront()
                        ElseIf formSwipe.DialogResult = Windows.Forms.DialogResult.Yes Then
                            Using form As New frmVIP_Add(customerID) With {.formMain = Me}
                                form.ShowDialog()
                            End Using
                        End If
                    End Using
                Else
                    'Found VIP ID. Display Information
                    Using form As New frmVip(Query.SelectInteger(SQL, 0)) With {.formMain = Me}
                        ' The query runs once more here to pass the card id to frmVip.
                        form.ShowDialog()
                    End Using
                End If
            Else
                'Does not have Vip Card
                Using form As New frmVIP_Swipe With {.formMain = Me}
                    ' With a customerID below 4, only Abort is acted on; a Yes result is ignored
                    ' here.
                    If form.ShowDialog = Windows.Forms.DialogResult.Abort Then
                        addVIP = True
                        CleanCustomer()
                        pnlCustomer.Visible = True
                        pnlCustomer.BringToFront()
                    End If
                End Using
            End If
        End If
    End Sub

    Private Sub Button73_Click(sender As System.Object, e As System.EventArgs) Handles btnReports.Click
        Using form As New frmReports With {.formMain = Me}
            form.ShowDialog()
        End Using
    End Sub

    Private Sub Button74_Click(sender As System.Object, e As System.EventArgs) Handles btnMapIt.Click
        SQL = "SELECT address_id FROM orders_pending WHERE id = @id"
        ' btnCancelDelivery.Tag holds the selected row index of dgvDelivery, and cell 1 of that
        ' row gives the order id. An empty cell is sent as DBNull and yields addressID 0.
        Dim idValue As Object = dgvDelivery.Rows(CInt(btnCancelDelivery.Tag)).Cells(1).Value
        addressID = SelectIntegerWithParameters(SQL, New SqlParameter("@id", If(idValue, DBNull.Value)))

        ' Column 0 is the decrypted street line. Column 1 joins city, state and the zipcode
        ' converted to varchar(5).
        SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)), city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) FROM customers_addresses WHERE address_id = " & addressID
        Dim destadd As String = Query.SelectString(SQL, 0) & ", " & Query.SelectString(SQL, 1)

        ' The start point is the store address built from the settings_pos values.
        Dim localAddress As String = Query.GetSetting("address1", "settings_pos", False, "") & ", " & Query.GetSetting("city", "settings_pos", False, "") & ", " & Query.GetSetting("state", "settings_pos", False, "") & " " & Query.GetSetting("zipcode", "settings_pos", False, "")

        ' Both addresses are percent-encoded so every character stays inside its own query value.
        destadd = Uri.EscapeDataString(destadd)
        localAddress = Uri.EscapeDataString(localAddress)

        ' saddr is the store and daddr is the customer, so the directions run from the store to
        ' the delivery address.
        Dim directions As String = "http://maps.google.com/maps?f=d&saddr=" & localAddress & "&daddr=" & destadd

        ' The URL opens in the default browser, and the form is sent behind it so the map stays
        ' visible.
        System.Diagnostics.Process.Start(directions)
        Me.SendToBack()
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only for an event it has been attached to
    ''' with AddHandler.
    ''' </summary>
    Private Sub Button74_Click_2(sender As System.Object, e As System.EventArgs)
        Using form As New frmTransferInventory
            form.ShowDialog()
        End Using
    End Sub

    Private Sub tmrSendToBack_Tick(sender As System.Object, e As System.EventArgs) Handles tmrSendToBack.Tick
        ' Disabling the timer after one tick makes it fire only once.
        Me.SendToBack()
        tmrSendToBack.Enabled = False
    End Sub

    Private Sub Button228_Click_1(sender As System.Object, e As System.EventArgs) Handles btnAccounts.Click
        Using form As New frmAccountPayment With {.formMain = Me}
            form.ShowDialog()
        End Using
    End Sub

    Private Sub Button18_Click_1(sender As System.Object, e As System.EventArgs) Handles btnAuthCard.Click
        ' The Boolean result of AuthCard is discarded here.
        AuthCard()
    End Sub

    ''' <summary>
    ''' Returns False only on a decline, a processor error, no OCPP server reached or a Retry from
    ''' the card form. Every other path ends by writing a row to orders_credit_auth.
    ''' </summary>
    Private Function AuthCard() As Boolean
        Dim authSlip As String
        Dim authSlip_merchant As String

        ' Clears the previous card's values so an earlier transaction's data cannot reach the
        ' insert below.
        troutID = Nothing
        last4 = ""
        cardholder_name = ""

        txtBarTabName.Text = ""

        ' If the processor is neither OCPayment nor PCCharge, no card is read, and the insert runs
        ' with the cleared values.
        If My.Settings.credit_processor = "OCPayment" Then
            Dim authCC As New GalleTia.API

            Dim cMode As GalleTia.API.OfflineMode

            Dim connected As Boolean = False

            ' Servers are tried in terminal order, and the first one whose OpenConn succeeds is
            ' used. If the query throws, the exception is logged and connected keeps whatever
            ' value it had reached.
            SQL = "SELECT server_path, terminal FROM ocpp_servers ORDER BY terminal"

            Try
                conn = New SqlConnection(myConnString)
                conn.Open()
                myCommand = New SqlCommand(SQL, conn)
                myReader = myCommand.ExecuteReader()

                Do While myReader.Read()
                    authCC.SetServer(myReader.GetString(0), myReader.GetString(1))

                    If authCC.OpenConn Then
                        connected = True
                        Exit Do
                    End If
                Loop

                myReader.Close()
                myCommand.Dispose()
                conn.Close()
                conn.Dispose()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, SQL)
                conn.Dispose()
            End Try

            If connected Then
                ' offline_credit "Y" selects Enabled, "A" selects Auto, and any other value
                ' selects Disabled. The setting may be read twice.
                If Query.GetSetting("offline_credit", "settings_pos", False, "") = "Y" Then
                    cMode = GalleTia.API.OfflineMode.Enabled
                ElseIf Query.GetSetting("offline_credit", "settings_pos", False, "") = "A" Then
                    cMode = GalleTia.API.OfflineMode.Auto
                Else
                    cMode = GalleTia.API.OfflineMode.Disabled
                End If

                Dim response As GalleTia.Response

                ' The reference joins orderID, "00" and ticketID as text; for example, order 125
                ' with ticket 3 gives "125003".
                response = authCC.PreAuthCard(CDec(Query.GetSettingNum("card_auth_amt", "settings_pos")), orderID & "00" & ticketID, cMode)

                ' The server connection is closed right after the single pre-auth call, before the
                ' status is examined.
                authCC.CloseConn()

                ' Trim lets a padded status still match "APPROVED" or "DECLINED".
                Select Case Trim(response._status)
                    Case "APPROVED"
                        Dim transID As Integer = response._ocTranID

                        last4 = response._last4
                        cardholder_name = response._cardHolder

                        txtBarTabName.Text = response._cardHolder & " " & last4

                        ' GUEST and MERCHANT copies are built with the same card_auth_amt as the
                        ' request and, when print_auth is "Y", printed together as one job.
                        authSlip = CreateAuthSlip(response._cardHolder, response._last4, response._authCode, transID, CInt(orderID), 1, CDec(Query.GetSettingNum("card_auth_amt", "settings_pos")), response._status, "GUEST")
                        authSlip_merchant = CreateAuthSlip(response._cardHolder, response._last4, response._authCode, transID, CInt(orderID), 1, CDec(Query.GetSettingNum("card_auth_amt", "settings_pos")), response._status, "MERCHANT")

                        ' troutID carries the processor transaction id into the orders_credit_auth
                        ' insert.
                        troutID = transID

                        If Query.GetSetting("print_auth", "settings_pos", False, "") = "Y" Then
                            Printers.Print(My.Settings.station_printer, authSlip & authSlip_merchant, My.Settings.terminal, "", "Y", 0)
                        End If

                    Case "DECLINED"
                        Using frmErr As New frmDialog("Card has been declined.")
                            frmErr.ShowDialog()
                        End Using
                        Return False
                    Case Else
                        MessageBox.Show("Error Code: " & response._status & vbNewLine & _
                                         "Error Description: " & response._textResponse, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                End Select
            Else
                MessageBox.Show("Can't connect to any OCPP Servers.")
                Return False
            End If
        ElseIf My.Settings.credit_processor = "PCCharge" Then
            Using frmcardauth As New frmCreditAuth(False) With {.formMain = Me, .formLogin = formLogin}
                ' On the PCCharge path, this method does not set last4, cardholder_name or troutID
                ' itself. Any result other than Retry goes on to the insert with whatever values
                ' they hold when the form closes.
                If frmcardauth.ShowDialog = Windows.Forms.DialogResult.Retry Then Return False
            End Using
        End If

        ' orderID and troutID are placed directly in the text. last4 and cardholder_name are
        ' parameters, sent as empty strings when unset.
        SQL = "INSERT INTO orders_credit_auth (order_id, trans_id, last4, cardholder_name) VALUES (" & orderID & "," & troutID & ", @last4, @cardholder_name)"
        ExecuteNonQueryWithParameters(SQL, VarCharParameter("@last4", last4), VarCharParameter("@cardholder_name", cardholder_name))

        Return True
    End Function
End Class
