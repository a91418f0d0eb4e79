' Builds a special on the current order: group buttons list a group's items, and clicking a cart
' row opens that item's option sets. Option, type and ingredient buttons then write pending
' options for the row in mUniqueID, with the price taken from the column of the chosen modifier. A
' modifier button sets modifierType, which the next option click uses and then clears back to the
' orange unselected look. The form state SQL, mUniqueID, mOrderID, mSpecialID and mSpecialUID is
' shared between handlers, so a cart row or a new item must set mUniqueID before any option click.
' Button3 closes only when every group holds its required count, and Button5 deletes the whole
' pending special.
Imports System.Data.SqlClient
Imports MELRATRA
Partial Public Class frmSpecial
    Inherits System.Windows.Forms.Form



    '   this code adds the ability to add or change an option for the item

    ' lists for holding the buttons added to the panels

    Private Sub ClickType(ByVal sender As Object, ByVal e As EventArgs)
        ' The button's background image carries the position of its option set (1 to 9); the
        ' auto-advance below uses it to click the next set's button.
        Dim type As Integer = CType(CType(sender, Button).BackgroundImage.Tag, Integer)
        SQL = "SELECT option_type FROM menu_options WHERE option_id = '" & CType(sender, Button).Tag & "'"
        ' For "W" sets, a click toggles a single pending option and limits the quantity across the
        ' set; other types act like a radio group handled in the Else branch.
        If mQuery.SelectString(SQL, 0) = "W" Then   '   some types may only have a set number of options available
            SQL = "SELECT optionID FROM pending_options WHERE optionID = '" & CType(sender, Button).Tag & "' AND unique_id = '" & mUniqueID & "'"
            ' A non-zero id means this option is already pending for the current item, so the
            ' click removes it. This branch does not call ShowItems.
            If mQuery.SelectInteger(SQL, 0) <> 0 Then   '   remove the pending option if the user wants to remove the option from the item
                SQL = "DELETE FROM pending_options WHERE unique_id = '" & mUniqueID & "' AND optionID = '" & CType(sender, Button).Tag & "'"
                mQuery.NonQuery(SQL)
                CType(sender, Button).BackgroundImage = My.Resources.menu_dblue
            Else
                '   test the number of this option type has been used
                SQL = "SELECT SUM(qty_mod) FROM pending_options WHERE unique_id = '" & mUniqueID & "' AND optionID IN (SELECT option_id FROM menu_options WHERE optionset_id IN (SELECT optionset_id FROM menu_options WHERE option_id = '" & CType(sender, Button).Tag & "'))"   '   check to test if the max quantity for the option type has been met 
                Dim numAdded As Integer = mQuery.SelectInteger(SQL, 0)
                SQL = "SELECT quantity FROM menu_optionsets WHERE optionset_id IN (SELECT optionset_id FROM menu_options WHERE option_id = '" & CType(sender, Button).Tag & "')"
                Dim maxAdded As Integer = mQuery.SelectInteger(SQL, 0)
                ' Example: the set quantity is 3 and qty_mod already sums to 3, so 3 - 3 = 0 and
                ' the user is stopped. With a sum of 1, the quantity dialog is offered 2.
                If maxAdded - numAdded <= 0 Then
                    Using noMoreOptions As New frmDialog("All quantity of this type set have been used.  You must remove or change an option to add more.")
                        noMoreOptions.ShowDialog()
                    End Using
                    Exit Sub
                End If
                ' The dialog gets the remaining allowance and the option id; the quantity passed
                ' to AddOptions below is read from formMain.typeQty. Any result other than OK
                ' leaves without adding anything.
                Using frmNewQty As New frmQtySet(maxAdded - numAdded, CType(CType(sender, Button).Tag, Integer))
                    frmNewQty.formMain = formMain
                    If frmNewQty.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End Using

                ' Without a modifier the second column is a literal null, so the "N" test below
                ' cannot block the option. A modifier_id outside 1 to 6 also keeps this default.
                Dim modColumn As String = "option_price, null"
                If modifierType <> "" Then
                    'get the mod number
                    SQL = "SELECT modifier_id FROM menu_modifiers WHERE modifier_abb = '" & modifierType & "'"
                    ' The modifier abbreviation selects which of the six price columns (modN) and
                    ' its flag (hasModN) apply to this option.
                    Select Case mQuery.SelectInteger(SQL, 0)
                        Case 1
                            modColumn = "mod1, hasMod1"
                        Case 2
                            modColumn = "mod2, hasMod2"
                        Case 3
                            modColumn = "mod3, hasMod3"
                        Case 4
                            modColumn = "mod4, hasMod4"
                        Case 5
                            modColumn = "mod5, hasMod5"
                        Case 6
                            modColumn = "mod6, hasMod6"
                    End Select
                End If

                ' Column 0 is the price under the chosen modifier and column 1 is that modifier's
                ' allowed flag. SelectString runs the same query again to read the flag.
                SQL = "SELECT " & modColumn & ", option_type FROM menu_options WHERE option_id = '" & CType(sender, Button).Tag & "'"
                Dim optPrice As Decimal = mQuery.SelectDecimal(SQL, 0)
                ' "N" marks this option as not allowed with the selected modifier. The check runs
                ' before the button is marked, so nothing is added.
                If mQuery.SelectString(SQL, 1) = "N" Then
                    Using frmErrorDialog As frmDialog = New frmDialog("This option can not be used with this modifier.")
                        frmErrorDialog.ShowDialog()
                    End Using
                    Exit Sub
                End If

                ' The checked image set here has no Tag, so the removal branch above relies on the
                ' pending_options row and not on the image.
                CType(sender, Button).BackgroundImage = My.Resources.menu_dblue_checked

                'add the item to the pending options
                mCart.AddOptions(mOrderID, CType(CType(sender, Button).Tag, Integer), optPrice, mUniqueID, modifierType, "", My.Settings.terminal, formMain.typeQty)
                ShowItems()
                'test to see if any more of the options can be added and this could just be set to auto add the choice
                SQL = "SELECT SUM(qty_mod) FROM pending_options WHERE unique_id = '" & mUniqueID & "' AND optionID IN (SELECT option_id FROM menu_options WHERE optionset_id IN (SELECT optionset_id FROM menu_options WHERE option_id = '" & CType(sender, Button).Tag & "'))"   '   check to test if the max quantity for the option type has been met 
                ' Re-counts after the insert so that filling the set moves straight on to the next
                ' one.
                numAdded = mQuery.SelectInteger(SQL, 0)
                If maxAdded - numAdded <= 0 Then
                    ' Set n advances to btnSizeType(n+1), so a full set 3 clicks btnSizeType4, but
                    ' only when that button is visible. A value outside 1 to 9 does nothing.
                    Select Case type
                        Case 1
                            If btnSizeType2.Visible Then btnSizeType2.PerformClick()
                        Case 2
                            If btnSizeType3.Visible Then btnSizeType3.PerformClick()
                        Case 3
                            If btnSizeType4.Visible Then btnSizeType4.PerformClick()
                        Case 4
                            If btnSizeType5.Visible Then btnSizeType5.PerformClick()
                        Case 5
                            If btnSizeType6.Visible Then btnSizeType6.PerformClick()
                        Case 6
                            If btnSizeType7.Visible Then btnSizeType7.PerformClick()
                        Case 7
                            If btnSizeType8.Visible Then btnSizeType8.PerformClick()
                        Case 8
                            If btnSizeType9.Visible Then btnSizeType9.PerformClick()
                        Case 9
                            If btnSizeType10.Visible Then btnSizeType10.PerformClick()

                    End Select
                End If
            End If
            ' Runs after both the add and the remove paths, so a modifier applies to one click
            ' only.
            modifierType = ""
            For Each btnMod As Button In btnModList
                btnMod.BackgroundImage = My.Resources.mod_orange
            Next
        Else                '   for regular options
            ' Same price-column choice as the "W" branch.
            Dim modColumn As String = "option_price, null"
            If modifierType <> "" Then
                'get the mod number
                SQL = "SELECT modifier_id FROM menu_modifiers WHERE modifier_abb = '" & modifierType & "'"
                Select Case mQuery.SelectInteger(SQL, 0)
                    Case 1
                        modColumn = "mod1, hasMod1"
                    Case 2
                        modColumn = "mod2, hasMod2"
                    Case 3
                        modColumn = "mod3, hasMod3"
                    Case 4
                        modColumn = "mod4, hasMod4"
                    Case 5
                        modColumn = "mod5, hasMod5"
                    Case 6
                        modColumn = "mod6, hasMod6"
                End Select
            End If

            SQL = "SELECT " & modColumn & ", option_type FROM menu_options WHERE option_id = '" & CType(sender, Button).Tag & "'"
            Dim optPrice As Decimal = mQuery.SelectDecimal(SQL, 0)
            If mQuery.SelectString(SQL, 1) = "N" Then
                Using frmErrorDialog As frmDialog = New frmDialog("This option can not be used with this modifier.")
                    frmErrorDialog.ShowDialog()
                End Using
                Exit Sub
            End If

            ' Unchecks every option button in btnOptionList before checking the clicked one, so
            ' only one choice looks selected.
            For Each btnMod As Button In btnOptionList
                btnMod.BackgroundImage = My.Resources.menu_dblue
            Next
            CType(sender, Button).BackgroundImage = My.Resources.menu_dblue_checked

            'add the item to the pending options
            mCart.AddOptionTypes(mOrderID, CType(CType(sender, Button).Tag, Integer), optPrice, mUniqueID, My.Settings.terminal, modifierType)
            ShowItems()
            ' Unlike the "W" path, a regular choice always advances to the next visible set right
            ' away, with no quantity check.
            Select Case type
                Case 1
                    If btnSizeType2.Visible Then btnSizeType2.PerformClick()
                Case 2
                    If btnSizeType3.Visible Then btnSizeType3.PerformClick()
                Case 3
                    If btnSizeType4.Visible Then btnSizeType4.PerformClick()
                Case 4
                    If btnSizeType5.Visible Then btnSizeType5.PerformClick()
                Case 5
                    If btnSizeType6.Visible Then btnSizeType6.PerformClick()
                Case 6
                    If btnSizeType7.Visible Then btnSizeType7.PerformClick()
                Case 7
                    If btnSizeType8.Visible Then btnSizeType8.PerformClick()
                Case 8
                    If btnSizeType9.Visible Then btnSizeType9.PerformClick()
                Case 9
                    If btnSizeType10.Visible Then btnSizeType10.PerformClick()

            End Select
            modifierType = ""
            For Each btnMod As Button In btnModList
                btnMod.BackgroundImage = My.Resources.mod_orange
            Next

        End If
    End Sub

    ''' <summary>
    ''' Adds a plain option with quantity 0 and toggles the button's checked look; what AddOptions
    ''' does with a repeated option is decided inside mCart.
    ''' </summary>
    Private Sub ClickOption(ByVal sender As Object, ByVal e As EventArgs)
        Dim option_id As Integer = CType(CType(sender, Button).Tag, Integer)

        Dim modColumn As String = "option_price, null"
        If modifierType <> "" Then
            'get the mod number
            SQL = "SELECT modifier_id FROM menu_modifiers WHERE modifier_abb = '" & modifierType & "'"
            Select Case mQuery.SelectInteger(SQL, 0)
                Case 1
                    modColumn = "mod1, hasMod1"
                Case 2
                    modColumn = "mod2, hasMod2"
                Case 3
                    modColumn = "mod3, hasMod3"
                Case 4
                    modColumn = "mod4, hasMod4"
                Case 5
                    modColumn = "mod5, hasMod5"
                Case 6
                    modColumn = "mod6, hasMod6"
            End Select
        End If

        ' Selects only the two modifier columns, so column 1 is the hasMod flag, or null when no
        ' modifier is set.
        SQL = "SELECT " & modColumn & " FROM menu_options WHERE option_id = '" & option_id & "'"
        Dim optPrice As Decimal = mQuery.SelectDecimal(SQL, 0)
        If mQuery.SelectString(SQL, 1) = "N" Then
            Using frmErrorDialog As frmDialog = New frmDialog("This option can not be used with this modifier.")
                frmErrorDialog.ShowDialog()
            End Using
            Exit Sub
        End If

        'add the item to the pending options
        mCart.AddOptions(mOrderID, option_id, optPrice, mUniqueID, modifierType, "", My.Settings.terminal, 0)
        ' The list is refreshed before the button image changes, so the grid shows the cart state
        ' whatever the toggle does next.
        ShowItems()

        ' The state lives in the Tag of the image object. An image with no Tag compares as an
        ' empty string in VB, so it counts as unchecked and the click checks it.
        If CType(sender, Button).BackgroundImage.Tag = "Checked" Then
            ' With a modifier active, a checked button stays checked; only a plain click unchecks
            ' it.
            If modifierType = "" Then
                CType(sender, Button).BackgroundImage = My.Resources.menu_dblue
                CType(sender, Button).BackgroundImage.Tag = "Unchecked"
            End If
        Else
            CType(sender, Button).BackgroundImage = My.Resources.menu_dblue_checked
            CType(sender, Button).BackgroundImage.Tag = "Checked"
        End If

        modifierType = ""
        For Each btnMod As Button In btnModList
            btnMod.BackgroundImage = My.Resources.mod_orange
        Next
    End Sub

    ''' <summary>
    ''' Works like ClickOption, but reads one price column and never checks a hasMod flag, so every
    ''' modifier is accepted for ingredients.
    ''' </summary>
    Private Sub ClickIngredient(ByVal sender As Object, ByVal e As EventArgs)
        Dim option_id As Integer = CType(CType(sender, Button).Tag, Integer)

        ' Example: modifier_id 2 reads column mod2. An unknown abbreviation falls back to
        ' option_price.
        Dim modColumn As String = "option_price"
        If modifierType <> "" Then
            'get the mod number
            SQL = "SELECT modifier_id FROM menu_modifiers WHERE modifier_abb = '" & modifierType & "'"
            Select Case mQuery.SelectInteger(SQL, 0)
                Case 1
                    modColumn = "mod1"
                Case 2
                    modColumn = "mod2"
                Case 3
                    modColumn = "mod3"
                Case 4
                    modColumn = "mod4"
                Case 5
                    modColumn = "mod5"
                Case 6
                    modColumn = "mod6"
            End Select
        End If

        ' A click without a modifier records the ingredient under "NO". The price query below
        ' still uses option_price.
        If modifierType = "" Then modifierType = "NO"
        SQL = "SELECT " & modColumn & " FROM menu_options WHERE option_id = '" & option_id & "'"
        Dim optPrice As Decimal = mQuery.SelectDecimal(SQL, 0)

        'add the item to the pending options
        mCart.AddOptions(mOrderID, option_id, optPrice, mUniqueID, modifierType, "", My.Settings.terminal, 0)
        ShowItems()

        If CType(sender, Button).BackgroundImage.Tag = "Checked" Then
            If modifierType = "NO" Then
                CType(sender, Button).BackgroundImage = My.Resources.menu_dblue
                CType(sender, Button).BackgroundImage.Tag = "Unchecked"
            End If
        Else
            CType(sender, Button).BackgroundImage = My.Resources.menu_dblue_checked
            CType(sender, Button).BackgroundImage.Tag = "Checked"
        End If

        modifierType = ""
        For Each btnMod As Button In btnModList
            btnMod.BackgroundImage = My.Resources.mod_orange
        Next
    End Sub

    '   used for changing the mod to be used with the items
    Private Sub ClickMod(ByVal sender As Object, ByVal e As EventArgs) Handles btnMod1.Click, btnMod2.Click, btnMod3.Click, btnMod4.Click, btnMod5.Click, btnMod6.Click
        'unselect all of the others
        For Each btnComplete As Button In btnModList
            btnComplete.BackgroundImage = My.Resources.mod_orange
        Next

        CType(sender, Button).BackgroundImage = My.Resources.mod_blu
        ' The Tag holds the modifier abbreviation that the click handlers look up in
        ' menu_modifiers.modifier_abb.
        modifierType = CType(sender, Button).Tag
    End Sub

    Private Sub CustomClick(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Each group of the special needs at least num_items pending rows for this special and order
    ''' whose item belongs to the group. Rows are counted, not quantities.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' checks to be sure that all items needed for the special have been added
        SQL = "SELECT group_id, num_items FROM menu_specials_groups WHERE menu_id = " & mSpecialID
        Try
            mConn = New SqlConnection(MELRATRA.Security.returnConnStr(""))
            mConn.Open()
            mCommand = New SqlCommand(SQL, mConn)
            mReader = mCommand.ExecuteReader
            Do While mReader.Read
                SQL = "SELECT COUNT(*) FROM pending_order WHERE special_id = " & mSpecialUID & " AND id = " & mOrderID & " AND itemID IN (SELECT item_id FROM menu_specials_items WHERE group_id = " & mReader.GetValue(0) & ")"
                ' The reader keeps its own connection open while mQuery runs the count, so the
                ' count cannot use mConn.
                If mQuery.SelectInteger(SQL, 0) < mReader.GetValue(1) Then
                    Using incompleteSpecialMessage As New frmDialog("You have not selected the correct number of items to fulfill this special.")
                        incompleteSpecialMessage.ShowDialog()
                    End Using
                    ' The early exit closes the reader and connection itself and keeps the form
                    ' open so the user can add the missing items.
                    mReader.Close()
                    mCommand.Dispose()
                    mConn.Close()
                    mConn.Dispose()
                    Exit Sub
                End If
            Loop
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch exOptionException As Exception
            ' After an error is logged the Try block is left, and execution falls through to Close
            ' below.
            ErrorLog.AppEventLog(exOptionException, SQL)
            mConn.Dispose()
        End Try

        Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' removes the pending special from the list
        Using confirmCancel As New frmConfirm("Are you sure you want to cancel this special?", False, "", "")
            If confirmCancel.ShowDialog = Windows.Forms.DialogResult.Yes Then
                ' Deletes every pending_order row tagged with this special's unique id, which
                ' takes in all the items added through btnDone_Click.
                mSQL = "DELETE FROM pending_order WHERE special_id = '" & mSpecialUID & "'"
                mQuery.NonQuery(mSQL)
                Close()
            End If
        End Using
    End Sub


    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim itemID As Integer

        ' "A" adds the special's items one by one in a fixed order; "S" lets the user pick from
        ' the group lists.
        If mType = "A" Then
            If numItems <= numItemsAdded Then
                Using allItemsAdded As New frmDialog("This special already has the required items.")
                    allItemsAdded.ShowDialog()
                End Using
            Else
                numItemsAdded += 1
                ' LIMIT offset,1 returns one row. Example: with numItemsAdded now 2, the offset is
                ' 1, so the second item of the special is added.
                mSQL = "SELECT item_id, special_price FROM menu_specials_items WHERE menu_id = '" & mSpecialID & "' LIMIT " & (numItemsAdded - 1) & ",1"
                itemID = mQuery.SelectInteger(mSQL, 0)
                mUniqueID = mOrder.GetUniqueID(My.Settings.terminal)
                mCart.AddItem(mOrderID, itemID, mQuery.SelectDecimal(mSQL, 1), 1, mUniqueID, My.Settings.terminal, formMain.btnSeat.Text, formMain.btnTIcket.Text, "N", formMain._UserID, 9999, False)
                ' Tags the new pending row with this special's unique id so that Button3 and
                ' Button5 can find it.
                mSQL = "UPDATE pending_order SET special_id = '" & mSpecialUID & "' WHERE unique_id = '" & mUniqueID & "'"
                mQuery.NonQuery(mSQL)
                ShowItems()
                ' Opens the option sets for the item just added, whose row id is now in mUniqueID.
                PopulateOptionsets(itemID)
            End If
        ElseIf mType = "S" Then
            PopulateItems()
            pnlOptions.Visible = False
        End If
    End Sub

    Private Sub dgvCart_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCart.CellClick
        Dim CUR_ROW As Integer
        Dim CUR_COL As Integer

        CUR_ROW = e.RowIndex
        CUR_COL = e.ColumnIndex
        Dim menu_id As Integer
        ' RowIndex is -1 for a header click, which is ignored.
        If CUR_ROW > -1 Then
            Dim item_id As Integer
            Dim order_id As Integer

            ' Cell 0 holds the pending row's unique id and cell 6 the menu item id, so the grid's
            ' column order must keep these positions.
            item_id = CType(dgvCart.Rows(CUR_ROW).Cells(0).Value, Integer)
            order_id = CType(dgvCart.Rows(CUR_ROW).Cells(6).Value, Integer)

            SQL = "SELECT menu_id FROM menu_items WHERE item_id = '" & order_id & "'"
            menu_id = mQuery.SelectInteger(SQL, 0)
            PopulateOptionsets(order_id)
            ' Later option clicks attach to this pending row through mUniqueID.
            mUniqueID = item_id
            pnlOptions.Visible = True
        End If

    End Sub

    Private Sub btnGroup1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroup1.Click, btnGroup2.Click, btnGroup3.Click, btnGroup4.Click, btnGroup5.Click, btnGroup6.Click
        For Each btnComplete As Button In btnGroupList
            btnComplete.BackgroundImage = My.Resources.mod_orange
            btnComplete.ForeColor = Color.Black
        Next
        pnlOptions.Visible = False
        CType(sender, Button).BackgroundImage = My.Resources.mod_blu
        CType(sender, Button).ForeColor = Color.White
        ' groupID sets which group PopulateItems lists, so it is assigned before the lists are
        ' rebuilt.
        groupID = CType(sender, Button).Tag
        PopulateItems()
        PopulateGroups()
    End Sub
End Class
