' Runs the main order screen's cart selection and checkout flow. Clicking a cart row does one of
' two things. In single-selection mode it opens that line for editing and loads its options, seat
' and ticket from pending_order. In any other mode it toggles the row in UniqueIDList.
' Checkout_Click is a chain of gates: required info, order method, till or personal-bank
' permission, drive-thru letter, at least one item, order number and customer name. Any gate can
' show a dialog and stop. After the gates it opens frmCheckout for a single open ticket or the
' ticket-split panel otherwise. Form-level fields such as orderID, uniqueID, customerID, method
' and the shared SQL string carry state between these handlers, and SQL is overwritten at nearly
' every step.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports DPFP
Imports DPFP.Capture
Imports DPFP.Verification

Imports System.Data.SqlClient

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Menu Navigation "

    ''' <summary>
    ''' Wired to CellClick rather than CellContentClick, so a click anywhere in a cell triggers it,
    ''' not only on its content.
    ''' </summary>
    Private Sub dgvCart_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCart.CellClick
        Dim row As Integer = e.RowIndex
        Dim col As Integer = e.ColumnIndex

        If row > -1 Then ' if index -1 then header is clicked.. -1 prevents a click when clicking headers
            ' Any value of itemSelectionMethod other than "Single" is handled as multi-selection
            ' in the Else branch.
            If itemSelectionMethod = "Single" Then
                With btnCustomOption
                    .Tag = "btnColorBlue"
                    .Enabled = True
                    frmLogin.applyButtonTheme(btnCustomOption)
                End With

                optionShow = True

                ' The code depends on dgvCart's column layout. Cells(0) must hold the cart line's
                ' unique ID and Cells(6) the menu item ID.
                Dim cartUniqueID As Integer = dgvCart.Rows(row).Cells(0).Value
                Dim clickedItemID As Integer = dgvCart.Rows(row).Cells(6).Value
                SQL = "SELECT menu_id FROM menu_items WHERE item_id = '" & clickedItemID & "'"
                Dim ItemMenuID As Integer = Query.SelectInteger(SQL, 0)

                ' Both uniqueID and lastUnique point at the clicked line, so later option and seat
                ' edits apply to this line rather than to a new one.
                uniqueID = cartUniqueID
                lastUnique = cartUniqueID

                ' Items linked to at least one option set get the options panel. Items without
                ' option sets fall back to redrawing the last category with checked state.
                SQL = "SELECT null FROM menu_item2optionset WHERE item_id = " & clickedItemID
                If Query.NumRows(SQL) > 0 Then
                    PopulateOptions(clickedItemID)
                    pnlOptions.Visible = True
                Else
                    PopulateChecked(lastCatID)
                End If


                pnlCartExpand()

                ' One query supplies both buttons: column 1 is the ticket and column 0 is the
                ' seat, each read as an integer and shown as text.
                SQL = "SELECT seat, ticket FROM pending_order WHERE unique_id = '" & uniqueID & "'"
                btnTIcket.Text = Query.SelectInteger(SQL, 1)
                btnSeat.Text = Query.SelectInteger(SQL, 0)

                btnShowSeat.Text = "Seat #" & btnSeat.Text
                pnlCartExpand()

                ' The selection list is reduced to just this line before ShowItems redraws the
                ' grid, so only the clicked row shows as selected.
                UniqueIDList.Clear()
                UniqueIDList.Add(uniqueID)
                ShowItems(dgvCart, orderID, True, False)
            Else
                ' setup for multiple
                ' get the cart items ID
                ' check if ID is in the list of IDs

                Dim UID As Integer

                ' Multi-selection toggles membership. For example, clicking UID 12 twice adds it
                ' and then removes it again, and ShowItems redraws to match.
                UID = dgvCart.Rows(row).Cells(0).Value

                If UniqueIDList.Contains(UID) Then
                    UniqueIDList.Remove(UID)
                Else
                    UniqueIDList.Add(UID)
                End If

                ShowItems(dgvCart, orderID, True, False)
            End If
        End If
    End Sub

