' Builds two kitchen grids for the current order and lets staff move single items between them by
' changing each item's printed flag in pending_order. ShowKitchenItems fills dgvKitchen with items
' flagged N or E, and ShowKitchenOut fills dgvKitchenOut with items flagged W or X; each lists an
' item row followed by its option rows. A cell click stores the item's unique_id in
' kitchenUniqueID and sets kitchenMoving, and a later Click on either grid rewrites the flag,
' reloads both grids and clears kitchenMoving. Database work goes through the form-level SQL,
' conn, myCommand and myReader fields, which each query overwrites in turn. The send button passes
' orderID to SendKitchenOut, then reloads both grids and hides pnlKitchen.
Imports System.Data.SqlClient
Imports MELRATRA

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Declarations"
#End Region

#Region "Class Variables"
#End Region


#Region "Kitchen Display"
    ''' <summary>
    ''' Lists the order's open items (status O) whose printed flag is N or E, newest first by
    ''' timestamp. An item is listed only if it is routed somewhere: one of printer1 to printer3 is
    ''' nonzero on the pending row, or its menu item has kds1 or kds2 nonzero. The work runs in two
    ''' passes. The first reads items into a DataTable and closes its reader. The second then reuses
    ''' conn, myCommand and myReader for each item's option queries.
    ''' </summary>
    Private Sub ShowKitchenItems(ByVal id As Integer)
        ' Cleared first so that each call rebuilds the grid from the database instead of appending
        ' to the previous view.
        dgvKitchen.Rows.Clear()

        ' Staging table whose seven columns match the seven values later added per grid row. The
        ' remove column stays empty here and gets its X only when rows reach the grid.
        Dim pendingorder As DataTable = New DataTable()
        pendingorder.Columns.Add("Unique ID")
        pendingorder.Columns.Add("remove")
        pendingorder.Columns.Add("QTY")
        pendingorder.Columns.Add("Item Name")
        pendingorder.Columns.Add("Price")
        pendingorder.Columns.Add("Total")
        pendingorder.Columns.Add("Item ID")


        ' The N or E filter is what separates this grid from dgvKitchenOut, which reads W or X. So
        ' a routed open item appears in at most one of the two lists.
        SQL = "SELECT unique_id, quantity, item_name, price, itemID FROM pending_order WHERE id = '" & id & "' AND status = 'O' AND (printed = 'N' OR printed = 'E') AND ((printer1 <> 0 OR printer2 <> 0 OR printer3 <> 0) OR itemID IN (SELECT item_id FROM menu_items WHERE kds1 <> 0 OR kds2 <> 0)) ORDER BY timestamp DESC"
        Dim unique_id As Integer

        Dim selectmod As String
        Dim selectmodTotal As Decimal
        Dim itemID As Integer


        Try
            conn = New SqlConnection(myConnString)
            conn.Open()
            myCommand = New SqlCommand(SQL, conn)
            myReader = myCommand.ExecuteReader()
            Do While myReader.Read()

                ' Sums the price of every option attached to this line item, whatever its type.
                ' The total therefore includes options not matched by any of the three display
                ' queries below.
                selectmod = "SELECT sum(price) AS total_price FROM pending_options WHERE unique_id = '" & myReader.GetValue(0) & "'"
                selectmodTotal = Query.SelectDecimal(selectmod, 0)
                itemID = myReader.GetValue(4)

                Dim newRow As DataRow = pendingorder.NewRow
                ' Reader columns 0 unique_id, 1 quantity, 2 item_name, 3 price and 4 itemID go to
                ' table columns 0, 2, 3, 4 and 6; column 5 is computed.
                newRow(0) = myReader.GetValue(0)
                newRow(2) = myReader.GetValue(1)
                newRow(3) = myReader.GetValue(2)
                newRow(4) = myReader.GetValue(3)
                ' Line total is quantity times the unit price plus the option prices. For example,
                ' quantity 2, price 4.50 and options summing to 1.00 give 2 × 5.50 = 11.00.
                newRow(5) = myReader.GetValue(1) * (myReader.GetValue(3) + selectmodTotal)
                newRow(6) = myReader.GetValue(4)

                pendingorder.Rows.Add(newRow)


            Loop

            ' The item reader and connection are closed before the option loop, because the same
            ' conn, myCommand and myReader fields are reassigned for every option query below.
            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()

        Catch myerror As SqlException
            ' On a database error, the items read so far remain in pendingorder and are still
            ' rendered below, so the grid can show part of the order.
            MessageBox.Show("I regret to inform you that there has been an error. " & ControlChars.NewLine & "If you see this message again, please contact technical support. " & ControlChars.NewLine & "Error Description: " & myerror.Message)
            conn.Dispose()
        End Try

        ' splitcounter follows the grid's row count, so after each Rows.Add it is the index of the
        ' row just added. Example: the item at index 0 raises it to 1; its first option then lands
        ' at index 1, is styled as row 1, and raises it to 2.
        Dim splitcounter As Integer
        splitcounter = 0

        For Each row As DataRow In pendingorder.Rows
            unique_id = row(0)
            ' Only item rows carry the X in the remove column. Option rows pass Nothing there and
            ' in the quantity and total cells.
            Dim rowitem As String() = New String() {CStr(row(0)), "X", CStr(row(2)), CStr(row(3)), CStr(row(4)), CStr(row(5)), CStr(row(6))}
            dgvKitchen.Rows.Add(rowitem)

            splitcounter = splitcounter + 1

            ' First of three option groups shown under each item, always in this order: options
            ' whose menu type is S or W, plus any with optionid 0. These are listed by name with
            ' no prefix.
            SQL = "SELECT unique_id, option_name, price FROM pending_options WHERE unique_id = '" & unique_id & "' AND (optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'S' OR option_type = 'W') or optionid = '0')"

            Try
                conn = New SqlConnection(myConnString)
                conn.Open()
                myCommand = New SqlCommand(SQL, conn)
                myReader = myCommand.ExecuteReader()
                Do While myReader.Read()

                    ' Option rows reuse the parent's unique_id in cell 0 and its item ID in cell
                    ' 6. Clicking an option row therefore picks up the same pending item as
                    ' clicking the item row itself.
                    Dim rowitemopt As String() = New String() {myReader.GetValue(0), Nothing, Nothing, myReader.GetValue(1), myReader.GetValue(2), Nothing, CStr(row(6))}
                    dgvKitchen.Rows.Add(rowitemopt)

                    ' The colour is the theme's textColor entry read as an HTML colour string.
                    ' Together with the bold font, it sets option rows apart from the unstyled
                    ' item rows.
                    dgvKitchen.Rows(splitcounter).DefaultCellStyle.ForeColor = (ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("textColor")))
                    dgvKitchen.Rows(splitcounter).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    splitcounter = splitcounter + 1

                Loop

                myReader.Close()
                myCommand.Dispose()
                conn.Close()
                conn.Dispose()

            Catch myerror As SqlException
                MessageBox.Show("I regret to inform you that there has been an error. " & ControlChars.NewLine & "If you see this message again, please contact technical support. " & ControlChars.NewLine & "Error Description: " & myerror.Message)
                conn.Dispose()
            End Try

            ' Second group: options that belong to an option set of type I. Each option gets its
            ' modifier as a prefix, and an empty modifier becomes -NO-. For example, an option
            ' named Onion reads "-NO- Onion" with no modifier and "-EXTRA- Onion" with modifier
            ' EXTRA.
            SQL = "SELECT unique_id, option_name, price, modifier FROM pending_options WHERE unique_id = '" & unique_id & "' AND optionID IN (SELECT option_id FROM menu_options WHERE optionset_id IN (SELECT optionset_id FROM menu_optionsets WHERE type = 'I'))"

            Try
                conn = New SqlConnection(myConnString)
                conn.Open()
                myCommand = New SqlCommand(SQL, conn)
                myReader = myCommand.ExecuteReader()
                Do While myReader.Read()

                    Dim modifierString As String = "-NO- "
                    ' GetString throws on a database NULL, so modifier must hold a string,
                    ' possibly empty, for every row this query returns.
                    If myReader.GetString(3) <> "" Then : modifierString = "-" & myReader.GetString(3) & "- " : End If

                    Dim rowitemopt As String() = New String() {myReader.GetValue(0), Nothing, Nothing, modifierString & myReader.GetValue(1), myReader.GetValue(2), Nothing, CStr(row(6))}
                    dgvKitchen.Rows.Add(rowitemopt)

                    dgvKitchen.Rows(splitcounter).DefaultCellStyle.ForeColor = (ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("textColor")))
                    dgvKitchen.Rows(splitcounter).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    splitcounter = splitcounter + 1

                Loop

                myReader.Close()
                myCommand.Dispose()
                conn.Close()
                conn.Dispose()

            Catch myerror As SqlException
                MessageBox.Show("I regret to inform you that there has been an error. " & ControlChars.NewLine & "If you see this message again, please contact technical support. " & ControlChars.NewLine & "Error Description: " & myerror.Message)
                conn.Dispose()
            End Try


            SQL = "SELECT unique_id, option_name, price, modifier FROM pending_options WHERE unique_id = '" & unique_id & "' AND optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'O')"

            Try
                conn = New SqlConnection(myConnString)
                conn.Open()
                myCommand = New SqlCommand(SQL, conn)
                myReader = myCommand.ExecuteReader()
                Do While myReader.Read()

                    Dim modifierString As String = ""
                    If myReader.GetString(3) <> "" Then : modifierString = "-" & myReader.GetString(3) & "- " : Else : End If

                    Dim rowitemopt As String() = New String() {myReader.GetValue(0), Nothing, Nothing, modifierString & myReader.GetValue(1), myReader.GetValue(2), Nothing, CStr(row(6))}
                    dgvKitchen.Rows.Add(rowitemopt)

                    dgvKitchen.Rows(splitcounter).DefaultCellStyle.ForeColor = (ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("textColor")))
                    dgvKitchen.Rows(splitcounter).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    splitcounter = splitcounter + 1

                Loop

                myReader.Close()
                myCommand.Dispose()
                conn.Close()
                conn.Dispose()

            Catch myerror As SqlException
                MessageBox.Show("I regret to inform you that there has been an error. " & ControlChars.NewLine & "If you see this message again, please contact technical support. " & ControlChars.NewLine & "Error Description: " & myerror.Message)
                conn.Dispose()
            End Try

        Next
        ' Clears the grid's default selection so no row looks picked before the user clicks one.
        dgvKitchen.ClearSelection()
    End Sub

    ''' <summary>
    ''' Same two-pass build as ShowKitchenItems, but for items flagged W or X, shown in
    ''' dgvKitchenOut. Keep the column layout and option grouping of the two methods in step. The
    ''' click handlers move items between the grids and read cell 0 the same way from each.
    ''' </summary>
    Private Sub ShowKitchenOut(ByVal id As Integer)

        dgvKitchenOut.Rows.Clear()

        Dim pendingorder As DataTable = New DataTable()
        pendingorder.Columns.Add("Unique ID")
        pendingorder.Columns.Add("remove")
        pendingorder.Columns.Add("QTY")
        pendingorder.Columns.Add("Item Name")
        pendingorder.Columns.Add("Price")
        pendingorder.Columns.Add("Total")
        pendingorder.Columns.Add("Item ID")

        ' When method is L, the list is also limited to tickets linked to tableID through
        ' tables_orders. Otherwise every routed W or X item of the order is shown.
        If method = "L" Then
            SQL = "SELECT unique_id, quantity, item_name, price, itemID FROM pending_order WHERE id = '" & id & "' AND status = 'O' AND (printed = 'W' OR printed = 'X') AND ticket IN (SELECT ticket_id FROM tables_orders WHERE table_id = '" & tableID & "') AND ((printer1 <> 0 OR printer2 <> 0 OR printer3 <> 0) OR itemID IN (SELECT item_id FROM menu_items WHERE kds1 <> 0 OR kds2 <> 0)) ORDER BY timestamp DESC"
        Else
            SQL = "SELECT unique_id, quantity, item_name, price, itemID FROM pending_order WHERE id = '" & id & "' AND status = 'O' AND (printed = 'W' OR printed = 'X') AND ((printer1 <> 0 OR printer2 <> 0 OR printer3 <> 0) OR itemID IN (SELECT item_id FROM menu_items WHERE kds1 <> 0 OR kds2 <> 0)) ORDER BY timestamp DESC"
        End If
        Dim unique_id As Integer

        Dim selectmod As String
        Dim selectmodTotal As Decimal
        Dim itemID As Integer


        Try
            conn = New SqlConnection(myConnString)
            conn.Open()
            myCommand = New SqlCommand(SQL, conn)
            myReader = myCommand.ExecuteReader()
            Do While myReader.Read()

                selectmod = "SELECT sum(price) AS total_price FROM pending_options WHERE unique_id = '" & myReader.GetValue(0) & "'"
                selectmodTotal = Query.SelectDecimal(selectmod, 0)
                itemID = myReader.GetValue(4)

                Dim newRow As DataRow = pendingorder.NewRow
                newRow(0) = myReader.GetValue(0)
                newRow(2) = myReader.GetValue(1)
                newRow(3) = myReader.GetValue(2)
                newRow(4) = myReader.GetValue(3)
                ' Same total as the kitchen grid: quantity × (price + sum of all option prices).
                newRow(5) = myReader.GetValue(1) * (myReader.GetValue(3) + selectmodTotal)
                newRow(6) = myReader.GetValue(4)

                pendingorder.Rows.Add(newRow)


            Loop

            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()

        Catch myerror As SqlException
            MessageBox.Show("I regret to inform you that there has been an error. " & ControlChars.NewLine & "If you see this message again, please contact technical support. " & ControlChars.NewLine & "Error Description: " & myerror.Message)
            conn.Dispose()
        End Try

        Dim splitcounter As Integer
        splitcounter = 0

        For Each row As DataRow In pendingorder.Rows
            unique_id = row(0)
            Dim rowitem As String() = New String() {CStr(row(0)), "X", CStr(row(2)), CStr(row(3)), CStr(row(4)), CStr(row(5)), CStr(row(6))}
            dgvKitchenOut.Rows.Add(rowitem)

            splitcounter = splitcounter + 1

            SQL = "SELECT unique_id, option_name, price FROM pending_options WHERE unique_id = '" & unique_id & "' AND (optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'S' OR option_type = 'W') or optionid = '0')"

            Try
                conn = New SqlConnection(myConnString)
                conn.Open()
                myCommand = New SqlCommand(SQL, conn)
                myReader = myCommand.ExecuteReader()
                Do While myReader.Read()

                    Dim rowitemopt As String() = New String() {myReader.GetValue(0), Nothing, Nothing, myReader.GetValue(1), myReader.GetValue(2), Nothing, CStr(row(6))}
                    dgvKitchenOut.Rows.Add(rowitemopt)

                    dgvKitchenOut.Rows(splitcounter).DefaultCellStyle.ForeColor = (ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("textColor")))
                    dgvKitchenOut.Rows(splitcounter).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    splitcounter = splitcounter + 1

                Loop

                myReader.Close()
                myCommand.Dispose()
                conn.Close()
                conn.Dispose()

            Catch myerror As SqlException
                MessageBox.Show("I regret to inform you that there has been an error. " & ControlChars.NewLine & "If you see this message again, please contact technical support. " & ControlChars.NewLine & "Error Description: " & myerror.Message)
                conn.Dispose()
            End Try

            SQL = "SELECT unique_id, option_name, price, modifier FROM pending_options WHERE unique_id = '" & unique_id & "' AND optionID IN (SELECT option_id FROM menu_options WHERE optionset_id IN (SELECT optionset_id FROM menu_optionsets WHERE type = 'I'))"

            Try
                conn = New SqlConnection(myConnString)
                conn.Open()
                myCommand = New SqlCommand(SQL, conn)
                myReader = myCommand.ExecuteReader()
                Do While myReader.Read()

                    Dim modifierString As String = "-NO- "
                    If myReader.GetString(3) <> "" Then : modifierString = "-" & myReader.GetString(3) & "- " : End If

                    Dim rowitemopt As String() = New String() {myReader.GetValue(0), Nothing, Nothing, modifierString & myReader.GetValue(1), myReader.GetValue(2), Nothing, CStr(row(6))}
                    dgvKitchenOut.Rows.Add(rowitemopt)

                    dgvKitchenOut.Rows(splitcounter).DefaultCellStyle.ForeColor = (ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("textColor")))
                    dgvKitchenOut.Rows(splitcounter).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    splitcounter = splitcounter + 1

                Loop

                myReader.Close()
                myCommand.Dispose()
                conn.Close()
                conn.Dispose()

            Catch myerror As SqlException
                MessageBox.Show("I regret to inform you that there has been an error. " & ControlChars.NewLine & "If you see this message again, please contact technical support. " & ControlChars.NewLine & "Error Description: " & myerror.Message)
                conn.Dispose()
            End Try


            SQL = "SELECT unique_id, option_name, price, modifier FROM pending_options WHERE unique_id = '" & unique_id & "' AND optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'O')"

            Try
                conn = New SqlConnection(myConnString)
                conn.Open()
                myCommand = New SqlCommand(SQL, conn)
                myReader = myCommand.ExecuteReader()
                Do While myReader.Read()

                    Dim modifierString As String = ""
                    If myReader.GetString(3) <> "" Then : modifierString = "-" & myReader.GetString(3) & "- " : Else : End If

                    Dim rowitemopt As String() = New String() {myReader.GetValue(0), Nothing, Nothing, modifierString & myReader.GetValue(1), myReader.GetValue(2), Nothing, CStr(row(6))}
                    dgvKitchenOut.Rows.Add(rowitemopt)

                    dgvKitchenOut.Rows(splitcounter).DefaultCellStyle.ForeColor = (ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("textColor")))
                    dgvKitchenOut.Rows(splitcounter).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    splitcounter = splitcounter + 1

                Loop

                myReader.Close()
                myCommand.Dispose()
                conn.Close()
                conn.Dispose()

            Catch myerror As SqlException
                MessageBox.Show("I regret to inform you that there has been an error. " & ControlChars.NewLine & "If you see this message again, please contact technical support. " & ControlChars.NewLine & "Error Description: " & myerror.Message)
                conn.Dispose()
            End Try

        Next

        dgvKitchenOut.ClearSelection()


    End Sub

    ''' <summary>
    ''' Picks up an item for moving. While kitchenMoving is set, further cell clicks are ignored, so
    ''' the held item stays fixed until a grid Click finishes the move. A RowIndex of -1 is the
    ''' column header and is skipped.
    ''' </summary>
    Private Sub dgvKitchen_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKitchen.CellClick
        If kitchenMoving = False Then
            If e.RowIndex > -1 Then
                ' Cell 0 holds the pending item's unique_id on both item rows and their option
                ' rows.
                kitchenUniqueID = dgvKitchen.Rows(e.RowIndex).Cells(0).Value
                kitchenMoving = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same pick-up as on dgvKitchen. Both grids share kitchenUniqueID and kitchenMoving, so an
    ''' item picked up on either grid can be dropped on either.
    ''' </summary>
    Private Sub dgvKitchenOut_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKitchenOut.CellClick
        If kitchenMoving = False Then
            If e.RowIndex > -1 Then
                kitchenUniqueID = dgvKitchenOut.Rows(e.RowIndex).Cells(0).Value
                kitchenMoving = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Dropping a held item onto this grid finishes a move started by a cell click. N or W becomes W
    ''' and every other state becomes X, so an item taken back later returns to N if it started as N
    ''' and to E otherwise.
    ''' </summary>
    Private Sub dgvKitchenOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvKitchenOut.Click
        If kitchenMoving = True Then
            SQL = "SELECT printed FROM pending_order WHERE unique_id = '" & kitchenUniqueID & "'"
            ' Any returned value other than N or W, including one for a unique_id with no matching
            ' row, takes the X branch.
            Dim printedState As String = Query.SelectString(SQL, 0)
            ' Dropping an item back on the grid it came from rewrites its current flag, W stays W
            ' and X stays X, so this only releases the hold.
            If printedState = "N" OrElse printedState = "W" Then

                SQL = "UPDATE pending_order SET printed = 'W' WHERE unique_id = '" & kitchenUniqueID & "'"

            Else

                SQL = "UPDATE pending_order SET printed = 'X' WHERE unique_id = '" & kitchenUniqueID & "'"

            End If

            ' The write runs before the reload, so the item has already left one filter and
            ' entered the other when both grids are rebuilt.
            Query.NonQuery(SQL)

            ShowKitchenItems(orderID)
            ShowKitchenOut(orderID)
            ' Cleared last, so the next cell click can pick up a new item only after both grids
            ' show the new state.
            kitchenMoving = False

        End If
    End Sub

    ''' <summary>
    ''' Reverses the move made on dgvKitchenOut: W or N goes back to N and any other state becomes E. N
    ''' and W form one pair and E and X the other, so a round trip restores the item's original
    ''' state.
    ''' </summary>
    Private Sub dgvKitchen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvKitchen.Click
        If kitchenMoving = True Then
            SQL = "SELECT printed FROM pending_order WHERE unique_id = '" & kitchenUniqueID & "'"
            Dim printedState As String = Query.SelectString(SQL, 0)
            ' As on the other grid, dropping an item where it already is leaves N as N and E as E
            ' and just ends the move.
            If printedState = "W" OrElse printedState = "N" Then

                SQL = "UPDATE pending_order SET printed = 'N' WHERE unique_id = '" & kitchenUniqueID & "'"

            Else

                SQL = "UPDATE pending_order SET printed = 'E' WHERE unique_id = '" & kitchenUniqueID & "'"

            End If

            ' The flag is written before both grids are rebuilt for orderID, and kitchenMoving is
            ' reset only afterwards.
            Query.NonQuery(SQL)


            ShowKitchenItems(orderID)
            ShowKitchenOut(orderID)
            kitchenMoving = False
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation and returns unless the dialog result is Yes. The Finally block
    ''' disposes the dialog on both the early Return and the normal path.
    ''' </summary>
    Private Sub Button261_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKitchenSend.Click
        Dim confirm As New frmConfirm("Are you sure you want to send only the selected items to the kitchen?", False, "", "")
        Try
            If confirm.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                Return
            End If
        Finally
            confirm.Dispose()
        End Try

        ' After SendKitchenOut runs for orderID, both grids are reloaded so they reflect whatever
        ' it changed.
        SendKitchenOut(orderID, "")
        ShowKitchenItems(orderID)
        ShowKitchenOut(orderID)

        ' The notice is modal, so pnlKitchen is hidden only after the user closes it.
        Dim d As New frmDialog("Items sent to kitchen.")
        Try
            d.ShowDialog()
        Finally
            d.Dispose()
        End Try
        pnlKitchen.Visible = False
    End Sub

#End Region

End Class
