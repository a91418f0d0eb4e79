' Finishes an order from the order screen through the Continue and End buttons, resets those
' buttons after a send, and starts a new order. Continue and End both check CheckRequired, may
' flag the order's pending_order rows for removal, and then branch on the shared method field.
' Method "U" works with a per-terminal drive-through letter in orders_drivethru_letter. The other
' methods ask For Here or To Go when method is unset, may prompt for an order number or a customer
' name, and then call SendKitchen. Each send paints the clicked button blue and enables tmrSent,
' whose tick restores the normal colours. The form fields orderID, customerID, addressID, method
' and SQL are read and written throughout.
Imports System
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports MELRATRA
Imports ObtaDor
Imports EvveTiaLib
Imports GiftCardLib
Imports System.Runtime.InteropServices.Marshal
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub btnContinue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        ' CheckRequired returns an empty string when the order may proceed. Any other text is
        ' shown in a dialog and nothing is sent or written.
        Dim buttonMsg As String = CheckRequired(False)
        If buttonMsg <> "" Then
            Using frmDialog As New frmDialog(buttonMsg)
                frmDialog.ShowDialog()
            End Using
        Else
            showInfo = False
            ' VB's Or evaluates both sides, so the settings query runs even when the local setting
            ' is already True. The value "I" from settings_pos, or the local override, marks every
            ' pending_order row of this order with remove = 'Y'.
            If My.Settings.remove_override = True Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "I" Then
                SQL = "UPDATE pending_order SET remove = 'Y' WHERE id = '" & orderID & "'"
                Query.NonQuery(SQL)
            End If
            ' Method "U" takes the drive-through path, which labels the order with a rotating
            ' letter instead of asking for a number or name.
            If method = "U" Then
                SQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
                ' The orders_pending row is created first when it is missing, so the UPDATE of
                ' order_num further down has a row to change.
                If Query.NumRows(SQL) = 0 Then
                    Order.CreatePending(orderID, "U", "N", My.Settings.terminal, customerID, addressID)
                End If
                ' The same query runs again after a possible insert. A letter is assigned only
                ' when order_num is still empty, so pressing Continue again on a lettered order
                ' keeps its letter and does not advance the terminal's sequence.
                If Query.SelectString(SQL, 0) = "" Then
                    Dim newLetter As String
                    SQL = "SELECT letter FROM orders_drivethru_letter WHERE terminal = '" & My.Settings.terminal & "'"
                    If Query.NumRows(SQL) = 0 Then
                        ' A terminal with no stored letter starts at "A".
                        newLetter = "A"
                    Else
                        Dim letter As String = Query.SelectString(SQL, 0)
                        ' The stored letter moves on by one and wraps from Z back to A. For
                        ' example, a stored "C" gives "D" and a stored "Z" gives "A".
                        Select Case letter
                            Case "A"
                                newLetter = "B"
                            Case "B"
                                newLetter = "C"
                            Case "C"
                                newLetter = "D"
                            Case "D"
                                newLetter = "E"
                            Case "E"
                                newLetter = "F"
                            Case "F"
                                newLetter = "G"
                            Case "G"
                                newLetter = "H"
                            Case "H"
                                newLetter = "I"
                            Case "I"
                                newLetter = "J"
                            Case "J"
                                newLetter = "K"

                            Case "K"
                                newLetter = "L"
                            Case "L"
                                newLetter = "M"
                            Case "M"
                                newLetter = "N"
                            Case "N"
                                newLetter = "O"
                            Case "O"
                                newLetter = "P"
                            Case "P"
                                newLetter = "Q"
                            Case "Q"
                                newLetter = "R"
                            Case "R"
                                newLetter = "S"
                            Case "S"
                                newLetter = "T"
                            Case "T"
                                newLetter = "U"

                            Case "U"
                                newLetter = "V"
                            Case "V"
                                newLetter = "W"
                            Case "W"
                                newLetter = "X"
                            Case "X"
                                newLetter = "Y"
                            Case "Y"
                                newLetter = "Z"
                            Case "Z"
                                newLetter = "A"
                        End Select
                    End If
                    ' Deleting before inserting keeps one letter row per terminal for the next
                    ' lookup.
                    SQL = "DELETE FROM orders_drivethru_letter WHERE terminal = '" & My.Settings.terminal & "'"
                    Query.NonQuery(SQL)
                    SQL = "INSERT INTO orders_drivethru_letter (terminal, letter) VALUES ('" & My.Settings.terminal & "','" & newLetter & "')"
                    Query.NonQuery(SQL)
                    SQL = "UPDATE orders_pending SET order_num = '" & newLetter & "' WHERE id = " & orderID
                    Query.NonQuery(SQL)

                End If

                ' Drive-through orders are sent with an empty second argument, while the
                ' non-drive-through Continue path passes "C".
                SendKitchen(orderID, "")
                ' The Tag names a theme colour that applyButtonTheme paints. Blue marks a
                ' completed send until tmrSent fires.
                btnContinue.Tag = "btnColorBlue"
                frmLogin.applyButtonTheme(btnContinue)
                tmrSent.Enabled = True
            Else
                ' With no method yet, the operator chooses. Yes maps to "F" and No to "G". Any
                ' other result, such as closing the dialog, leaves method empty and leaves the
                ' handler without sending.
                If method = "" Then
                    Using frmConfirm As New frmConfirm("For Here or To Go?", False, "For Here", "To Go")
                        If frmConfirm.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                            method = "F"
                        ElseIf frmConfirm.DialogResult = Windows.Forms.DialogResult.No Then
                            method = "G"
                        Else
                            Exit Sub
                        End If
                    End Using
                End If
                If method = "F" And Query.GetSetting("for_here_number", "settings_pos", False, "") = "Y" Then
                    ' The box is cleared so the number dialog starts empty and cannot reuse the
                    ' previous order's number.
                    txtOrderNum.Text = ""
                    SQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
                    ' If the operator cancels the number dialog after the row was created, the row
                    ' stays with an empty order_num. The next click then takes the Else branch and
                    ' asks again.
                    If Query.NumRows(SQL) = 0 Then
                        Order.CreatePending(orderID, method, "N", My.Settings.terminal, customerID, addressID)
                        Using frmSeq As New frmOrderNumSeq With {.textBox = txtOrderNum}
                            If frmSeq.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                        End Using
                        ' The typed number goes through Query.EscapeString before it is placed in
                        ' the quoted SQL literal.
                        SQL = "UPDATE orders_pending SET order_num = '" & Query.EscapeString(txtOrderNum.Text) & "' WHERE id = " & orderID
                        Query.NonQuery(SQL)
                    Else
                        If Query.SelectString(SQL, 0) = "" Then
                            Using frmSeq As New frmOrderNumSeq With {.textBox = txtOrderNum}
                                If frmSeq.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                            End Using
                            SQL = "UPDATE orders_pending SET order_num = '" & Query.EscapeString(txtOrderNum.Text) & "' WHERE id = " & orderID
                            Query.NonQuery(SQL)
                        End If
                    End If

                End If
                ' A name is asked for only on To Go orders whose customerID is 0 or 1 and only
                ' when togo_name is "Y". Once the new customer id is stored, later clicks skip
                ' this prompt because customerID is no longer 0 or 1.
                If method = "G" And (customerID = 1 Or customerID = 0) And Query.GetSetting("togo_name", "settings_pos", False, "") = "Y" Then
                    ' Selecting null only tests whether the row exists; no column value is read.
                    SQL = "SELECT null FROM orders_pending WHERE id = " & orderID
                    If Query.NumRows(SQL) = 0 Then
                        Order.CreatePending(orderID, method, "N", My.Settings.terminal, customerID, addressID)
                    End If
                    ' The dialog writes into txtAddFName through its textBox property, and the
                    ' name is read from there below.
                    Using frmInput As New frmInput("Enter Customer Name") With {.textBox = txtAddFName}
                        If frmInput.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                    End Using
                    ' The typed name is stored as a customer row with discard = 'Y' and linked to
                    ' this order.
                    ' The insert itself returns the customer_id of the row it created.
                    SQL = "INSERT INTO customers (fname, discard) VALUES (ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(txtAddFName.Text) & "'),'Y'); SELECT CAST(SCOPE_IDENTITY() AS int)"
                    ' customerID now holds the new row's id, and the next statement links the
                    ' order to it.
                    customerID = Query.SelectInteger(SQL, 0)
                    SQL = "UPDATE orders_pending SET customer_id = " & customerID & " WHERE id = " & orderID
                    Query.NonQuery(SQL)
                ElseIf method = "G" And (customerID = 1 Or customerID = 0) And Query.GetSetting("togo_full", "settings_pos", False, "") = "Y" Then
                    Using frmDia As New frmDialog("You must enter a customer name to continue.")
                        frmDia.ShowDialog()
                    End Using
                    CleanCustomer()
                    pnlCustomer.Visible = True
                    pnlCustomer.BringToFront()
                    Exit Sub

                End If
                ' The non-drive-through Continue path sends with "C". The End handler sends the
                ' same kind of order with "E".
                SendKitchen(orderID, "C")
                btnContinue.Tag = "btnColorBlue"
                frmLogin.applyButtonTheme(btnContinue)
                tmrSent.Enabled = True
            End If


            ' Order info refreshes after either send path. The early Exit Sub statements above
            ' skip it.
            ShowOrderInfo()
        End If
    End Sub

    ''' <summary>
    ''' End repeats the Continue flow but closes out the order. It also handles the case where the
    ''' order has no item rows.
    ''' </summary>
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Dim buttonMsg As String = CheckRequired(False)
        If buttonMsg <> "" Then
            Using frmDialog As New frmDialog(buttonMsg)
                frmDialog.ShowDialog()
            End Using
        Else
            showInfo = False
            If My.Settings.remove_override = True Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "I" Then
                SQL = "UPDATE pending_order SET remove = 'Y' WHERE id = '" & orderID & "'"
                Query.NonQuery(SQL)
            End If
            ' When pending_order has no rows for this order, no kitchen send happens. An end slip
            ' is created for this terminal, the user and the station1 setting, and ShowOrderInfo
            ' is not called.
            SQL = "SELECT null FROM pending_order WHERE id = " & orderID
            If Query.NumRows(SQL) = 0 Then
                Dim endSlip As String = Order.CreateEndSlip(My.Settings.terminal, userID, Query.GetSetting("station1", "settings_pos", False, ""))
                btnEnd.Tag = "btnColorBlue"
                frmLogin.applyButtonTheme(btnEnd)
                tmrSent.Enabled = True
            Else
                If method = "U" Then
                    SQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
                    If Query.NumRows(SQL) = 0 Then
                        Order.CreatePending(orderID, "U", "N", My.Settings.terminal, customerID, addressID)
                    End If
                    ' An empty or "0" order number is replaced with "Z" rather than taking the
                    ' next letter in the sequence.
                    If Query.SelectString(SQL, 0) = "" OrElse Query.SelectString(SQL, 0) = "0" Then
                        Dim endSlip As String = "Z"
                        SQL = "UPDATE orders_pending SET order_num = '" & endSlip & "' WHERE id = " & orderID
                        Query.NonQuery(SQL)
                    End If
                    ' Removing the terminal's letter row restarts the sequence. The next
                    ' drive-through Continue on this terminal finds no row and assigns "A".
                    SQL = "DELETE FROM orders_drivethru_letter WHERE terminal = '" & My.Settings.terminal & "'"
                    Query.NonQuery(SQL)

                    SendKitchen(orderID, "")
                    btnEnd.Tag = "btnColorBlue"
                    frmLogin.applyButtonTheme(btnEnd)
                    tmrSent.Enabled = True
                Else
                    If method = "" Then
                        Using frmConfirm As New frmConfirm("For Here or To Go?", False, "For Here", "To Go")
                            If frmConfirm.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                                method = "F"
                            ElseIf frmConfirm.DialogResult = Windows.Forms.DialogResult.No Then
                                method = "G"
                            Else
                                Exit Sub
                            End If
                        End Using
                    End If
                    If method = "F" And Query.GetSetting("for_here_number", "settings_pos", False, "") = "Y" Then
                        txtOrderNum.Text = ""
                        SQL = "SELECT order_num FROM orders_pending WHERE id = " & orderID
                        If Query.NumRows(SQL) = 0 Then
                            Order.CreatePending(orderID, method, "N", My.Settings.terminal, customerID, addressID)
                            Using frmSeq As New frmOrderNumSeq With {.textBox = txtOrderNum}
                                If frmSeq.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                            End Using
                            SQL = "UPDATE orders_pending SET order_num = '" & Query.EscapeString(txtOrderNum.Text) & "' WHERE id = " & orderID
                            Query.NonQuery(SQL)
                        Else
                            If Query.SelectString(SQL, 0) = "" Then
                                Using frmSeq As New frmOrderNumSeq With {.textBox = txtOrderNum}
                                    If frmSeq.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                                End Using
                                SQL = "UPDATE orders_pending SET order_num = '" & Query.EscapeString(txtOrderNum.Text) & "' WHERE id = " & orderID
                                Query.NonQuery(SQL)
                            End If
                        End If

                    End If
                    If method = "G" And (customerID = 1 Or customerID = 0) And Query.GetSetting("togo_name", "settings_pos", False, "") = "Y" Then
                        SQL = "SELECT null FROM orders_pending WHERE id = " & orderID
                        If Query.NumRows(SQL) = 0 Then
                            Order.CreatePending(orderID, method, "N", My.Settings.terminal, customerID, addressID)
                        End If
                        Using frmInput As New frmInput("Enter Customer Name") With {.textBox = txtAddFName}
                            If frmInput.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                        End Using
                        SQL = "INSERT INTO customers (fname, discard) VALUES (ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE','" & Query.EscapeString(txtAddFName.Text) & "'),'Y'); SELECT CAST(SCOPE_IDENTITY() AS int)"
                        customerID = Query.SelectInteger(SQL, 0)
                        SQL = "UPDATE orders_pending SET customer_id = " & customerID & " WHERE id = " & orderID
                        Query.NonQuery(SQL)
                    ElseIf method = "G" And (customerID = 1 Or customerID = 0) And Query.GetSetting("togo_full", "settings_pos", False, "") = "Y" Then
                        Using frmDia As New frmDialog("You must enter a customer name to continue.")
                            frmDia.ShowDialog()
                        End Using
                        CleanCustomer()
                        pnlCustomer.Visible = True
                        pnlCustomer.BringToFront()
                        Exit Sub

                    End If
                    ' The End path sends with "E", unlike the "C" used by Continue.
                    SendKitchen(orderID, "E")
                    btnEnd.Tag = "btnColorBlue"
                    frmLogin.applyButtonTheme(btnEnd)
                    tmrSent.Enabled = True
                End If
                ' Runs only when the order has item rows and the handler did not exit early.
                ShowOrderInfo()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The timer switches itself off first, so each send restores the colours once: End red,
    ''' Continue blue and SendDT sapphire.
    ''' </summary>
    Private Sub tmrSent_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSent.Tick
        tmrSent.Enabled = False
        btnEnd.Tag = "btnColorRed"
        btnContinue.Tag = "btnColorBlue"
        btnSendDT.Tag = "btnColorSapphire"
        frmLogin.applyButtonTheme(btnEnd)
        frmLogin.applyButtonTheme(btnContinue)
        frmLogin.applyButtonTheme(btnSendDT)
    End Sub

    Private Sub btnNewOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewOrder.Click
        ' The same removal flagging as in Continue and End, applied to the order being left.
        If My.Settings.remove_override = True Or Query.GetSetting("override_remove_item", "settings_pos", False, "") = "I" Then
            SQL = "UPDATE pending_order SET remove = 'Y' WHERE id = '" & orderID & "'"
            Query.NonQuery(SQL)
        End If
        ' With kitchen_selection "A", the current order is sent with an empty second argument
        ' before the screen is reset.
        If My.Settings.kitchen_selection = "A" Then
            SendKitchen(orderID, "")
        End If
        ' Every order, cart and kitchen control is hidden and pnlOrderType is shown, so the next
        ' step is choosing an order type.
        gotoBar = True
        btnTables.Visible = False
        btnSendKit.Visible = False
        btnManage.Visible = False
        btnBarSelectTable.Visible = False
        pnlTickets.Visible = False
        pnlOrder.Visible = False
        btnSaveOrder.Visible = False
        btnSendForHere.Visible = False
        btnSendDT.Visible = False
        btnSendKit.Visible = False
        pnlCart.Visible = False
        pnlKitchen.Visible = False
        pnlOrderType.Visible = True
        btnCurrentOrder.Visible = False
        ' The cart contents are reset after the cart panel is hidden, so the next order starts
        ' from an empty cart.
        pnlCartReset()
        pnlCPanel.Visible = False
        ' The table list is rebuilt only when the station_tables setting is on.
        If My.Settings.station_tables = True Then
            PopulateTables()
        End If
    End Sub


End Class