#Region " Buttons "

    ''' <summary>
    ''' CheckRequired(False) returns an empty string when nothing is missing; any other text is
    ''' shown as the reason. On success the cart panel is reset, a fresh unique ID is taken for this
    ''' terminal and the categories are redrawn, ready for the next item.
    ''' </summary>
    Private Sub NewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim chkInfo As String = CheckRequired(False)

        If chkInfo <> "" Then
            Dim frm As New frmDialog(chkInfo)
            Try
                frm.ShowDialog()
            Finally
                If frm IsNot Nothing Then frm.Dispose()
            End Try

        Else
            pnlCartReset()
            uniqueID = Order.GetUniqueID(My.Settings.terminal)
            PopulateCategory()
        End If
    End Sub

    ''' <summary>
    ''' Scrolls the cart back by five rows. At the top (index 0) nothing happens. From index 3 the
    ''' target would be -2; the grid rejects a negative index with an exception, and the Catch
    ''' clamps the view to row 0.
    ''' </summary>
    Private Sub Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim num As Integer = dgvCart.FirstDisplayedScrollingRowIndex
        Dim rowcount As Integer = dgvCart.Rows.Count

        If num >= 1 And rowcount > 0 Then
            Try
                dgvCart.FirstDisplayedScrollingRowIndex = num - 5
            Catch
                dgvCart.FirstDisplayedScrollingRowIndex = 0
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Each gate below that shows a dialog ends with Exit Sub or falls through to the end, so
    ''' checkout stops at the first failed condition.
    ''' </summary>
    Private Sub Checkout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckout.Click
        'remove tax if tax exempt order
        SQL = "SELECT tax_exempt FROM orders_pending WHERE id = " & orderID
        ' Runs before any gate, so the taxcode reset on open ('O') lines stays in place even if
        ' checkout is later abandoned.
        If Query.SelectString(SQL, 0) = "Y" Then
            SQL = "UPDATE pending_order SET taxcode = 0 WHERE id = " & orderID & " AND status = 'O'"
            Query.NonQuery(SQL)
        End If

        Dim chkInfo As String = CheckRequired(False)
        If chkInfo <> "" Then
            Dim frm As New frmDialog(chkInfo)
            Try
                frm.ShowDialog()
            Finally
                If frm IsNot Nothing Then frm.Dispose()
            End Try

        Else

            Dim bank As String
            ' if blank method then exit
            If method = "" Then

                ' An empty method means no order type was chosen yet. Nothing below can run
                ' without it, because the bank setting key is derived from it.
                Dim frm As New frmDialog("You must select an order method to continue!")

                Try
                    frm.ShowDialog()
                Finally

                    If frm IsNot Nothing Then frm.Dispose()

                End Try

                Exit Sub

            End If


            ' Maps the order method code to the settings_pos key that says whether personal banks
            ' are allowed. Codes not listed, such as "U", "F" or "G", use the dine-in key.
            Select Case method  'select each type and modify bank field to correct name for given method
                Case "D"
                    bank = "bank_dinein"
                Case "T"
                    bank = "bank_takeout"
                Case "V"
                    bank = "bank_delivery"
                Case "L"
                    bank = "bank_table"
                Case "B"
                    bank = "bank_bar"
                Case Else
                    bank = "bank_dinein" ' keep default on this one
            End Select

            ' With a till, the bank setting is only checked when the user is not assigned to this
            ' terminal's till (GetTillUser returns 0). Without a till, the setting must be "Y" for
            ' every checkout.
            If My.Settings.has_till Then
                If Till.GetTillUser(userID, My.Settings.terminal) = 0 Then
                    If Query.GetSetting(bank, "settings_pos", False, "") <> "Y" Then
                        Dim frm As New frmDialog("You are not assigned to this till and personal banks are not allowed on this order type.")
                        Try
                            frm.ShowDialog()
                        Finally
                            If frm IsNot Nothing Then frm.Dispose()
                        End Try
                        Exit Sub
                    End If
                End If
            Else
                If Query.GetSetting(bank, "settings_pos", False, "") <> "Y" Then
                    Dim frm As New frmDialog("Till not configured on this terminal and personal banks are not allowed on this order type.")
                    Try
                        frm.ShowDialog()
                    Finally
                        If frm IsNot Nothing Then frm.Dispose()
                    End Try
                    Exit Sub
                End If

            End If

            ' drive thru enabled and method is DT then create a pending ticket
            If method = "U" Then
                ' The drive-thru letter logic only runs when this terminal already has a row in
                ' orders_drivethru_letter. Without that row, "U" orders skip lettering entirely.
                SQL = "SELECT null FROM orders_drivethru_letter WHERE terminal = '" & My.Settings.terminal & "'"
                If Query.NumRows(SQL) <> 0 Then

                    SQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
                    If Query.NumRows(SQL) = 0 Then
                        ' The pending order row must exist before its order_num can be updated
                        ' below.
                        Order.CreatePending(orderID, "U", "N", My.Settings.terminal, customerID, addressID) ' only create if doesnt exist
                    End If

                    ' An empty order number means no letter has been given to this order yet. An
                    ' order that already has a letter skips the prompt.
                    If Query.SelectString(SQL, 0) = "" Then
                        ' "Continue" (Yes) advances the terminal's letter and assigns it. "End"
                        ' gives this order "Z" and removes the terminal's letter row, which ends
                        ' lettering on this terminal.
                        Dim frm As New frmConfirm("Would you like to continue or end this order?", False, "Continue", "End")
                        Try
                            If frm.ShowDialog() = DialogResult.Yes Then

                                ' insert the next letter based on the current letter
                                Dim letter As String

                                ' The next letter follows the stored one and wraps around. For
                                ' example, a stored "C" gives "D" and a stored "Z" gives "A". A
                                ' stored value outside A–Z matches no case and leaves letter as
                                ' Nothing, which concatenates as an empty string.
                                SQL = "SELECT letter FROM orders_drivethru_letter WHERE terminal = '" & My.Settings.terminal & "'"
                                If Query.NumRows(SQL) = 0 Then
                                    letter = "A"
                                Else
                                    Select Case Query.SelectString(SQL, 0)
                                        Case "A"
                                            letter = "B"
                                        Case "B"
                                            letter = "C"
                                        Case "C"
                                            letter = "D"
                                        Case "D"
                                            letter = "E"
                                        Case "E"
                                            letter = "F"
                                        Case "F"
                                            letter = "G"
                                        Case "G"
                                            letter = "H"
                                        Case "H"
                                            letter = "I"
                                        Case "I"
                                            letter = "J"
                                        Case "J"
                                            letter = "K"
                                        Case "K"
                                            letter = "L"
                                        Case "L"
                                            letter = "M"
                                        Case "M"
                                            letter = "N"
                                        Case "N"
                                            letter = "O"
                                        Case "O"
                                            letter = "P"
                                        Case "P"
                                            letter = "Q"
                                        Case "Q"
                                            letter = "R"
                                        Case "R"
                                            letter = "S"
                                        Case "S"
                                            letter = "T"
                                        Case "T"
                                            letter = "U"
                                        Case "U"
                                            letter = "V"
                                        Case "V"
                                            letter = "W"
                                        Case "W"
                                            letter = "X"
                                        Case "X"
                                            letter = "Y"
                                        Case "Y"
                                            letter = "Z"
                                        Case "Z"
                                            letter = "A"

                                    End Select

                                End If

                                ' Deleting before inserting keeps at most one letter row per
                                ' terminal, so the SELECT above reads a single current letter.
                                SQL = "DELETE FROM orders_drivethru_letter WHERE terminal = '" & My.Settings.terminal & "'"
                                Query.NonQuery(SQL)

                                SQL = "INSERT INTO orders_drivethru_letter (terminal, letter) VALUES ('" & My.Settings.terminal & "','" & letter & "')"
                                Query.NonQuery(SQL)

                                SQL = "UPDATE orders_pending SET order_num = '" & letter & "' WHERE id = " & orderID
                                Query.NonQuery(SQL)

                            Else ' end this queue specifi customer order
                                Dim letter As String = "Z"
                                SQL = "UPDATE orders_pending SET order_num = '" & letter & "' WHERE id = " & orderID
                                Query.NonQuery(SQL)

                                ' Clearing the row means the next drive-thru checkout on this
                                ' terminal finds no letter row and skips lettering.
                                SQL = "DELETE FROM orders_drivethru_letter WHERE terminal = '" & My.Settings.terminal & "'"
                                Query.NonQuery(SQL)
                            End If
                        Finally
                            If frm IsNot Nothing Then frm.Dispose()
                        End Try
                    End If
                End If
            End If

            ' Only lines with a nonzero itemID count. A cart holding nothing but itemID 0 rows is
            ' treated as empty.
            SQL = "SELECT COUNT(*) FROM pending_order WHERE id = " & orderID & " AND itemID != 0"
            If Query.SelectInteger(SQL, 0) = 0 Then
                ' make sure the cart has atleast 1 item in it
                Dim frm As New frmDialog("In order to checkout, you must have at least 1 item in the order.")
                Try
                    frm.ShowDialog()
                Finally
                    If frm IsNot Nothing Then frm.Dispose()
                End Try
            Else

                'create order number based on order type here
                If method = "F" And Query.GetSetting("for_here_number", "settings_pos", False, "") = "Y" Then
                    txtOrderNum.Text = ""
                    SQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
                    If Query.NumRows(SQL) = 0 Then ' only create if doesnt exist
                        ' The pending row is created before the prompt, so cancelling the number
                        ' dialog still leaves that row in place.
                        Order.CreatePending(orderID, method, "N", My.Settings.terminal, customerID, addressID)
                        Dim frm2 As New frmOrderNumSeq
                        ' The dialog writes its result into txtOrderNum, which was cleared just
                        ' above so an earlier order's number cannot leak into this one.
                        frm2.textBox = txtOrderNum
                        Try
                            If frm2.ShowDialog() <> DialogResult.OK Then ' show the form to fill in the order number
                                Exit Sub ' exit if cancel
                            End If
                        Finally
                            If frm2 IsNot Nothing Then frm2.Dispose()
                        End Try
                        SQL = "UPDATE orders_pending SET order_num = '" & Query.EscapeString(txtOrderNum.Text) & "' WHERE id = " & orderID
                        Query.NonQuery(SQL)
                    Else
                        If Query.SelectString(SQL, 0) = "" Then
                            Dim frm2 As New frmOrderNumSeq
                            frm2.textBox = txtOrderNum
                            Try
                                If frm2.ShowDialog() <> DialogResult.OK Then ' show the form to fill in the order number
                                    Exit Sub ' exit if cancel
                                End If
                            Finally
                                If frm2 IsNot Nothing Then frm2.Dispose()
                            End Try
                            SQL = "UPDATE orders_pending SET order_num = '" & Query.EscapeString(txtOrderNum.Text) & "' WHERE id = " & orderID
                            Query.NonQuery(SQL)
                        End If
                    End If
                End If

                ' A customerID of 0 or 1 is treated as "no real customer". Only then is a name
                ' asked for, and only when for_here_name is "Y".
                If method = "F" And (customerID = 1 Or customerID = 0) And Query.GetSetting("for_here_name", "settings_pos", False, "") = "Y" Then ' get name if for eere pickup and the ID is not set
                    SQL = "SELECT null FROM orders_pending WHERE id = " & orderID
                    If Query.NumRows(SQL) = 0 Then
                        Order.CreatePending(orderID, method, "N", My.Settings.terminal, customerID, addressID) ' only create if doesnt exist
                    End If
                    Dim frm As New frmInput("Enter Customer Name")
                    frm.textBox = txtAddFName
                    Try
                        If frm.ShowDialog() <> DialogResult.OK Then ' show the form to fill in the customer name
                            Exit Sub ' exit if cancel
                        End If
                    Finally
                        If frm IsNot Nothing Then frm.Dispose()
                    End Try
                    ' The new customer's ID is read back in the same command as the insert.
                    SQL = "INSERT INTO customers (fname, discard) VALUES (ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(txtAddFName.Text) & "'),'Y'); SELECT CAST(SCOPE_IDENTITY() AS int)"
                    ' The new identity replaces customerID, so the order now points at the newly
                    ' inserted customer.
                    customerID = Query.SelectInteger(SQL, 0)
                    SQL = "UPDATE orders_pending SET customer_id = " & customerID & " WHERE id = " & orderID
                    Query.NonQuery(SQL) ' save the customer ID to the orders setting in pos_pending
                End If

                ' Same name prompt as the for-here case, but for method "G" and controlled by the
                ' togo_name setting.
                If method = "G" And (customerID = 1 Or customerID = 0) And Query.GetSetting("togo_name", "settings_pos", False, "") = "Y" Then ' get name if for eere pickup and the ID is not set
                    SQL = "SELECT null FROM orders_pending WHERE id = " & orderID
                    If Query.NumRows(SQL) = 0 Then
                        Order.CreatePending(orderID, method, "N", My.Settings.terminal, customerID, addressID) ' only create if doesnt exist
                    End If
                    Dim frm As New frmInput("Enter Customer Name")
                    frm.textBox = txtAddFName
                    Try
                        If frm.ShowDialog() <> DialogResult.OK Then ' show the form to fill in the customer name
                            Exit Sub ' exit if cancel
                        End If
                    Finally
                        If frm IsNot Nothing Then frm.Dispose()
                    End Try
                    SQL = "INSERT INTO customers (fname, discard) VALUES (ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(txtAddFName.Text) & "'),'Y'); SELECT CAST(SCOPE_IDENTITY() AS int)"
                    customerID = Query.SelectInteger(SQL, 0)
                    SQL = "UPDATE orders_pending SET customer_id = " & customerID & " WHERE id = " & orderID
                    Query.NonQuery(SQL) ' save the customer ID to the orders setting in pos_pending
                ElseIf method = "G" And (customerID = 1 Or customerID = 0) And Query.GetSetting("togo_name", "settings_pos", False, "") = "F" Then ' show customer search here  ' get name if for eere pickup and the ID is not set

                    ' With togo_name set to "F", no quick name prompt is offered. The customer
                    ' panel is opened instead, and checkout stops until a customer is chosen.
                    Dim frm As New frmDialog("You must enter a customer name to continue.")

                    Try
                        frm.ShowDialog()
                    Finally
                        If frm IsNot Nothing Then frm.Dispose()
                    End Try


                    CleanCustomer()
                    pnlCustomer.Visible = True
                    pnlCustomer.BringToFront()
                    Exit Sub


                End If

                ' The info and all-items views are switched off before leaving the order screen.
                showInfo = False
                showAllItems = False
                ' Written even when customerID did not change, so orders_pending always matches
                ' the form's current customer before checkout proceeds.
                SQL = "UPDATE orders_pending SET customer_id = " & customerID & " WHERE id = " & orderID
                Query.NonQuery(SQL) ' save the customer ID to the orders setting in pos_pending

                Dim itemCount As Integer = 0
                ' GROUP BY ticket returns one row per distinct ticket among open lines. itemCount
                ' therefore counts tickets, not items. For example, lines on tickets 1, 1 and 2
                ' give 2.
                SQL = "SELECT null FROM pending_order WHERE id = " & orderID & " AND status = 'O' GROUP BY ticket"
                Try
                    myConn = New SqlConnection(myConnString)
                    myConn.Open()
                    myCommand = New SqlCommand(SQL, myConn)
                    myReader = myCommand.ExecuteReader
                    While myReader.Read
                        itemCount += 1
                    End While
                    myReader.Close()
                    myCommand.Dispose()
                    myConn.Close()
                    myConn.Dispose()
                Catch ex As Exception
                    ' On a failed read, itemCount keeps whatever was counted before the error.
                    ErrorLog.AppEventLog(ex, SQL)
                    myConn.Dispose()
                End Try

                ' Exactly one open ticket goes straight to payment. Zero or several open tickets
                ' go to the ticket panel, where the order can be split or chosen.
                If itemCount = 1 Then
                    Dim popCheckout As New frmCheckout
                    popCheckout.chars = chars
                    popCheckout.chars1 = 32
                    popCheckout.chars2 = 32
                    popCheckout.chars3 = 32
                    popCheckout.chars4 = 32
                    popCheckout.chars5 = 32
                    popCheckout.chars6 = 32
                    popCheckout._CustID = customerID
                    popCheckout._OrderID = orderID
                    popCheckout._Terminal = My.Settings.terminal
                    ' Passing the form lets frmCheckout call back into this screen while it is
                    ' open.
                    popCheckout.formMain = Me
                    Try
                        popCheckout.ShowDialog()
                    Finally
                        If popCheckout IsNot Nothing Then popCheckout.Dispose()
                    End Try
                    ' Once the checkout dialog closes, the sub-item pages are hidden and the menu
                    ' is redrawn for the last category.
                    pnlSubItemPages.Visible = False
                    PopulateMenu(lastCatID)
                Else

                    ' Tickets are refreshed first. bigTicket then becomes the lowest-numbered
                    ' unpaid ticket, or 0 if there is none.
                    Cart.UpdateTickets(orderID)

                    SQL = "SELECT TOP 1 ticket FROM orders_tickets WHERE paid = 'N' AND order_id = " & orderID & " ORDER BY ticket "
                    bigTicket = Query.SelectInteger(SQL, 0)
                    ticket2 = 0
                    ticket3 = 0
                    ticket4 = 0

                    Dim i As Integer = 0
                    ' Up to three other tickets fill ticket2, ticket3 and ticket4 in the order
                    ' returned, sorted by paid flag and then by ticket number.
                    SQL = "SELECT TOP 3 ticket FROM orders_tickets WHERE order_id = " & orderID & " AND ticket <> " & bigTicket & " ORDER BY paid, ticket"
                    Try
                        myConn = New SqlConnection(myConnString)
                        myConn.Open()
                        myCommand = New SqlCommand(SQL, myConn)
                        myReader = myCommand.ExecuteReader
                        While myReader.Read

                            i += 1

                            Select Case i
                                Case 1
                                    ticket2 = myReader.GetValue(0)
                                Case 2
                                    ticket3 = myReader.GetValue(0)
                                Case 3
                                    ticket4 = myReader.GetValue(0)
                            End Select

                        End While
                        myReader.Close()
                        myCommand.Dispose()
                        myConn.Close()
                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, SQL)
                    Finally
                        myConn.Dispose()
                    End Try

                    ' Any slot left at 0 is filled with numbers above the current maximum. For
                    ' example, with tickets 1 and 2 and bigTicket 1, ticket2 is 2, and the MAX
                    ' query gives 2, so ticket3 becomes 3 and ticket4 becomes 4. With only ticket
                    ' 1 present, the slots become 2, 3 and 4.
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


                    ' Shows the ticket panel and hides the order controls. btnCurrentOrder stays
                    ' visible so the user can return to the order.
                    pnlTickets.Visible = True
                    PopulateTickets()
                    pnlOrder.Visible = False
                    btnSaveOrder.Visible = False
                    btnSendForHere.Visible = False
                    btnSendDT.Visible = False
                    btnSendKit.Visible = False
                    btnCurrentOrder.Visible = True
                    pnlCart.Visible = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the same controls as the multi-ticket checkout branch. It leaves pnlTickets and
    ''' btnCurrentOrder as they are.
    ''' </summary>
    Public Sub HideAll()
        pnlOrder.Visible = False
        btnSaveOrder.Visible = False
        btnSendForHere.Visible = False
        btnSendDT.Visible = False
        btnSendKit.Visible = False
        pnlCart.Visible = False
    End Sub

    ''' <summary>
    ''' Resets the order screen. Menu buttons are hidden until PopulateCategory shows the right
    ''' ones, the cart lists are reloaded for the current orderID, and the view flags are cleared.
    ''' </summary>
    Public Sub StartNewOrder()
        For Each button In btnMenuList ' hide all menu item buttons
            button.Visible = False
        Next

        Cart.LoadCart(cartItems, cartOptions, orderID)

        addVIP = False
        showInfo = False
        showAllItems = False

        ' A first_cat of 0 keeps the current catNum. Otherwise the view jumps to the page of the
        ' configured first category before the categories are drawn.
        If My.Settings.first_cat <> 0 Then
            SQL = "SELECT page FROM menu_category WHERE cat_id = " & My.Settings.first_cat
            catNum = Query.SelectInteger(SQL, 0)
        End If

        PopulateCategory()

    End Sub

#End Region

#End Region


End Class
