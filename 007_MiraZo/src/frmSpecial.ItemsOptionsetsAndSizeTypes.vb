' Runs the special-order screen. PopulateItems puts the active items of the current special group
' on the btnMenuList buttons. ItemClick checks the group's item limit, adds the clicked item to
' the cart at its special price and tags the new pending_order line with the special and group.
' ShowItems then rebuilds dgvCart from pending_order and pending_options, and PopulateOptionsets
' fills the size/type buttons for the chosen item and opens its first option set through
' PopulateOptionType. ClickSizeType switches between those sets; ItemClick must set mUniqueID
' first, because the option buttons mark already chosen options by that line id.
Imports MELRATRA

Partial Public Class frmSpecial
    Inherits System.Windows.Forms.Form

    'DB management

    'order initiation

    'menu btn groups

    'populate items

    Private Sub PopulateItems()
        ' i is the index of the next btnMenuList button to fill: one button per returned item, in
        ' reader order.
        Dim i As Integer = 0

        ' Every menu button is hidden first so buttons left over from a previously shown group do
        ' not stay on screen; only the ones filled below become visible again.
        For Each c As Button In btnMenuList
            c.Visible = False
        Next

        ' Only items of the current group whose menu_items row is active ('Y') are listed;
        ' special_price is selected but not read here, since ItemClick looks it up again.
        mSQL = "SELECT item_id, special_price FROM menu_specials_items WHERE group_id = '" & groupID & "' AND item_id IN (SELECT item_id FROM menu_items WHERE active = 'Y')"

        Try
            mConn = New SqlClient.SqlConnection(Security.returnConnStr(""))
            mConn.Open()

            mCommand = New SqlClient.SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader

            While mReader.Read

                ' The caption comes from a second lookup per item through mQuery, while the
                ' button's Tag keeps the item_id that ItemClick later reads from sender.
                mSQL = "SELECT item_name FROM menu_items WHERE item_id = '" & mReader.GetValue(0) & "'"

                With btnMenuList(i)
                    .Text = mQuery.SelectString(mSQL, 0)
                    .Tag = mReader.GetValue(0)
                    .Visible = True
                End With

                i += 1

            End While

            mReader.Close()
            mConn.Close()
            mConn.Dispose()

        Catch ex As System.Data.SqlClient.SqlException
            ' On a database error the message is shown modally and the connection is disposed;
            ' buttons already filled stay visible.
            Dim frm As New frmDialog(ex.Message)
            frm.ShowDialog()
            mConn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Shared handler for all 25 menu buttons; the clicked button's Tag holds the item_id set by
    ''' PopulateItems.
    ''' </summary>
    Private Sub ItemClick(sender As Object, e As System.EventArgs) Handles btnMenu1.Click, btnMenu2.Click, btnMenu3.Click, btnMenu4.Click, btnMenu5.Click, btnMenu6.Click, btnMenu7.Click, _
    btnMenu8.Click, btnMenu9.Click, btnMenu10.Click, btnMenu11.Click, btnMenu12.Click, btnMenu13.Click, btnMenu14.Click, btnMenu15.Click, btnMenu16.Click, btnMenu17.Click, btnMenu18.Click, btnMenu19.Click, btnMenu20.Click, btnMenu21.Click, btnMenu22.Click, btnMenu23.Click, btnMenu24.Click, btnMenu25.Click

        ' Counts the lines of this order already tagged with the current special and group; that
        ' tag is written by the UPDATE below, so each successful click raises this count by one.
        mSQL = "SELECT COUNT(*) FROM pending_order WHERE id = " & mOrderID & " AND special_id = " & mSpecialUID & " AND group_id = " & groupID
        Dim numItems As Integer = mQuery.SelectInteger(mSQL, 0)

        mSQL = "SELECT num_items FROM menu_specials_groups WHERE group_id = " & groupID
        ' Example: with num_items = 2 and two lines already in the group, 2 >= 2 blocks the click
        ' and nothing is added; with one line, 1 >= 2 is false and the item is added.
        If numItems >= mQuery.SelectInteger(mSQL, 0) Then
            Using messageBox As frmDialog = New frmDialog("You have reached the maximum number of items for this group.")
                messageBox.ShowDialog()
            End Using
            Exit Sub
        End If

        ' A fresh unique id for the new cart line, per terminal; it stays in mUniqueID so that
        ' PopulateOptionType works on this line.
        mUniqueID = mOrder.GetUniqueID(My.Settings.terminal)

        mSQL = "SELECT special_price FROM menu_specials_items WHERE item_id = '" & CType(sender, Button).Tag & "' AND group_id = '" & groupID & "'"
        Dim itemPrice As Decimal = mQuery.SelectDecimal(mSQL, 0)

        ' Adds one unit at the group's special price; seat and ticket are parsed from the main
        ' form's button captions, so those captions must hold integers.
        mCart.AddItem(mOrderID, CType(sender, Button).Tag, itemPrice, 1, mUniqueID, My.Settings.terminal, CType(formMain.btnSeat.Text, Integer), CType(formMain.btnTIcket.Text, Integer), "N", CType(formMain._UserID, Integer), 9999, True)

        ' The new line is found by its unique id and stamped with the special and group, which is
        ' what ShowItems and the limit count above filter on.
        mSQL = "UPDATE pending_order SET special_id = '" & mSpecialUID & "', group_id = " & groupID & " WHERE unique_id = '" & mUniqueID & "'"
        mQuery.NonQuery(mSQL)

        ' The cart is refreshed first, then the option sets of the item just added are shown and
        ' the options panel is opened.
        ShowItems()
        PopulateOptionsets(CType(sender, Button).Tag)
        pnlOptions.Visible = True

        PopulateGroups()

    End Sub

    ''' <summary>
    ''' Rebuilds dgvCart for the current special: each open ('O' status) pending_order line is
    ''' followed by its 'S' options (and any option with id 0) in green, then its 'O' options in
    ''' blue.
    ''' </summary>
    Private Sub ShowItems()

        ' Clearing the grid makes row indexes start at 0, which the cntRows counter below relies
        ' on for styling.
        dgvCart.Rows.Clear()

        ' Parent lines are buffered in this table first, because the same mConn and mReader
        ' variables are reused for the option queries in the second pass.
        Dim tbl As New DataTable
        tbl.Columns.Add("Unique ID")
        tbl.Columns.Add("remove")        'X if removed
        tbl.Columns.Add("QTY")
        tbl.Columns.Add("Item Name")
        tbl.Columns.Add("Price")
        tbl.Columns.Add("Total")
        tbl.Columns.Add("Item ID")

        mSQL = "SELECT unique_id, quantity, item_name, price, itemID FROM pending_order WHERE id = '" & mOrderID & "' AND status = 'O' AND special_id = '" & mSpecialUID & "'"
        Dim row As DataRow
        Dim task As String
        Dim priceMod As Decimal
        Dim itemID As Integer

        Try
            mConn = New SqlClient.SqlConnection(Security.returnConnStr(""))
            mConn.Open()

            mCommand = New SqlClient.SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader

            While mReader.Read

                ' Adds up the prices of all options on this line to form the per-unit surcharge.
                task = "SELECT sum(price) AS total_price FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "'"
                priceMod = mQuery.SelectDecimal(task, 0)

                itemID = mReader.GetValue(4)

                row = tbl.NewRow

                row(0) = mReader.GetValue(0)
                row(2) = mReader.GetValue(1)
                row(3) = mReader.GetValue(2)
                row(4) = mReader.GetValue(3)
                ' Total is quantity times (unit price plus option surcharge); for example 2 x
                ' (5.00 + 1.50) = 13.00.
                row(5) = mReader.GetValue(1) * (mReader.GetValue(3) + priceMod)
                row(6) = mReader.GetValue(4)

                tbl.Rows.Add(row)

            End While

            mReader.Close()
            mConn.Close()
            mConn.Dispose()

        Catch ex As System.Data.SqlClient.SqlException
            MessageBox.Show( _
            "I regret to inform you that there has been an error. " & vbNewLine & _
            "If you see this message again, please contact technical support. " & vbNewLine & _
            "Error Description: " & ex.Message)
            mConn.Dispose()
        End Try

        ' cntRows tracks the grid index of the next row to be added, so dgvCart.Rows(cntRows)
        ' right after an Add is the row just added.
        Dim cntRows As Integer = 0
        For Each rw As DataRow In tbl.Rows

            Dim uniqueID As Integer = rw(0)

            ' Parent row: its remove cell shows X, although the table's own remove column is never
            ' filled.
            dgvCart.Rows.Add(New String() {rw(0), "X", rw(2), rw(3), rw(4), rw(5), rw(6)})
            cntRows += 1


            mSQL = "SELECT unique_id, option_name, price FROM pending_options WHERE unique_id = '" & uniqueID & "' AND (optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'S') or optionid = '0')"
            Try
                mConn = New SqlClient.SqlConnection(Security.returnConnStr(""))
                mConn.Open()

                mCommand = New SqlClient.SqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader

                While mReader.Read
                    ' Option rows reuse the line's unique id and carry the parent's item id in the
                    ' last column, leaving quantity and total empty.
                    dgvCart.Rows.Add(New String() {mReader.GetValue(0), Nothing, Nothing, mReader.GetValue(1), mReader.GetValue(2), Nothing, rw(6)})
                    dgvCart.Rows(cntRows).DefaultCellStyle.ForeColor = Color.Green
                    dgvCart.Rows(cntRows).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

                    cntRows += 1

                End While

                mReader.Close()
                mConn.Close()
                mConn.Dispose()

            Catch ex As System.Data.SqlClient.SqlException
                MessageBox.Show( _
                "I regret to inform you that there has been an error. " & vbNewLine & _
                "If you see this message again, please contact technical support. " & vbNewLine & _
                "Error Description: " & ex.Message)
                mConn.Dispose()
            End Try

            mSQL = "SELECT unique_id, option_name, price, modifier FROM pending_options WHERE unique_id = '" & uniqueID & "' AND optionID IN (SELECT option_id FROM menu_options WHERE option_type = 'O')"
            Try
                mConn = New SqlClient.SqlConnection(Security.returnConnStr(""))
                mConn.Open()

                mCommand = New SqlClient.SqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader

                While mReader.Read
                    ' A non-empty modifier becomes a prefix; for example modifier NO with option
                    ' Onion shows as "-NO- Onion".
                    Dim modifierPrefix As String = ""
                    If mReader.GetString(3) <> "" Then
                        modifierPrefix = "-" & mReader.GetString(3) & "- "
                    Else

                    End If


                    dgvCart.Rows.Add(New String() {mReader.GetValue(0), Nothing, Nothing, modifierPrefix & mReader.GetValue(1), mReader.GetValue(2), Nothing, rw(6)})
                    dgvCart.Rows(cntRows).DefaultCellStyle.ForeColor = Color.Blue
                    dgvCart.Rows(cntRows).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

                    cntRows += 1

                End While

                mReader.Close()
                mConn.Close()
                mConn.Dispose()

            Catch ex As System.Data.SqlClient.SqlException
                MessageBox.Show( _
                "I regret to inform you that there has been an error. " & vbNewLine & _
                "If you see this message again, please contact technical support. " & vbNewLine & _
                "Error Description: " & ex.Message)
                mConn.Dispose()
            End Try

        Next

        dgvCart.ClearSelection()
    End Sub


    ''' <summary>
    ''' Resets the modifier, size/type and option buttons, fills up to ten size/type buttons with
    ''' the item's option sets, then opens the first one.
    ''' </summary>
    Private Sub PopulateOptionsets(itemID As Integer)
        Dim optionsetID As Integer
        For Each c As Button In btnModList
            c.Enabled = True
            c.BackgroundImage = My.Resources.mod_orange
        Next
        For Each c As Button In btnSizeTypeList
            c.Visible = False
            c.BackgroundImage = My.Resources.menu_green
        Next
        For Each c As Button In btnOptionList
            c.Visible = False
        Next

        ' btnOption3.Tag carries the current item id for later use.
        btnOption3.Tag = itemID
        Dim i As Integer = 0

        ' 'S' and 'W' option sets come first, in name order, each on its own btnSizeTypeList
        ' button.
        SQL = "SELECT TOP 10 optionset_id, optionset_name FROM menu_optionsets " & _
              "WHERE optionset_id IN " & _
              "(SELECT optionset_id FROM menu_item2optionset WHERE item_id = '" & itemID & "') " & _
              "AND (type = 'S' OR type = 'W') " & _
              "ORDER BY optionset_name "
        Try
            myConn = New SqlClient.SqlConnection(Security.returnConnStr(""))
            myConn.Open()

            myCommand = New SqlClient.SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader

            While myReader.Read
                If i = 10 Then Exit Sub
                ' optionsetID remembers the set placed on the first button, which is the one
                ' opened at the end.
                If i = 0 Then optionsetID = myReader.GetValue(0)

                With btnSizeTypeList(i)
                    .Tag = myReader.GetValue(0)
                    .Text = myReader.GetString(1)
                    ' The button's 1-based position is kept in its image's Tag; ClickSizeType
                    ' reads it back and passes it to PopulateOptionType as num.
                    .BackgroundImage.Tag = i + 1
                    .Visible = True
                End With

                i += 1
            End While

            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()

        Catch ex As System.Data.SqlClient.SqlException
            Dim messageBox As frmDialog = New frmDialog("An error has occured with the database connection." & vbNewLine & _
                                                        "Error: " & ex.Message)
            messageBox.Show()
            AppEventLog(ex, "")
            myConn.Dispose()
        End Try

        'options
        SQL = "SELECT TOP 10 optionset_id, optionset_name FROM menu_optionsets " & _
              "WHERE optionset_id IN " & _
              "(SELECT optionset_id FROM menu_item2optionset WHERE item_id = '" & itemID & "') " & _
              "AND type = 'O' " & _
              "ORDER BY optionset_name "

        Try
            myConn = New SqlClient.SqlConnection(Security.returnConnStr(""))
            myConn.Open()

            myCommand = New SqlClient.SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader

            ' i is not reset after the size and type sets, so 'O' sets continue on the next free
            ' buttons of the same btnSizeTypeList. The loop stops as soon as ten buttons are
            ' filled.
            While myReader.Read
                If i = 10 Then Exit While
                ' If no 'S' or 'W' set was found, the first 'O' set lands on the first button and
                ' becomes the one opened.
                If i = 0 Then optionsetID = myReader.GetValue(0)

                With btnSizeTypeList(i)
                    .Tag = myReader.GetValue(0)
                    .Text = myReader.GetString(1)
                    .BackgroundImage.Tag = i + 1
                    .Visible = True
                End With

                i += 1
            End While

            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()

        Catch ex As System.Data.SqlClient.SqlException
            Dim messageBox As frmDialog = New frmDialog("An error has occured with the database connection." & vbNewLine & _
                                                        "Error: " & ex.Message)
            messageBox.Show()
            AppEventLog(ex, "")
            myConn.Dispose()
        End Try

        ' When at least one set was shown, the first button is highlighted and its options loaded;
        ' the Tag is set again because it belongs to the image object just replaced.
        If i > 0 Then
            btnSizeType1.BackgroundImage = My.Resources.menu_orange
            btnSizeType1.BackgroundImage.Tag = 1
            PopulateOptionType(optionsetID, 1)
        Else : End If
    End Sub

    ''' <summary>
    ''' Shows up to 36 options of one set on btnOptionList, marks those already chosen for the
    ''' current line (mUniqueID) and wires each button to the handler for its option type.
    ''' </summary>
    Public Sub PopulateOptionType(optionsetID As Integer, num As Integer)

        For Each c As Button In btnOptionList
            c.Visible = False
            c.BackgroundImage = My.Resources.menu_dblue
        Next

        SQL = "SELECT TOP 36 option_name, option_price, option_id, option_type FROM menu_options " & _
              "WHERE optionset_id = '" & optionsetID & "' " & _
              "ORDER BY option_name"


        Dim i As Integer = 0
        Try
            myConn = New SqlClient.SqlConnection(Security.returnConnStr(""))
            myConn.Open()

            myCommand = New SqlClient.SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader

            While myReader.Read

                ' Looks for this option on the current line; when the returned id equals the
                ' option id, the option is already chosen.
                SQL = "SELECT optionID FROM pending_options WHERE optionID = '" & myReader.GetValue(2) & "' AND unique_id = '" & mUniqueID & "'"
                Dim checked As Integer = mQuery.SelectInteger(SQL, 0)

                With btnOptionList(i)
                    .Text = myReader.GetString(0) & vbNewLine & "+ " & Format(myReader.GetDecimal(1), "")
                    .Tag = myReader.GetValue(2)
                    .Visible = True
                    ' Non-'O' options keep num in the image Tag; 'O' options get 'Unchecked'
                    ' instead, and a chosen option gets the checked image with 'Checked'.
                    .BackgroundImage.Tag = num
                    If myReader.GetString(3) = "O" Then .BackgroundImage = My.Resources.menu_dblue : .BackgroundImage.Tag = "Unchecked"
                    If checked = myReader.GetValue(2) Then .BackgroundImage = My.Resources.menu_dblue_checked : .BackgroundImage.Tag = "Checked"
                End With


                ' All three handlers are removed before one is added, so a button reused across
                ' calls ends with exactly one handler; removing a handler that is not attached has
                ' no effect.
                RemoveHandler btnOptionList(i).Click, AddressOf ClickOption
                RemoveHandler btnOptionList(i).Click, AddressOf ClickIngredient
                RemoveHandler btnOptionList(i).Click, AddressOf ClickType

                If myReader.GetString(3) = "O" Then
                    AddHandler btnOptionList(i).Click, AddressOf ClickOption
                Else
                    AddHandler btnOptionList(i).Click, AddressOf ClickType
                End If

                i += 1

            End While

            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()

        Catch ex As System.Data.SqlClient.SqlException
            Dim messageBox As frmDialog = New frmDialog("An error has occured with the database connection." & vbNewLine & _
                                                        "Error: " & ex.Message)
            messageBox.Show()
            AppEventLog(ex, "")
            myConn.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Switches the displayed option set when a size/type button is clicked.
    ''' </summary>
    Private Sub ClickSizeType(sender As Object, e As System.EventArgs) Handles btnSizeType1.Click, btnSizeType2.Click, btnSizeType3.Click, btnSizeType4.Click, btnSizeType5.Click, btnSizeType6.Click, btnSizeType7.Click, btnSizeType8.Click, btnSizeType9.Click, btnSizeType10.Click

        ' typeNum is the clicked button's 1-based position, saved in its image Tag by
        ' PopulateOptionsets.
        Dim typeNum As Integer = CType(CType(sender, Button).BackgroundImage.Tag, Integer)
        For Each c As Button In btnSizeTypeList
            ' Each button's Tag is read before its image is replaced and written back after, since
            ' the position lives on the image object and would otherwise be lost.
            Dim i As Integer = CType(c.BackgroundImage.Tag, Integer)
            c.BackgroundImage = My.Resources.menu_green
            c.BackgroundImage.Tag = i
        Next

        btnOption3.BackgroundImage = My.Resources.options_blue_03

        CType(sender, Button).BackgroundImage = My.Resources.menu_orange
        CType(sender, Button).BackgroundImage.Tag = typeNum

        ' The button's Tag holds the optionset_id, so that set's options load with the button's
        ' position as num.
        PopulateOptionType(CType(sender, Button).Tag, typeNum)

    End Sub

End Class
