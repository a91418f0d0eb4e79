' Handles the per-ticket buttons on the main order screen: moving items off a ticket, toggling
' gratuity, and toggling tax exemption, each aimed at one of bigTicket, ticket2, ticket3 or
' ticket4 within the current orderID. Every handler builds its statement in the shared form-level
' SQL field and runs it through Query, so each step overwrites the previous text before it
' executes. Password dialogs gate an action either always (tax exemption) or when a settings_pos
' flag is "Y" (transfer, gratuity). Button state is recorded as a color name in the button's Tag
' and then drawn by frmLogin.applyButtonTheme. After a transfer under method "B", the stored
' orders_tabs total is recalculated from the reloaded cart.
Imports System.Drawing.Printing
Imports System.Drawing
Imports AxGIFTCARDLib

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "ticket_buttons"

    ''' <summary>
    ''' Moves items off the first ticket (bigTicket) with frmTableTransfer_Ticket. The orders_tabs
    ''' update at the end runs whether the transfer dialog returns OK or is cancelled; only a failed
    ''' password prompt skips it.
    ''' </summary>
    Private Sub btnTransfer1_Click(sender As System.Object, e As System.EventArgs) Handles btnTransfer1.Click
        If Query.GetSetting("override_transfer", "settings_pos") = "Y" Then
            ' frmPassword gets formMain and formLogin before it is shown. Any result other than OK
            ' leaves the handler before the transfer form opens.
            Using formPassword As New frmPassword("Transfer Ticket?", 0, "Main", "transfer")
                formPassword.formMain = Me
                formPassword.formLogin = formLogin
                If formPassword.ShowDialog <> DialogResult.OK Then Exit Sub
            End Using
        End If
        Using formTableTransfer_Ticket As New frmTableTransfer_Ticket(userID, orderID, bigTicket)
            formTableTransfer_Ticket.formMain = Me

            ' The ticket display is rebuilt only after the transfer dialog returns OK.
            If formTableTransfer_Ticket.ShowDialog() = DialogResult.OK Then
                If method = "L" Then
                    PopulateTickets()
                Else
                    PopulateTickets()
                End If
            End If
        End Using

        ' Under method "B" the orders_tabs row has to match what is left on the order once items
        ' have moved.
        If method = "B" Then
            SQL = "SELECT itemID FROM pending_order WHERE id = '" & orderID & "' AND status = 'O'"
            ' A zero from SelectInteger sends the order down the close path: total set to 0 and
            ' status 'C', matched by order_id.
            If Query.SelectInteger(SQL) = 0 Then
                SQL = "UPDATE orders_tabs SET total = '0', status = 'C' WHERE order_id = '" & orderID & "'"
                Query.NonQuery(SQL)
            Else
                ' cartItems and cartOptions are reloaded from the database so GetGrandTotal sees
                ' the contents after the transfer. The total is then written by tabID, while the
                ' close path above matches on order_id.
                Cart.LoadCart(cartItems, cartOptions, orderID)
                SQL = "UPDATE orders_tabs SET total = '" & CDec(Cart.GetGrandTotal(orderID, cartItems, cartOptions)) & "' WHERE tab_id = '" & tabID & "'"
                Query.NonQuery(SQL)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as btnTransfer1_Click, applied to ticket2.
    ''' </summary>
    Private Sub btnTransfer2_Click(sender As System.Object, e As System.EventArgs) Handles btnTransfer2.Click
        If Query.GetSetting("override_transfer", "settings_pos") = "Y" Then
            Using formPassword As New frmPassword("Transfer Ticket?", 0, "Main", "transfer")
                formPassword.formMain = Me
                formPassword.formLogin = formLogin
                If formPassword.ShowDialog <> DialogResult.OK Then Exit Sub
            End Using
        End If
        Using formTableTransfer_Ticket As New frmTableTransfer_Ticket(userID, orderID, ticket2)
            formTableTransfer_Ticket.formMain = Me

            If formTableTransfer_Ticket.ShowDialog() = DialogResult.OK Then
                If method = "L" Then
                    PopulateTickets()
                Else
                    PopulateTickets()
                End If
            End If
        End Using

        If method = "B" Then
            SQL = "SELECT itemID FROM pending_order WHERE id = '" & orderID & "' AND status = 'O'"
            If Query.SelectInteger(SQL) = 0 Then
                SQL = "UPDATE orders_tabs SET total = '0', status = 'C' WHERE order_id = '" & orderID & "'"
                Query.NonQuery(SQL)
            Else
                Cart.LoadCart(cartItems, cartOptions, orderID)
                SQL = "UPDATE orders_tabs SET total = '" & CDec(Cart.GetGrandTotal(orderID, cartItems, cartOptions)) & "' WHERE tab_id = '" & tabID & "'"
                Query.NonQuery(SQL)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as btnTransfer1_Click, applied to ticket3.
    ''' </summary>
    Private Sub btnTransfer3_Click(sender As System.Object, e As System.EventArgs) Handles btnTransfer3.Click
        If Query.GetSetting("override_transfer", "settings_pos") = "Y" Then
            Using formPassword As New frmPassword("Transfer Ticket?", 0, "Main", "transfer")
                formPassword.formMain = Me
                formPassword.formLogin = formLogin
                If formPassword.ShowDialog <> DialogResult.OK Then Exit Sub
            End Using
        End If
        Using formTableTransfer_Ticket As New frmTableTransfer_Ticket(userID, orderID, ticket3)
            formTableTransfer_Ticket.formMain = Me

            If formTableTransfer_Ticket.ShowDialog() = DialogResult.OK Then
                If method = "L" Then
                    PopulateTickets()
                Else
                    PopulateTickets()
                End If
            End If
        End Using

        If method = "B" Then
            SQL = "SELECT itemID FROM pending_order WHERE id = '" & orderID & "' AND status = 'O'"
            If Query.SelectInteger(SQL) = 0 Then
                SQL = "UPDATE orders_tabs SET total = '0', status = 'C' WHERE order_id = '" & orderID & "'"
                Query.NonQuery(SQL)
            Else
                Cart.LoadCart(cartItems, cartOptions, orderID)
                SQL = "UPDATE orders_tabs SET total = '" & CDec(Cart.GetGrandTotal(orderID, cartItems, cartOptions)) & "' WHERE tab_id = '" & tabID & "'"
                Query.NonQuery(SQL)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as btnTransfer1_Click, applied to ticket4.
    ''' </summary>
    Private Sub btnTransfer4_Click(sender As System.Object, e As System.EventArgs) Handles btnTransfer4.Click
        If Query.GetSetting("override_transfer", "settings_pos") = "Y" Then
            Using formPassword As New frmPassword("Transfer Ticket?", 0, "Main", "transfer")
                formPassword.formMain = Me
                formPassword.formLogin = formLogin
                If formPassword.ShowDialog <> DialogResult.OK Then Exit Sub
            End Using
        End If
        Using formTableTransfer_Ticket As New frmTableTransfer_Ticket(userID, orderID, ticket4)
            formTableTransfer_Ticket.formMain = Me

            If formTableTransfer_Ticket.ShowDialog() = DialogResult.OK Then
                If method = "L" Then
                    PopulateTickets()
                Else
                    PopulateTickets()
                End If
            End If
        End Using

        If method = "B" Then
            SQL = "SELECT itemID FROM pending_order WHERE id = '" & orderID & "' AND status = 'O'"
            If Query.SelectInteger(SQL) = 0 Then
                SQL = "UPDATE orders_tabs SET total = '0', status = 'C' WHERE order_id = '" & orderID & "'"
                Query.NonQuery(SQL)
            Else
                Cart.LoadCart(cartItems, cartOptions, orderID)
                SQL = "UPDATE orders_tabs SET total = '" & CDec(Cart.GetGrandTotal(orderID, cartItems, cartOptions)) & "' WHERE tab_id = '" & tabID & "'"
                Query.NonQuery(SQL)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles gratuity on bigTicket. When orders_tickets.gratuity reads "Y" it is switched to "N"
    ''' and the button turns light gray. Any other value enables gratuity, writes grat_amt, and
    ''' turns the button orange.
    ''' </summary>
    Private Sub btnGrat1_Click(sender As System.Object, e As System.EventArgs) Handles btnGrat1.Click

        SQL = "SELECT gratuity FROM orders_tickets WHERE order_id = '" & orderID & "' AND ticket = '" & bigTicket & "'"
        ' Only the exact string "Y" counts as enabled, so every other stored value falls into the
        ' enable branch.
        If Query.SelectString(SQL) = "Y" Then
            SQL = "UPDATE orders_tickets SET gratuity = 'N' WHERE order_id = '" & orderID & "' AND ticket = '" & bigTicket & "'"
            Query.NonQuery(SQL)
            CType(sender, Button).Tag = "btnColorLightGray"
        Else
            ' The override_gratuity password prompt guards only the enabling direction. Turning
            ' gratuity off never asks for a password.
            If Query.GetSetting("override_gratuity", "settings_pos") = "Y" Then
                Using formPassword As New frmPassword("Add gratuity.", 0, "Main", "gratuity")
                    formPassword.formMain = Me
                    formPassword.formLogin = formLogin
                    If formPassword.ShowDialog <> DialogResult.OK Then Exit Sub
                End Using
            End If

            ' iGrat stays 0 unless open_grat is "Y", and in that case grat_amt is written as 0.
            Dim iGrat As Integer = 0
            If Query.GetSetting("open_grat", "settings_pos") = "Y" Then
                Using formNumPad As New frmNumPad("Enter Gratuity Percentage")
                    ' frmNumPad writes its entry into txtSplit, a textbox on this form, and the
                    ' value is read from txtSplit.Text after the dialog closes. Cancelling the pad
                    ' leaves the handler before anything is written.
                    formNumPad.textBox = txtSplit
                    If formNumPad.ShowDialog <> DialogResult.OK Then Exit Sub
                End Using

                ' IsNumeric stops plain text from reaching the Integer assignment. A decimal such
                ' as "18.5" still passes and is rounded on conversion with banker's rounding, so
                ' 18.5 becomes 18 and 17.5 becomes 18.
                If Not IsNumeric(txtSplit.Text) Then
                    Using dialog As New frmDialog("Gratuity amount must be a number.")
                        dialog.ShowDialog()
                    End Using
                    Exit Sub
                End If
                iGrat = txtSplit.Text
            End If

            ' The flag and the percentage are written together in one statement, so grat_amt is
            ' replaced every time gratuity is enabled on this ticket.
            SQL = "UPDATE orders_tickets SET gratuity = 'Y', grat_amt = '" & iGrat & "' WHERE order_id = '" & orderID & "' AND ticket = '" & bigTicket & "'"
            Query.NonQuery(SQL)
            CType(sender, Button).Tag = "btnColorOrange"
        End If

        ' applyButtonTheme reads the Tag assigned in either branch, so the Tag has to be set
        ' before this call. Early Exit Sub paths skip it and leave the button as it was.
        frmLogin.applyButtonTheme(CType(sender, Button))
    End Sub

    ''' <summary>
    ''' Gratuity toggle for ticket2. Enabling sets only the gratuity flag; grat_amt is not written
    ''' and no percentage is requested.
    ''' </summary>
    Private Sub btnGrat2_Click(sender As System.Object, e As System.EventArgs) Handles btnGrat2.Click

        SQL = "SELECT gratuity FROM orders_tickets WHERE order_id = '" & orderID & "' AND ticket = '" & ticket2 & "'"
        If Query.SelectString(SQL) = "Y" Then
            SQL = "UPDATE orders_tickets SET gratuity = 'N' WHERE order_id = '" & orderID & "' AND ticket = '" & ticket2 & "'"
            Query.NonQuery(SQL)
            CType(sender, Button).Tag = "btnColorLightGray"
        Else
            If Query.GetSetting("override_gratuity", "settings_pos") = "Y" Then
                Using formPassword As New frmPassword("Add gratuity.", 0, "Main", "gratuity")
                    formPassword.formMain = Me
                    formPassword.formLogin = formLogin
                    If formPassword.ShowDialog <> DialogResult.OK Then Exit Sub
                End Using
            End If

            SQL = "UPDATE orders_tickets SET gratuity = 'Y' WHERE order_id = '" & orderID & "' AND ticket = '" & ticket2 & "'"
            Query.NonQuery(SQL)
            CType(sender, Button).Tag = "btnColorOrange"
        End If

        frmLogin.applyButtonTheme(CType(sender, Button))
    End Sub

    ''' <summary>
    ''' Gratuity toggle for ticket3, with the same flag-only enable as btnGrat2_Click.
    ''' </summary>
    Private Sub btnGrat3_Click(sender As System.Object, e As System.EventArgs) Handles btnGrat3.Click

        SQL = "SELECT gratuity FROM orders_tickets WHERE order_id = '" & orderID & "' AND ticket = '" & ticket3 & "'"
        If Query.SelectString(SQL) = "Y" Then
            SQL = "UPDATE orders_tickets SET gratuity = 'N' WHERE order_id = '" & orderID & "' AND ticket = '" & ticket3 & "'"
            Query.NonQuery(SQL)
            CType(sender, Button).Tag = "btnColorLightGray"
        Else
            If Query.GetSetting("override_gratuity", "settings_pos") = "Y" Then
                Using formPassword As New frmPassword("Add gratuity.", 0, "Main", "gratuity")
                    formPassword.formMain = Me
                    formPassword.formLogin = formLogin
                    If formPassword.ShowDialog <> DialogResult.OK Then Exit Sub
                End Using
            End If

            SQL = "UPDATE orders_tickets SET gratuity = 'Y' WHERE order_id = '" & orderID & "' AND ticket = '" & ticket3 & "'"
            Query.NonQuery(SQL)
            CType(sender, Button).Tag = "btnColorOrange"
        End If

        frmLogin.applyButtonTheme(CType(sender, Button))
    End Sub

    ''' <summary>
    ''' Gratuity toggle for ticket4, with the same flag-only enable as btnGrat2_Click.
    ''' </summary>
    Private Sub btnGrat4_Click(sender As System.Object, e As System.EventArgs) Handles btnGrat4.Click

        SQL = "SELECT gratuity FROM orders_tickets WHERE order_id = '" & orderID & "' AND ticket = '" & ticket4 & "'"
        If Query.SelectString(SQL) = "Y" Then
            SQL = "UPDATE orders_tickets SET gratuity = 'N' WHERE order_id = '" & orderID & "' AND ticket = '" & ticket4 & "'"
            Query.NonQuery(SQL)
            CType(sender, Button).Tag = "btnColorLightGray"
        Else
            If Query.GetSetting("override_gratuity", "settings_pos") = "Y" Then
                Using formPassword As New frmPassword("Add gratuity.", 0, "Main", "gratuity")
                    formPassword.formMain = Me
                    formPassword.formLogin = formLogin
                    If formPassword.ShowDialog <> DialogResult.OK Then Exit Sub
                End Using
            End If

            SQL = "UPDATE orders_tickets SET gratuity = 'Y' WHERE order_id = '" & orderID & "' AND ticket = '" & ticket4 & "'"
            Query.NonQuery(SQL)
            CType(sender, Button).Tag = "btnColorOrange"
        End If

        frmLogin.applyButtonTheme(CType(sender, Button))
    End Sub

    ''' <summary>
    ''' Toggles tax exemption on bigTicket, and both directions always require the tax_exempt
    ''' password dialog. Marking the ticket exempt zeroes the taxcode of its open lines. Removing
    ''' the exemption restores each line's taxcode from its menu item.
    ''' </summary>
    Private Sub btnTax1_Click(sender As System.Object, e As System.EventArgs) Handles btnTax1.Click
        Dim ticket As Integer = bigTicket

        SQL = "SELECT tax_exempt FROM orders_tickets WHERE ticket = " & ticket & " AND order_id = " & orderID
        ' Only the exact value "N" leads to making the ticket exempt. Every other value is treated
        ' as already exempt and goes to the removal branch.
        If Query.SelectString(SQL) = "N" Then
            Using formPassword As New frmPassword("Make ticket tax exempt?", 0, "Main", "tax_exempt")
                formPassword.formMain = Me
                formPassword.formLogin = formLogin

                If formPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            End Using

            SQL = "UPDATE orders_tickets SET tax_exempt = 'Y' WHERE ticket = " & ticket & " AND order_id = " & orderID
            Query.NonQuery(SQL)
            ' Only pending_order lines with status 'O' on this ticket are zeroed, so lines with
            ' any other status keep their taxcode.
            SQL = "UPDATE pending_order SET taxcode = 0 WHERE ticket = " & ticket & " AND id = " & orderID & " AND status = 'O'"
            Query.NonQuery(SQL)

            ' Light gray marks an exempt ticket here; pink marks a ticket that is taxed again
            ' after the removal branch.
            CType(sender, Button).Tag = "btnColorLightGray"
        Else
            Using formPassword As New frmPassword("Remove tax exemption status from this ticket?", 0, "Main", "tax_exempt")
                formPassword.formMain = Me
                formPassword.formLogin = formLogin

                If formPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            End Using

            ' The ticket flag is cleared first, then every open line is given back its taxcode
            ' from menu_items.taxable.
            SQL = "UPDATE orders_tickets SET tax_exempt = 'N' WHERE ticket = " & ticket & " AND order_id = " & orderID
            Query.NonQuery(SQL)
            SQL = "SELECT unique_id, itemID FROM pending_order WHERE ticket = " & ticket & " AND id = " & orderID & " AND status = 'O'"
            ' The reader runs on its own connection held in the form-level myConn, myCommand and
            ' myReader fields. The Query calls inside the loop execute while that reader is still
            ' open.
            Try
                myConn = New SqlClient.SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlClient.SqlCommand(SQL, myConn)
                myReader = myCommand.ExecuteReader

                While myReader.Read
                    ' This lookup text lives only long enough to be passed to SelectInteger on the
                    ' next line. VB evaluates that argument before SQL is reassigned, so the
                    ' lookup runs first. Example: a menu item whose taxable column holds 1
                    ' produces "UPDATE pending_order SET taxcode = 1 WHERE unique_id = " followed
                    ' by the line's unique_id.
                    SQL = "SELECT taxable FROM menu_items WHERE item_id = " & myReader.GetValue(1)
                    SQL = "UPDATE pending_order SET taxcode = " & Query.SelectInteger(SQL) & " WHERE unique_id = " & myReader.GetValue(0)
                    Query.NonQuery(SQL)
                End While

                myReader.Close()
                myCommand.Dispose()
                myConn.Close()
                myConn.Dispose()
            Catch ex As Exception
                ' Any failure puts the ticket back to fully exempt: the flag returns to 'Y' and
                ' every open line's taxcode is set to 0 again, including lines the loop had
                ' already restored. Exit Sub then skips the theme call, so the button keeps its
                ' earlier color.
                ErrorLog.AppEventLog(ex, SQL)
                myConn.Dispose()
                SQL = "UPDATE orders_tickets SET tax_exempt = 'Y' WHERE ticket = " & ticket & " AND order_id = " & orderID
                Query.NonQuery(SQL)
                SQL = "UPDATE pending_order SET taxcode = 0 WHERE ticket = " & ticket & " AND id = " & orderID & " AND status = 'O'"
                Query.NonQuery(SQL)
                Using dialog As New frmDialog("Tax exemption could not be removed from this ticket.")
                    dialog.ShowDialog()
                End Using
                Exit Sub
            End Try

            ' Pink is set only after every open line has been restored without an exception.
            CType(sender, Button).Tag = "btnColorPink"
        End If

        frmLogin.applyButtonTheme(CType(sender, Button))

    End Sub

    ''' <summary>
    ''' Same behavior as btnTax1_Click, applied to ticket2 through the local ticket variable.
    ''' </summary>
    Private Sub btnTax2_Click(sender As System.Object, e As System.EventArgs) Handles btnTax2.Click
        Dim ticket As Integer = ticket2

        SQL = "SELECT tax_exempt FROM orders_tickets WHERE ticket = " & ticket & " AND order_id = " & orderID
        If Query.SelectString(SQL) = "N" Then
            Using formPassword As New frmPassword("Make ticket tax exempt?", 0, "Main", "tax_exempt")
                formPassword.formMain = Me
                formPassword.formLogin = formLogin

                If formPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            End Using

            SQL = "UPDATE orders_tickets SET tax_exempt = 'Y' WHERE ticket = " & ticket & " AND order_id = " & orderID
            Query.NonQuery(SQL)
            SQL = "UPDATE pending_order SET taxcode = 0 WHERE ticket = " & ticket & " AND id = " & orderID & " AND status = 'O'"
            Query.NonQuery(SQL)

            CType(sender, Button).Tag = "btnColorLightGray"
        Else
            Using formPassword As New frmPassword("Remove tax exemption status from this ticket?", 0, "Main", "tax_exempt")
                formPassword.formMain = Me
                formPassword.formLogin = formLogin

                If formPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            End Using

            SQL = "UPDATE orders_tickets SET tax_exempt = 'N' WHERE ticket = " & ticket & " AND order_id = " & orderID
            Query.NonQuery(SQL)
            SQL = "SELECT unique_id, itemID FROM pending_order WHERE ticket = " & ticket & " AND id = " & orderID & " AND status = 'O'"
            Try
                myConn = New SqlClient.SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlClient.SqlCommand(SQL, myConn)
                myReader = myCommand.ExecuteReader

                While myReader.Read
                    SQL = "SELECT taxable FROM menu_items WHERE item_id = " & myReader.GetValue(1)
                    SQL = "UPDATE pending_order SET taxcode = " & Query.SelectInteger(SQL) & " WHERE unique_id = " & myReader.GetValue(0)
                    Query.NonQuery(SQL)
                End While

                myReader.Close()
                myCommand.Dispose()
                myConn.Close()
                myConn.Dispose()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, SQL)
                myConn.Dispose()
                SQL = "UPDATE orders_tickets SET tax_exempt = 'Y' WHERE ticket = " & ticket & " AND order_id = " & orderID
                Query.NonQuery(SQL)
                SQL = "UPDATE pending_order SET taxcode = 0 WHERE ticket = " & ticket & " AND id = " & orderID & " AND status = 'O'"
                Query.NonQuery(SQL)
                Using dialog As New frmDialog("Tax exemption could not be removed from this ticket.")
                    dialog.ShowDialog()
                End Using
                Exit Sub
            End Try

            CType(sender, Button).Tag = "btnColorPink"
        End If

        frmLogin.applyButtonTheme(CType(sender, Button))

    End Sub

#End Region

End Class
