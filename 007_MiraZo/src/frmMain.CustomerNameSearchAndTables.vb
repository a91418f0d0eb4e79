' Drives the customer search and dine-in table parts of the main order screen. CleanCustomer
' resets the new-customer form to defaults from settings_pos. Button140_Click and
' PopulateCustomerName search customers by last name or ID number and fill pnlCustomers with one
' button per match, each wired to CustomerClick. btnTables_Click starts a fresh order on ticket 1
' when My.Settings.start_order is set; otherwise it ends the current order and returns to the
' order-type panel. btnSettle_Click and UpdateTicketsCheck use the shared orderID to work out the
' unpaid ticket and the next three ticket numbers, and they keep these in the shared bigTicket and
' ticket2 to ticket4 fields.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Math
Imports MELRATRA.Item
Imports MELRATRA.Cart
Imports MELRATRA.Query
Imports System.Xml
Imports System.Xml.XPath
Imports OCPayments
Imports GalleTia
Imports EvveTiaIntegration


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "CLASS VARIABLES"
#End Region

    ''' <summary>
    ''' Prepares the new-customer entry form. It hides the lookup and address panels, blanks the
    ''' entry boxes, then prefills state, city, zip and phone from the default columns of
    ''' settings_pos. It reads the shared method field, so that field must already hold the order
    ''' type.
    ''' </summary>
    Private Sub CleanCustomer()
        pnlCustInfo.Visible = False
        pnlAddressShow.Visible = False
        pnlShow.Visible = False
        pnlNewCustomer.Visible = True
        txtAddFName.Text = ""
        txtAddLName.Text = ""
        txtAdd1.Text = ""
        txtAdd2.Text = ""
        txtCity.Text = ""
        txtPhone.Text = ""
        txtZipcode.Text = ""
        txtAddressNotes.Text = ""

        ' The state comes from a direct query rather than GetSetting, and it only becomes the
        ' selection if it matches an item already in cmbState.
        SQL = "SELECT default_state FROM settings_pos"
        cmbState.SelectedItem = Query.SelectString(SQL, 0)
        txtCity.Text = Query.GetSetting("default_city", "settings_pos", False, "")
        txtZipcode.Text = Query.GetSetting("default_zip", "settings_pos", False, "")
        ' The phone box starts with the default area code, not empty; the separate search box
        ' txtInputPhone is the one cleared and focused.
        txtPhone.Text = Query.GetSetting("default_area", "settings_pos", False, "")
        txtInputPhone.Text = ""
        txtInputPhone.Focus()
        ' Pressing Enter on the form now runs the phone search.
        AcceptButton = btnSearchPhone
        ' Only delivery ("V") offers a different address and takeout ("T") hides it; for any other
        ' method neither branch runs and btnDiffAdd keeps its current visibility.
        If method = "T" Then btnDiffAdd.Visible = False Else If method = "V" Then btnDiffAdd.Visible = True

        ' The change button offers the opposite order type only if this station allows it. For
        ' example, method "T" with station_delivery off falls to the inner test, which fails
        ' because method is not "V", so the button is hidden.
        If method = "T" And My.Settings.station_delivery Then
            btnChange.Text = "Change to Delivery"
            btnChange.Visible = True
        Else
            If method = "V" And My.Settings.station_takeout Then
                btnChange.Text = "Change to Takeout"
                btnChange.Visible = True
            Else
                btnChange.Visible = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Starts a new last-name search from the first page, storing 0 and 20 in the shared begin_num
    ''' and end_num fields before passing them on.
    ''' </summary>
    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click

        pnlCustInfo.Visible = False
        lblNone.Visible = False
        pnlShow.Visible = True
        pnlNewCustomer.Visible = False
        pnlAddressShow.Visible = False
        begin_num = 0
        end_num = 20
        PopulateCustomerName(txtLastName.Text, begin_num, end_num)

    End Sub

    ''' <summary>
    ''' Rebuilds the customer button list for a name search. It clears pnlCustomers, runs a
    ''' parameterised query and adds one button per row. It records the search kind as "lastname" in
    ''' the shared type field.
    ''' </summary>
    Private Sub PopulateCustomerName(ByVal lastName As String, ByVal begin_num As Integer, ByVal end_num As Integer)

        Me.pnlShow.Visible = True
        Me.pnlNewCustomer.Visible = False

        Me.pnlCustomers.Controls.Clear()

        type = "lastname"

        ' Names and ID numbers are stored encrypted, so each column is decrypted and converted to
        ' text before matching. A row matches when its last name starts with the input or its ID
        ' number equals it exactly. customer_id 1 is the default customer that btnTables_Click
        ' assigns, and it is excluded; at most 20 rows come back, ordered by the lname column.
        SQL = "SELECT TOP 20 CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name, customer_id FROM customers WHERE (CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) LIKE @lastName + '%' OR CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',id_number)) = @lastName) AND customer_id != 1 ORDER BY lname"

        Try
            conn = New SqlConnection(myConnString)
            conn.Open()

            myCommand = New SqlCommand(SQL, conn)
            ' Nothing becomes an empty string, so the pattern is just '%'. A value such as "Sm"
            ' matches "Smith" and "Smalls", or an ID number of exactly "Sm".
            myCommand.Parameters.AddWithValue("@lastName", If(lastName, ""))
            myReader = myCommand.ExecuteReader()

            Dim foundSome As Integer = 0
            Dim Customer_button As Button


            Do While myReader.Read()
                Customer_button = New Button
                ' The button shows "first last", and Tag keeps customer_id exactly as the reader
                ' returned it.
                Customer_button.Name = myReader.GetString(0)
                Customer_button.Text = myReader.GetString(0)
                Customer_button.Tag = myReader.GetValue(1)

                'custom style
                Customer_button.BackgroundImage = My.Resources.menu_button
                Customer_button.FlatAppearance.BorderSize = 0
                Customer_button.ForeColor = Color.Black
                Customer_button.FlatStyle = FlatStyle.Flat
                Customer_button.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                Customer_button.Size = New Size(122, 66)


                ' Every result button is wired to the same CustomerClick handler; the buttons
                ' differ only in Name, Text and Tag.
                AddHandler Customer_button.Click, AddressOf Me.CustomerClick


                Me.pnlCustomers.Controls.Add(Customer_button)

                foundSome += 1
            Loop
            ' This method only ever shows lblNone; Button140_Click hides it before the search.
            If foundSome = 0 Then lblNone.Visible = True

            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()
        Catch ex As SqlException
            ' The error dialog is opened with Show rather than ShowDialog, so it does not block,
            ' and the method returns without building any buttons.
            Dim e As New frmDialog("An error has occured with the database connection." + vbNewLine + "Error: " + ex.Message)
            e.Show()

            conn.Dispose()

            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Does one of two things, depending on My.Settings.start_order. If it holds a value, the
    ''' method checks the till rules and opens a new order on ticket 1. If it is empty, the method
    ''' ends the current order and goes back to the order-type panel, redrawing tables on table
    ''' stations.
    ''' </summary>
    Private Sub btnTables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTables.Click

        ' Resets shared flags left from the previous order before either branch runs.
        reringAssign = 0
        addVIP = False
        showInfo = False
        reservation = False

        If My.Settings.start_order <> "" Then

            editOrder = False

            ' On a terminal with a till, a result of 0 from GetTillUser blocks the order unless
            ' bank_dinein is "Y". Without a till, bank_dinein must be "Y" to go on. In both cases
            ' the user sees the reason in a modal dialog.
            If My.Settings.has_till Then
                If Till.GetTillUser(userID, My.Settings.terminal) = 0 Then
                    If Not Query.GetSetting("bank_dinein", "settings_pos", False, "") = "Y" Then
                        Using i As New frmDialog("You are not assigned to this till and personal banks are not allowed on this order type.")
                            i.ShowDialog()
                        End Using
                        Exit Sub
                    End If
                End If
            Else
                If Not Query.GetSetting("bank_dinein", "settings_pos", False, "") = "Y" Then
                    Using i As New frmDialog("Till not configured on this terminal and personal banks are not allowed on this order type.")
                        i.ShowDialog()
                    End Using
                    Exit Sub
                End If
            End If

            Me.btnTables.Visible = False
            Me.btnSendKit.Visible = False
            Me.btnManage.Visible = False
            Me.btnBarSelectTable.Visible = False
            Me.pnlTickets.Visible = False

            Me.pnlOrder.Visible = False

            Me.btnSaveOrder.Visible = False
            Me.btnSendForHere.Visible = False
            Me.btnSendDT.Visible = False
            Me.btnSendKit.Visible = False
            Me.pnlCart.Visible = False
            Me.pnlKitchen.Visible = False
            Me.pnlOrderType.Visible = False

            pnlCartReset()

            Me.pnlCPanel.Visible = False
            Me.pnlTakeoutPending.Visible = False
            Me.pnlDriveThruPending.Visible = False
            Me.pnlDrivePending.Visible = False
            Me.pnlDrivePending.Visible = False
            Me.pnlDelivery.Visible = False

            '' SHOW REQUIRED PANELS

            Me.pnlOrder.Visible = True
            btnCurrentOrder.Visible = False

            Me.pnlCart.Visible = True
            pnlCartReset()

            'CALL CLASS AND CREATE ORDER ID
            Dim newOrder As New MELRATRA.Orders(myConnString)

            ' orderID and uniqueID are both created for this terminal before StartNewOrder and
            ' ShowItems, which work on the shared orderID.
            orderID = newOrder.CreateOrderID(My.Settings.terminal)


            'GETTING UNIQUE ID FOR ORDER
            uniqueID = newOrder.GetUniqueID(My.Settings.terminal)

            '' SET AS DEFAULT VALUES
            customerID = 1 'default customer
            ' "N" means no preset type and leaves method empty; any other code becomes the method
            ' as it stands, and "U" gets the drive-thru buttons below.
            If My.Settings.start_order = "N" Then
                method = ""
            Else
                method = My.Settings.start_order 'either deliverty or takeout or any future option
            End If

            addressID = 0 'default address 0
            catNum = 1 'start order at category 1 no matter what

            StartNewOrder()


            Me.pnlOrderType.Visible = False


            'SET ORDER AS TICKET 1
            ticketID = 1
            ' The integer 1 becomes the text "1" through VB's implicit conversion.
            btnTIcket.Text = 1
            btnTicketShow.Text = "Ticket #" & ticketID

            ShowItems(dgvCart, orderID, False, False)

            btnCheckout.Visible = True
            btnSaveOrder.Visible = True
            pnlOptions.Visible = False
            ' Tag names the colour theme and applyButtonTheme paints from it, so the Tag must be
            ' set before the call.
            btnSchedule.Tag = "btnColorOrange"
            btnSchedule.Enabled = True
            frmLogin.applyButtonTheme(btnSchedule)

            ' For drive-thru ("U") orders, dt_simple "Y" shows the continue, end and send buttons.
            ' In both branches dual_drive_thru shows the save button again, and the quick-select
            ' panel is hidden.
            If method = "U" Then
                If Query.GetSetting("dt_simple", "settings_pos", False, "") = "Y" Then
                    Me.btnContinue.Visible = True
                    Me.btnEnd.Visible = True
                    Me.btnSendDT.Visible = True
                    If My.Settings.dual_drive_thru Then Me.btnSaveOrder.Visible = True

                Else
                    If My.Settings.dual_drive_thru Then Me.btnSaveOrder.Visible = True
                End If
                Me.pnlQS.Visible = False
            End If


        Else

            'end transaction
            If My.Settings.remove_override Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "I" Then

                ' Ends the transaction: when the station setting or override_remove_item "I"
                ' applies, every line of this order is flagged remove = 'Y'.
                SQL = "UPDATE pending_order SET remove = 'Y' WHERE id = '" & orderID & "'"

                Query.NonQuery(SQL)

            End If

            ' With kitchen_selection "A", the order is passed to SendKitchen with an empty second
            ' argument before the screen is left.
            If My.Settings.kitchen_selection = "A" Then
                SendKitchen(orderID, "")
            End If

            gotoBar = True

            'Getting ready to send
            Me.btnTables.Visible = False
            Me.btnSendKit.Visible = False
            Me.btnManage.Visible = False
            Me.btnBarSelectTable.Visible = False
            Me.pnlTickets.Visible = False

            Me.pnlOrder.Visible = False

            Me.btnSaveOrder.Visible = False
            Me.btnSendForHere.Visible = False
            Me.btnSendDT.Visible = False
            Me.btnSendKit.Visible = False
            Me.pnlCart.Visible = False
            Me.pnlKitchen.Visible = False
            ' Unlike the start branch, this one leaves pnlOrderType visible so the next order type
            ' can be picked.
            Me.pnlOrderType.Visible = True
            btnCurrentOrder.Visible = False


            pnlCartReset()

            Me.pnlCPanel.Visible = False


            ' Tables are only redrawn on stations set up for table service.
            If My.Settings.station_tables = True Then
                Me.PopulateTables()
            End If

        End If


    End Sub

    Private Sub Button154_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub Button158_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Colours the button for the current selectionMethod green and the other two blue. Any value
    ''' other than Item, Seat or Ticket leaves all three Tags unchanged, and the theme is simply
    ''' reapplied.
    ''' </summary>
    Public Sub UpdateSelectionMethod()

        Select Case selectionMethod
            Case "Item"
                btnMethodSel1.Tag = "btnColorGreen"
                btnMethodSel2.Tag = "btnColorBlue"
                btnMethodSel3.Tag = "btnColorBlue"
            Case "Seat"
                btnMethodSel1.Tag = "btnColorBlue"
                btnMethodSel2.Tag = "btnColorGreen"
                btnMethodSel3.Tag = "btnColorBlue"
            Case "Ticket"
                btnMethodSel1.Tag = "btnColorBlue"
                btnMethodSel2.Tag = "btnColorBlue"
                btnMethodSel3.Tag = "btnColorGreen"
        End Select

        frmLogin.applyButtonTheme(btnMethodSel1)
        frmLogin.applyButtonTheme(btnMethodSel2)
        frmLogin.applyButtonTheme(btnMethodSel3)

    End Sub

    ''' <summary>
    ''' Opens ticket management for the current order. It resets the selection to Item, refreshes
    ''' tickets, clears to_transfer and enforces the drinks-per-guest rule. It then ends the
    ''' transaction the same way btnTables_Click does, works out the ticket numbers and shows
    ''' pnlTickets through PopulateTickets.
    ''' </summary>
    Private Sub btnSettle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManage.Click

        selectionMethod = "Item"
        UpdateSelectionMethod()
        showInfo = False

        Cart.UpdateTickets(orderID)

        SQL = "UPDATE pending_order SET to_transfer = 'N' WHERE id = " & orderID
        Query.NonQuery(SQL)


        ' The drinks-per-guest check runs only when both settings are "Y". For example, 2 drink
        ' lines on a table with 4 guests raises the warning. The user must answer Yes and, if
        ' override_drinks is "Y", also pass the password prompt; otherwise the method exits before
        ' any ticket work.
        If Query.GetSetting("numGuests", "settings_pos", False, "") = "Y" And Query.GetSetting("drinkperguest", "settings_pos", False, "") = "Y" Then

            Dim numDrinks As Integer
            Dim numGuests As Integer

            'If check needs drinks per guest
            SQL = "SELECT COUNT(*) FROM pending_order WHERE itemID IN (SELECT item_id FROM menu_items WHERE isDrink = 'Y') AND id = " & orderID
            numDrinks = Query.SelectInteger(SQL, 0)

            SQL = "SELECT numGuests FROM tables_info WHERE table_id = " & tableID
            numGuests = Query.SelectInteger(SQL, 0)

            If numDrinks < numGuests Then
                Using form As New frmConfirm("Drinks have not been rung up for correct number of guests!" + vbNewLine + "Drinks: " + numDrinks.ToString + vbNewLine + "Guests: " + numGuests.ToString, True, "", "")
                    If form.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                        Exit Sub
                    End If
                End Using

                If Query.GetSetting("override_drinks", "settings_pos", False, "") = "Y" Then
                    Using pass2 As New frmPassword("Override number of drinks?", 0, "Main", "drinkperguest", True, "")
                        pass2.formMain = Me
                        pass2.formLogin = formLogin

                        If pass2.ShowDialog <> Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        End If
                    End Using
                End If

            End If
        End If

        'end transaction
        If My.Settings.remove_override Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "I" Then

            SQL = "UPDATE pending_order SET remove = 'Y' WHERE id = '" & orderID & "'"

            Query.NonQuery(SQL)

        End If

        ' Same automatic kitchen send as when an order is closed from btnTables_Click.
        If My.Settings.kitchen_selection = "A" Then
            SendKitchen(orderID, "")
        End If

        transfer = 0

        'GET BIGGEST TICKET NUMBER NOT PAID
        SQL = "SELECT TOP 1 ticket FROM orders_tickets WHERE paid = 'N' AND order_id = " & orderID & " ORDER BY ticket "
        bigTicket = Query.SelectInteger(SQL, 0)

        'GET NEXT UNPAID TICKET
        ticket2 = 0
        ticket3 = 0
        ticket4 = 0

        Dim doneCount As Integer = 0

        ' Fills up to three other tickets, unpaid ones first (paid 'N' sorts before 'Y'), then by
        ' number; slots not reached stay 0.
        SQL = "SELECT TOP 3 ticket FROM orders_tickets WHERE order_id = " & orderID & " AND ticket <> " & bigTicket & " ORDER BY paid, ticket"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            Do While myReader.Read()
                doneCount += 1
                Select Case doneCount
                    Case 1
                        ticket2 = myReader.GetValue(0)
                    Case 2
                        ticket3 = myReader.GetValue(0)
                    Case 3
                        ticket4 = myReader.GetValue(0)
                End Select
            Loop

            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
        Catch ex As Exception
            ' Errors are logged with the failing SQL, not shown to the user, and the fallback
            ' numbering below still runs.
            ErrorLog.AppEventLog(ex, SQL)
        Finally
            myConn.Dispose()
        End Try

        ' Any slot still 0 gets new numbers above the current maximum. For example, with ticket 1
        ' unpaid and ticket 2 paid, bigTicket = 1 and ticket2 = 2, then ticket3 = 2 + 1 = 3 and
        ' ticket4 = 4. With only ticket 1, this block sets 2, 3 and 4, and the later blocks are
        ' skipped.
        If ticket2 = 0 Then
            SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
            ticket2 = Query.SelectInteger(SQL, 0) + 1
            ticket3 = ticket2 + 1
            ticket4 = ticket2 + 2
        End If

        If ticket3 = 0 Then
            SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
            ticket3 = Query.SelectInteger(SQL, 0) + 1
            ticket4 = ticket3 + 1
        End If

        If ticket4 = 0 Then
            SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
            ticket4 = Query.SelectInteger(SQL, 0) + 1
        End If

        ' Switches to the ticket view: the cart and order panels are hidden and pnlTickets and the
        ' current-order button are shown.
        pnlCartReset()

        pnlKitchen.Visible = False
        pnlTickets.Visible = True
        btnCurrentOrder.Visible = True

        pnlOrder.Visible = False

        btnSaveOrder.Visible = False
        btnSendForHere.Visible = False
        btnSendDT.Visible = False
        btnSendKit.Visible = False
        pnlCart.Visible = False
        pnlOrderType.Visible = False

        PopulateTickets()
        pnlCPanel.Visible = False

    End Sub

    ''' <summary>
    ''' Recomputes bigTicket and ticket2 to ticket4 with the same queries and fallbacks as
    ''' btnSettle_Click, but touches no panels. Keep the two copies in step if the numbering rule
    ''' changes.
    ''' </summary>
    Public Sub UpdateTicketsCheck()

        'GET BIGGEST TICKET NUMBER NOT PAID
        SQL = "SELECT TOP 1 ticket FROM orders_tickets WHERE paid = 'N' AND order_id = " & orderID & " ORDER BY ticket "
        bigTicket = Query.SelectInteger(SQL, 0)

        'GET NEXT UNPAID TICKET
        ticket2 = 0
        ticket3 = 0
        ticket4 = 0

        Dim doneCount As Integer = 0

        ' Up to three further tickets, unpaid first, then by number.
        SQL = "SELECT TOP 3 ticket FROM orders_tickets WHERE order_id = " & orderID & " AND ticket <> " & bigTicket & " ORDER BY paid, ticket"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            Do While myReader.Read()
                doneCount += 1
                Select Case doneCount
                    Case 1
                        ticket2 = myReader.GetValue(0)
                    Case 2
                        ticket3 = myReader.GetValue(0)
                    Case 3
                        ticket4 = myReader.GetValue(0)
                End Select
            Loop

            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, SQL)
        Finally
            myConn.Dispose()
        End Try

        ' Slots left at 0 continue numbering after the highest existing ticket, as in
        ' btnSettle_Click.
        If ticket2 = 0 Then
            SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
            ticket2 = Query.SelectInteger(SQL, 0) + 1
            ticket3 = ticket2 + 1
            ticket4 = ticket2 + 2
        End If

        If ticket3 = 0 Then
            SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
            ticket3 = Query.SelectInteger(SQL, 0) + 1
            ticket4 = ticket3 + 1
        End If

        If ticket4 = 0 Then
            SQL = "SELECT MAX(ticket) FROM orders_tickets WHERE order_id = " & orderID & ""
            ticket4 = Query.SelectInteger(SQL, 0) + 1
        End If

    End Sub

End Class
