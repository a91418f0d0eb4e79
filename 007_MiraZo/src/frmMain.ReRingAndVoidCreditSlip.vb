' Re-rings a past invoice by copying its pending items and their options into a new order on this
' terminal, then lets the user send the copy to the tickets panel, put it on the original table or
' transfer it. Parameterized writes and lookups go through AddParameters, which both
' NonQueryWithParameters and SelectIntegerWithParameters call on a connection they open and
' dispose themselves. ReRing reads and overwrites shared form fields such as SQL, method, orderID,
' ticketID and uniqueID. The remaining handlers build a void-credit slip string, put the
' petty-cash and takeout-time screens behind optional password settings, and save new customers
' with name, phone and address fields encrypted by the database.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Basic SQL Setup



#Region "Declarations"

    'Variable to signify that an order has been re-rung and that it is not to be created again on the Current Order screen.

#End Region

    ''' <summary>
    ''' Each of the six Select calls takes one column, by index, from the same SELECT on the
    ''' original invoice. The shared method field is overwritten here, so later code that checks
    ''' method sees the re-rung order's type.
    ''' </summary>
    Private Sub ReRing()
        SQL = "SELECT method, order_id, ticket, employee_id, server_id, table_id FROM orders WHERE invoice_id = '" & transInvoiceID & "'"
        method = Query.SelectString(SQL, 0)
        Dim oldOrderID As Integer = Query.SelectInteger(SQL, 1)
        Dim oldTicket As Integer = Query.SelectInteger(SQL, 2)
        Dim employeeID As Integer = Query.SelectInteger(SQL, 3)
        Dim serverID As Integer = Query.SelectInteger(SQL, 4)
        Dim tableID As Integer = Query.SelectInteger(SQL, 5)

        ' Only for method L are the table buttons shown and the bar table button hidden; for other
        ' methods the buttons keep their current state.
        If method = "L" Then
            btnTables.Visible = True
            btnSendKit.Visible = True
            btnManage.Visible = True
            btnBarSelectTable.Visible = False
        End If

        ' The copy gets a new order ID from Order.CreateOrderID for this terminal and always
        ' starts at ticket 1, which both ticket buttons then display.
        orderID = CDbl(Order.CreateOrderID(My.Settings.terminal))
        ticketID = 1
        btnTIcket.Text = CStr(ticketID)
        btnTicketShow.Text = "Ticket #" & ticketID

        ' Reads every line of the old order's ticket; each row becomes a new pending_order row
        ' under the new order ID, with ticket fixed at '1' and printed fixed at 'Y'.
        SQL = "SELECT unique_id, itemID, price, quantity, item_name, special_id, taxcode, seat FROM pending_order WHERE id = '" & oldOrderID & "' AND ticket = '" & oldTicket & "'"

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read()
                ' A fresh unique ID per copied item lets the copied options link to the new item,
                ' while the old item's unique_id in reader column 0 is still used to find the
                ' original options.
                uniqueID = CInt(Order.GetUniqueID(My.Settings.terminal))
                ' Placeholders are bound by position: @p0 is uniqueID, @p1 the new order ID as
                ' text, @p2 the terminal, and @p3 to @p9 take reader columns 1 to 7 in order.
                SQL = "INSERT INTO pending_order (unique_id, id, terminal, timestamp, itemID, price, quantity, item_name, ticket, printed, special_id, taxcode, seat, datetime_inserted) VALUES (@p0,@p1,@p2," & Time.returnTimeStamp(Now) & ",@p3,@p4,@p5,@p6,'1','Y',@p7,@p8,@p9,CURRENT_TIMESTAMP)"
                NonQueryWithParameters(SQL, uniqueID, CStr(orderID), My.Settings.terminal, myReader.GetValue(1), myReader.GetDecimal(2), myReader.GetDecimal(3), myReader.GetString(4), myReader.GetValue(5), myReader.GetValue(6), myReader.GetValue(7))

                Dim optionsSQL As String = "SELECT optionID, price, option_name, modifier, qty_mod FROM pending_options WHERE unique_id = @p0"
                Dim optionsConn As SqlConnection
                Dim optionsCommand As SqlCommand
                Dim optionsReader As SqlDataReader
                ' The options are read on a second connection because myReader is still open on
                ' the first one, and each insert opens a connection of its own.
                optionsConn = New SqlConnection(myConnString)
                Try
                    optionsConn.Open()
                    optionsCommand = New SqlCommand(optionsSQL, optionsConn)
                    ' The original options are found by the old item's unique_id, bound as @p0.
                    AddParameters(optionsCommand, New Object() {myReader.GetValue(0)})
                    optionsReader = optionsCommand.ExecuteReader()
                    While optionsReader.Read()
                        SQL = "INSERT INTO pending_options (unique_id, id, terminal, timestamp, optionID, price, option_name, modifier, qty_mod, datetime_inserted) VALUES (@p0,@p1,@p2," & Time.returnTimeStamp(Now) & ",@p3,@p4,@p5,@p6,@p7,CURRENT_TIMESTAMP)"
                        ' Each copied option is stored under the new item's uniqueID and the new
                        ' order ID, so it stays attached to the item it was read with.
                        NonQueryWithParameters(SQL, uniqueID, CStr(orderID), My.Settings.terminal, optionsReader.GetValue(0), optionsReader.GetDecimal(1), optionsReader.GetString(2), optionsReader.GetString(3), optionsReader.GetValue(4))
                    End While
                    optionsReader.Close()
                    optionsCommand.Dispose()
                    optionsConn.Close()
                    optionsConn.Dispose()
                Catch ex As Exception
                    optionsConn.Dispose()
                    ErrorLog.AppEventLog(ex, "")
                End Try
            End While
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()
        Catch ex As Exception
            myConn.Dispose()
            ErrorLog.AppEventLog(ex, "")
        End Try

        ' frmRering gets the original table ID, and its result picks the path: Yes opens the
        ' tickets panel, No places the copy on that table, OK opens a ticket transfer, and any
        ' other result does nothing further.
        Dim rering As New frmRering(tableID)
        Try
            If rering.ShowDialog() = DialogResult.Yes Then
                ' reringAssign takes the original server when one was recorded (nonzero), and
                ' otherwise the original employee.
                If serverID <> 0 Then
                    reringAssign = serverID
                Else
                    reringAssign = employeeID
                End If
                pnlTransaction.Visible = False
                pnlCPanel.Visible = False
                pnlTickets.Visible = True
                PopulateTickets()
            ElseIf rering.DialogResult = DialogResult.No Then
                SQL = "SELECT status FROM tables_info WHERE table_id = " & tableID
                ' Status 0 means the table has no open order, so it is set to 1, linked to the
                ' current userID and given a new order from MELRATRA.Orders, and the copied rows
                ' are moved onto that order as ticket 1.
                If Query.SelectInteger(SQL, 0) = 0 Then
                    If serverID <> 0 Then employeeID = serverID
                    Dim tableOrders As New MELRATRA.Orders(myConnString)
                    SQL = "UPDATE tables_info SET status = 1 WHERE table_id = " & tableID
                    Query.NonQuery(SQL)
                    SQL = "INSERT INTO tables_users (table_id, user_id) VALUES (" & tableID & "," & userID & ")"
                    Query.NonQuery(SQL)
                    Dim newOrderID As Integer = CInt(tableOrders.CreateOrderID(My.Settings.terminal))
                    SQL = "INSERT INTO tables_orders (table_id, order_id, ticket_id) VALUES (" & tableID & "," & newOrderID & ",1)"
                    Query.NonQuery(SQL)
                    ' Until this update the copied rows sit under the re-ring orderID and ticketID
                    ' set earlier; afterwards they belong to the table's order.
                    SQL = "UPDATE pending_order SET id = " & newOrderID & ", ticket = 1 WHERE id = " & orderID & " AND ticket = " & ticketID
                    Query.NonQuery(SQL)
                    SQL = "SELECT table_number FROM tables_info WHERE table_id = " & tableID
                    Dim tableNumber As String = Query.SelectString(SQL, 0)
                    Dim placedDialog As New frmDialog("The ticket has been placed on table #" & tableNumber & ".")
                    Try
                        placedDialog.ShowDialog()
                    Finally
                        placedDialog.Dispose()
                    End Try
                Else
                    ' When the table is already in use, the copy joins the order_id read from
                    ' tables_orders as the lowest ticket number that has no orders_tickets row
                    ' yet.
                    SQL = "SELECT order_id FROM tables_orders WHERE table_id = " & tableID
                    Dim tableOrderID As Integer = Query.SelectInteger(SQL, 0)
                    Dim tableCart As New MELRATRA.Cart(myConnString)
                    ' UpdateTickets runs on the table's order before the search for a free ticket
                    ' number.
                    tableCart.UpdateTickets(tableOrderID)
                    Dim newTicket As Integer = 1
                    Dim found As Integer = 0
                    ' Counts up from 1 until a number has no orders_tickets row. For example, with
                    ' tickets 1, 2 and 4 present, 1 and 2 are skipped and 3 is used.
                    While found <> 1
                        SQL = "SELECT null FROM orders_tickets WHERE ticket = " & newTicket & " AND order_id = " & tableOrderID
                        If Query.NumRows(SQL) > 0 Then
                            newTicket += 1
                        Else
                            found = 1
                        End If
                    End While
                    SQL = "UPDATE pending_order SET id = " & tableOrderID & ", ticket = " & newTicket & " WHERE id = " & orderID & " AND ticket = " & ticketID
                    Query.NonQuery(SQL)
                    SQL = "SELECT table_number FROM tables_info WHERE table_id = " & tableID
                    Dim tableNumber As String = Query.SelectString(SQL, 0)
                    Dim placedDialog As New frmDialog("The ticket has been placed on table #" & tableNumber & ".")
                    Try
                        placedDialog.ShowDialog()
                    Finally
                        placedDialog.Dispose()
                    End Try
                End If
            ElseIf rering.DialogResult = DialogResult.OK Then
                ' The transfer form gets the copy's order ID as an Integer along with bigTicket.
                ' Any result other than OK exits at once, and both Finally blocks still dispose
                ' the transfer form and the rering form.
                Dim transfer As New frmTableTransfer_Ticket(userID, CInt(orderID), bigTicket)
                transfer.formMain = Me
                Try
                    If transfer.ShowDialog() <> DialogResult.OK Then
                        Return
                    End If
                Finally
                    transfer.Dispose()
                End Try
                ' The table number is found through the tables_orders row that now holds the
                ' copy's order ID.
                SQL = "SELECT table_number FROM tables_info WHERE table_id IN (SELECT table_id FROM tables_orders WHERE order_id = " & orderID & ")"
                Dim tableNumber As String = Query.SelectString(SQL, 0)
                Dim placedDialog As New frmDialog("The ticket has been placed on table #" & tableNumber & ".")
                Try
                    placedDialog.ShowDialog()
                Finally
                    placedDialog.Dispose()
                End Try
            End If
        Finally
            rering.Dispose()
        End Try
    End Sub

    Private Shared Sub AddParameters(ByVal cmd As SqlCommand, ByVal values() As Object)
        For i As Integer = 0 To values.Length - 1
            Dim text As String = TryCast(values(i), String)
            If text IsNot Nothing Then
                cmd.Parameters.Add("@p" & i, SqlDbType.VarChar, Math.Max(text.Length, 1)).Value = text
            Else
                cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs one parameterized statement on its own connection, which the Using blocks dispose.
    ''' Errors are logged and swallowed, so a caller cannot tell whether the write happened.
    ''' </summary>
    Private Sub NonQueryWithParameters(ByVal commandText As String, ByVal ParamArray values() As Object)
        Try
            Using conn As New SqlConnection(myConnString)
                Using cmd As New SqlCommand(commandText, conn)
                    AddParameters(cmd, values)
                    conn.Open()
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row as an Integer. It returns 0 when there is no row,
    ''' when the value is NULL or when the query throws, so 0 cannot be told apart from a failure.
    ''' </summary>
    Private Function SelectIntegerWithParameters(ByVal commandText As String, ByVal ParamArray values() As Object) As Integer
        Try
            Using conn As New SqlConnection(myConnString)
                Using cmd As New SqlCommand(commandText, conn)
                    AddParameters(cmd, values)
                    conn.Open()
                    Dim result As Object = cmd.ExecuteScalar()
                    If result IsNot Nothing AndAlso Not IsDBNull(result) Then Return CInt(result)
                End Using
            End Using
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, "")
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Builds the text of a void-credit slip. Each formatting segment starts with an ESC character
    ''' (Chr(27)) followed by a printer control code. The amount is formatted as currency and the
    ''' current time with the general date pattern of the current culture.
    ''' </summary>
    Private Function VoidCreditSlip(ByVal transID As Integer, ByVal amount As Decimal) As Object
        Dim escChar As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
        escChar.Value = Chr(27)
        Return escChar.Value & "|cAVoid Credit" & vbCrLf & vbCrLf & escChar.Value & "|NTrans ID: " & transID & vbCrLf & "Amount: " & Format(amount, "c") & vbCrLf & "Date: " & Format(Now, "g") & vbCrLf & escChar.Value & "|fP"
    End Function

    ''' <summary>
    ''' When override_times is Y, the password form must return OK; on any other result every panel
    ''' keeps its current state.
    ''' </summary>
    Private Sub btnShowTakeoutTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Query.GetSetting("override_times", "settings_pos", False, "") = "Y" Then
            Dim password As New frmPassword("Changes settings.", 0, "Main", "times", True, "")
            password.formLogin = formLogin
            password.formMain = Me
            Try
                If password.ShowDialog() <> DialogResult.OK Then
                    Return
                End If
            Finally
                password.Dispose()
            End Try
        End If

        ' Hides the order-entry panels, the cart and the send buttons, and shows btnCurrentOrder.
        pnlCPanel.Visible = False
        pnlOrderType.Visible = False
        pnlPendingOrders.Visible = False
        pnlDineIn.Visible = False
        pnlTakeoutPending.Visible = False
        pnlDriveThruPending.Visible = False
        pnlDrivePending.Visible = False
        pnlDrivePending.Visible = False
        pnlDelivery.Visible = False
        pnlOrder.Visible = False
        btnSaveOrder.Visible = False
        btnSendForHere.Visible = False
        btnSendDT.Visible = False
        btnSendKit.Visible = False
        btnCurrentOrder.Visible = True
        pnlCart.Visible = False
    End Sub

    ''' <summary>
    ''' When override_petty is Y, the same password check applies. On frmPetty, Yes means In, No
    ''' means Out and Cancel ends the handler, and the chosen type is passed to frmPetty2.
    ''' </summary>
    Private Sub Button123_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayInOut.Click
        Dim payType As String
        If Query.GetSetting("override_petty", "settings_pos", False, "") = "Y" Then
            Dim password As New frmPassword("Pay In / Pay Out?", 0, "Main", "petty", True, "")
            password.formLogin = formLogin
            password.formMain = Me
            Try
                If password.ShowDialog() <> DialogResult.OK Then
                    Return
                End If
            Finally
                password.Dispose()
            End Try
        End If

        Dim petty As New frmPetty()
        Try
            petty.ShowDialog()
            If petty.DialogResult = DialogResult.Yes Then
                payType = "In"
            ElseIf petty.DialogResult = DialogResult.No Then
                payType = "Out"
            ElseIf petty.DialogResult = DialogResult.Cancel Then
                Return
            End If
        Finally
            petty.Dispose()
        End Try

        Dim petty2 As New frmPetty2(payType)
        petty2.formMain = Me
        Try
            petty2.ShowDialog()
        Finally
            petty2.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Saves a new customer from the add-customer fields. For method T, missing required fields do
    ''' not block the save, but after a confirmation they mark the customer with discard = Y. For
    ''' method V, each missing field adds a message line and nothing is saved.
    ''' </summary>
    Private Sub Button145_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button145.Click
        Dim message As String = ""
        Dim discard As String = "N"
        Dim newCustomerID As Integer
        Dim newAddressID As Integer
        Dim regDate As String

        If method = "T" Then
            If Query.GetSetting("require_fname", "settings_pos", False, "") = "Y" Then
                If txtAddFName.Text = "" Then discard = "Y"
            End If
            If Query.GetSetting("require_lname", "settings_pos", False, "") = "Y" Then
                If txtAddLName.Text = "" Then discard = "Y"
            End If
            If Query.GetSetting("require_phone", "settings_pos", False, "") = "Y" Then
                If txtPhone.Text = "" Then discard = "Y"
            End If
        End If

        ' Method V always needs a first name, street address, city, state and zipcode. Last name
        ' and phone are needed only when their settings are Y.
        If method = "V" Then
            If txtAddFName.Text = "" Then message &= "You must enter a first name." & vbCrLf
            If Query.GetSetting("require_lname", "settings_pos", False, "") = "Y" Then
                If txtAddLName.Text = "" Then message &= "You must enter a last name." & vbCrLf
            End If
            If Query.GetSetting("require_phone", "settings_pos", False, "") = "Y" Then
                If txtPhone.Text = "" Then message &= "You must enter a phone number." & vbCrLf
            End If
            If txtAdd1.Text = "" Then message &= "You must enter a street address." & vbCrLf
            If txtCity.Text = "" Then message &= "You must enter a city." & vbCrLf
            If cmbState.Text = "" Then message &= "You must choose a state." & vbCrLf
            If txtZipcode.Text = "" Then message &= "You must enter a zipcode."
        End If

        If message <> "" Then
            Dim dialog As New frmDialog(message)
            ' The message dialog is shown modeless, and the handler ends without saving anything.
            dialog.Show()
        Else
            ' Answering No aborts the save; otherwise the customer is saved with discard = Y.
            If discard = "Y" Then
                Dim confirm As New frmConfirm("Customer will not be saved because all information requirded was not entered.  Continue?", False, "", "")
                Try
                    If confirm.ShowDialog() = DialogResult.No Then
                        Return
                    End If
                Finally
                    confirm.Dispose()
                End Try
            End If

            ' The registration time is stored as a 14-character string of year, month, day,
            ' 24-hour hour, minutes and seconds, with no separators.
            regDate = Format(Now, "yyyyMMddHHmmss")
            ' The new customer's ID is read back in the same command as the insert, so an older
            ' customer with the same name and phone is never taken for it.
            SQL = "INSERT INTO customers (fname, lname, phone, active, regdate, discard) VALUES(ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@p0),ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@p1),ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@p2),'Y',@p3,@p4); SELECT CAST(SCOPE_IDENTITY() AS int)"
            ' The database encrypts the name and phone with ENCRYPTBYPASSPHRASE. If the insert
            ' fails, this returns 0, and that 0 is then used as the customer ID in the address
            ' insert and the forms that follow.
            newCustomerID = SelectIntegerWithParameters(SQL, txtAddFName.Text, txtAddLName.Text, txtPhone.Text, regDate, discard)

            ' The address is written only when all four address fields are filled, which for
            ' method T may not happen; in that case newAddressID stays 0.
            If txtAdd1.Text <> "" And txtCity.Text <> "" And cmbState.Text <> "" And txtZipcode.Text <> "" Then
                SQL = "INSERT INTO customers_addresses (customer_id, address1, address2, city, state, zipcode, phone, notes) VALUES (@p0,ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@p1),ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@p2),@p3,@p4,@p5,ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@p6), @p7)"
                NonQueryWithParameters(SQL, newCustomerID, txtAdd1.Text, txtAdd2.Text, txtCity.Text, cmbState.Text, txtZipcode.Text, txtPhone.Text, txtAddressNotes.Text)
                ' Reads back the address row just written by looking it up with the new customer's
                ' ID.
                SQL = "SELECT address_id FROM customers_addresses WHERE customer_id = '" & newCustomerID & "'"
                newAddressID = Query.SelectInteger(SQL, 0)
            End If

            ' When reservation is True, only the reservation form opens for the new customer, and
            ' the order panels are left untouched.
            If reservation Then
                Dim newReservation As New frmReservation_New(newCustomerID, 0)
                Try
                    newReservation.ShowDialog()
                Finally
                    newReservation.Dispose()
                End Try
                pnlCustomer.Visible = False
            Else
                If addVIP Then
                    ' The hosted_vip setting decides which VIP add form receives the new customer
                    ' ID.
                    If Query.GetSetting("hosted_vip", "settings_vip", False, "") = "Y" Then
                        Dim hostedVIP As New frmVIPHosted_Add(newCustomerID)
                        hostedVIP.formMain = Me
                        Try
                            hostedVIP.ShowDialog()
                        Finally
                            hostedVIP.Dispose()
                        End Try
                    Else
                        Dim vip As New frmVIP_Add(newCustomerID)
                        Try
                            vip.ShowDialog()
                        Finally
                            vip.Dispose()
                        End Try
                    End If
                End If

                ' Both branches set customerID, show the customer's name and reset the cart and
                ' category list at category 1. Only method V also fills the address labels and
                ' sets addressID.
                If method = "V" Then
                    customerID = newCustomerID
                    lblCustomer.Text = txtAddFName.Text & " " & txtAddLName.Text
                    lblCustomer.Visible = True
                    lblAddress1.Text = txtAdd1.Text & " " & txtAdd2.Text
                    lblAddress2.Text = txtCity.Text & ", " & cmbState.Text & " " & txtZipcode.Text
                    lblAddress1.Visible = True
                    lblAddress2.Visible = True
                    addressID = newAddressID
                    pnlCustomer.Visible = False
                    catNum = 1
                    PopulateCategory()
                    pnlOrder.Visible = True
                    btnCurrentOrder.Visible = False
                    pnlCart.Visible = True
                    pnlCartReset()
                Else
                    customerID = newCustomerID
                    pnlOrder.Visible = True
                    btnCurrentOrder.Visible = False
                    pnlCart.Visible = True
                    pnlCartReset()
                    lblCustomer.Text = txtAddFName.Text & " " & txtAddLName.Text
                    lblCustomer.Visible = True
                    catNum = 1
                    PopulateCategory()
                    pnlCustomer.Visible = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the add-customer fields, then refills state, city, zipcode and phone from the
    ''' settings_pos defaults, so the cleared city, zipcode and phone are overwritten right away.
    ''' </summary>
    Private Sub Button143_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button143.Click
        txtAddFName.Text = ""
        txtAddLName.Text = ""
        txtAdd1.Text = ""
        txtAdd2.Text = ""
        txtCity.Text = ""
        txtZipcode.Text = ""
        txtPhone.Text = ""
        txtAddressNotes.Text = ""
        SQL = "SELECT default_state FROM settings_pos"
        cmbState.SelectedItem = Query.SelectString(SQL, 0)
        txtCity.Text = CStr(Query.GetSetting("default_city", "settings_pos", False, ""))
        txtZipcode.Text = CStr(Query.GetSetting("default_zip", "settings_pos", False, ""))
        txtPhone.Text = CStr(Query.GetSetting("default_area", "settings_pos", False, ""))
    End Sub

    ''' <summary>
    ''' Only makes pnlNewCustomer visible; the entry fields are not cleared here.
    ''' </summary>
    Private Sub Button139_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewCustomer.Click
        pnlNewCustomer.Visible = True
    End Sub

End Class
