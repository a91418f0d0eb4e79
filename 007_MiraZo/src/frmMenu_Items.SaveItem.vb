Partial Public Class frmMenu_Items
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The item type is taken from the four mutually exclusive boxes in a fixed order, so sub-items
    ''' wins over special, special over open item and open item over open option. With none checked
    ''' the type is "N", a plain priced item. The one-letter code is stored in menu_menus.sub_items
    ''' and chooses which menu_items branch runs below.
    ''' </summary>
    Private Sub SaveItem()
        Dim itemType As String
        If Me.chkSubItems.CheckState = CheckState.Checked Then
            itemType = "Y"
        ElseIf Me.chkSpecial.CheckState = CheckState.Checked Then
            itemType = "S"
        ElseIf Me.chkOpenItem.CheckState = CheckState.Checked Then
            itemType = "C"
        ElseIf Me.chkOpenOption.CheckState = CheckState.Checked Then
            itemType = "P"
        Else
            itemType = "N"
        End If

        ' The stored allow_option value is the opposite of the box: checked gives "N" and
        ' unchecked gives "Y".
        Dim allowOption As String = "Y"
        If Me.chkOptions.CheckState = Windows.Forms.CheckState.Checked Then
            allowOption = "N"
        End If

        ' Empty price levels are replaced with 0 on the form itself before validation, so the
        ' later INSERT or UPDATE never writes an empty string into price1 to price10. Late binding
        ' turns the number 0 into the text "0".
        If Me.txtPrice1.Text = "" Then Me.txtPrice1.Text = 0
        If Me.txtPrice2.Text = "" Then Me.txtPrice2.Text = 0
        If Me.txtPrice3.Text = "" Then Me.txtPrice3.Text = 0
        If Me.txtPrice4.Text = "" Then Me.txtPrice4.Text = 0
        If Me.txtPrice5.Text = "" Then Me.txtPrice5.Text = 0
        If Me.txtPrice6.Text = "" Then Me.txtPrice6.Text = 0
        If Me.txtPrice7.Text = "" Then Me.txtPrice7.Text = 0
        If Me.txtPrice8.Text = "" Then Me.txtPrice8.Text = 0
        If Me.txtPrice9.Text = "" Then Me.txtPrice9.Text = 0
        If Me.txtPrice10.Text = "" Then Me.txtPrice10.Text = 0

        ' Every failed check appends to err, so the user sees all problems in one dialog. The save
        ' goes ahead only if err is still empty.
        Dim err As String = ""

        If Me.txtName.Text = "" Then err &= "You must enter a name for the item." & vbNewLine

        ' Price checks apply only to plain items, since only that branch writes item_price. An
        ' empty price fails both tests, because IsNumeric("") is False, so both messages are
        ' added.
        If itemType = "N" Then
            If Me.txtPrice.Text = "" Then err &= "You must enter a price for this item." & vbNewLine
            If Not IsNumeric(Me.txtPrice.Text) Then err &= "Price must be a positive number."
            ' Inventory cost is checked only when tracking is on and the box is not empty. An
            ' empty cost is accepted here and turned into "0" before it is stored.
            If Me.chkInventory.CheckState = CheckState.Checked AndAlso Me.txtInvCost.Text <> "" AndAlso Not IsNumeric(Me.txtInvCost.Text) Then err &= "Inventory cost must be a number." & vbNewLine
        End If

        ' On any error nothing is written and mItemID keeps its value. For a new item it therefore
        ' stays 0.
        If err <> "" Then
            Using frm As frmDialog = New frmDialog(err)
                frm.ShowDialog()
            End Using
        Else
            ' The special settings row for this menu_id is deleted on every save, and only the "S"
            ' branches insert it again. Switching an item away from special therefore drops its
            ' free and total limits. For a new item mItemID is still 0 at this point, so the
            ' delete targets menu_id 0.
            Me.SQL = "DELETE FROM menu_specials WHERE menu_id = '" & mItemID & "'"
            Query.NonQuery(Me.SQL)
            ' The first six flags start at "Y" and are cleared only when their box is exactly
            ' Unchecked. The rest start at "N" and are set only when Checked. An Indeterminate box
            ' therefore keeps its default: "Y" for the first six, "N" for the others.
            Dim menuOnlineOrder As String = "Y"
            Dim menuTakeOut As String = "Y"
            Dim menuDelivery As String = "Y"
            Dim menuDineIn As String = "Y"
            Dim menuTables As String = "Y"
            Dim menuBar As String = "Y"
            Dim menuApp As String = "N"
            Dim menuDrink As String = "N"
            Dim unavailable As String = "N"
            Dim discountable As String = "N"
            Dim forHere As String = "N"
            Dim toGo As String = "N"
            Dim driveThru As String = "N"
            Dim qty As String = "N"
            If Me.chkOnline.CheckState = CheckState.Unchecked Then
                menuOnlineOrder = "N"
            End If
            If Me.chkTakeout.CheckState = CheckState.Unchecked Then
                menuTakeOut = "N"
            End If
            If Me.chkDelivery.CheckState = CheckState.Unchecked Then
                menuDelivery = "N"
            End If
            If Me.chkDineIn.CheckState = CheckState.Unchecked Then
                menuDineIn = "N"
            End If
            If Me.chkTable.CheckState = CheckState.Unchecked Then
                menuTables = "N"
            End If
            If Me.chkBar.CheckState = CheckState.Unchecked Then
                menuBar = "N"
            End If
            If Me.chkApp.CheckState = CheckState.Checked Then
                menuApp = "Y"
            End If
            If Me.chkDrink.CheckState = CheckState.Checked Then
                menuDrink = "Y"
            End If
            If Me.chkUnavailable.CheckState = CheckState.Checked Then
                unavailable = "Y"
            End If
            If Me.chkDiscount.CheckState = CheckState.Checked Then
                discountable = "Y"
            End If
            If Me.chkForHere.CheckState = CheckState.Checked Then
                forHere = "Y"
            End If
            If Me.chkToGo.CheckState = CheckState.Checked Then
                toGo = "Y"
            End If
            If Me.chkDriveThru.CheckState = CheckState.Checked Then
                driveThru = "Y"
            End If
            If Me.chkQty.CheckState = CheckState.Checked Then
                qty = "Y"
            End If

            ' A non-zero mItemID means a menu_menus row already exists, and it is updated in
            ' place. Zero means a new row is inserted in the Else branch, which then sets mItemID.
            If mItemID <> 0 Then 'Are editing an existing item
                ' Free text goes through Query.EscapeString, and spaces are stripped from the
                ' colour name. cat_id and slot are not in this UPDATE, so they keep the values
                ' written when the row was inserted.
                Me.SQL = "UPDATE menu_menus SET menu_name = '" & Query.EscapeString(Me.txtName.Text) & "', menu_abb = '" & Query.EscapeString(Me.txtAbb.Text) & "', color = '" & Me.txtColor.SelectedItem.ToString.Replace(" ", "") & "', sub_items = '" & itemType & "', hasOnline = '" & menuOnlineOrder & "', hasTakeout = '" & menuTakeOut & "', hasDelivery = '" & menuDelivery & "', hasDineIn = '" & menuDineIn & "', hasTable = '" & menuTables & "', hasBar = '" & menuBar & "', set_order = '" & Query.EscapeString(Me.txtPos.Text) & "', unavailable = '" & unavailable & "', hasForHere = '" & forHere & "', hasToGo = '" & toGo & "', hasDriveThru = '" & driveThru & "' WHERE menu_id = '" & mItemID & "'"
                Query.NonQuery(Me.SQL)
                ' Language rows for the menu are deleted on every save, in both the edit and the
                ' new branch.
                Me.SQL = "DELETE FROM lang_menus WHERE menu_id = " & mItemID
                Query.NonQuery(Me.SQL)

                'Timeset
                Me.SQL = "DELETE FROM menu_menu2timeset WHERE menu_id = '" & mItemID & "'"
                Query.NonQuery(Me.SQL)
                ' The timeset link is deleted first, so at most one row remains. Index 0 means no
                ' timeset. Any other selection must be a Category, and its _CatID is stored.
                If Me.cmbTimeset.SelectedIndex <> 0 Then
                    Me.SQL = "INSERT INTO menu_menu2timeset (menu_id, timeset_id) VALUES ('" & mItemID & "','" & CType(cmbTimeset.SelectedItem, Category)._CatID & "')"
                    Query.NonQuery(Me.SQL)
                End If
                ' For sub-items, this writes the shared description, report category and flags to
                ' every menu_items row under this menu_id. The names and prices of those rows are
                ' not touched here.
                If itemType = "Y" Then
                    Me.SQL = "UPDATE menu_items SET item_desc = '" & Query.EscapeString(Me.txtDesc.Text) & "', report_category = '" & CType(txtReport.SelectedItem, Category)._CatID & "', isApp = '" & menuApp & "', isDrink = '" & menuDrink & "', discountable = '" & discountable & "', allow_option = '" & allowOption & "', qty = '" & qty & "', unit = '" & cmbUnit.SelectedItem & "' WHERE menu_id = '" & mItemID & "'"
                    Query.NonQuery(Me.SQL)
                ElseIf itemType = "N" Then
                    ' itemID is the menu_items row of a plain item. The item reference, inventory
                    ' and counter steps below all key on it.
                    Dim itemID As Integer

                    'check how many active items have this menu_id
                    Me.SQL = "SELECT COUNT(*) AS total FROM menu_items WHERE menu_id = '" & mItemID & "' AND active = 'Y'"
                    ' A plain item expects exactly one active menu_items row. For example, after
                    ' switching from sub-items with three active rows, the count is 3, so all rows
                    ' are deactivated and one fresh row is inserted. A count of 0 takes the same
                    ' path. A count of exactly 1 updates that row instead.
                    If Query.SelectInteger(Me.SQL, 0) <> 1 Then 'if there is not exactly one active item with this menu_id
                        ' Every row under the menu_id is deactivated first, so the row inserted
                        ' next is the only active one.
                        Me.SQL = "UPDATE menu_items SET active = 'N' WHERE menu_id = '" & mItemID & "'"
                        Query.NonQuery(Me.SQL)
                        Me.SQL = "INSERT INTO menu_items (menu_id, item_name, item_abb, item_desc, item_price, printer, printer2, kds1, kds2, taxable, report_category, barcode, isApp, isDrink, discountable, allow_option, qty, unit, price1, price2, price3, price4, price5, price6, price7, price8, price9, price10, printer3) VALUES ('" & mItemID & "','" & Query.EscapeString(Me.txtName.Text) & "','" & Query.EscapeString(Me.txtAbb.Text) & "','" & Query.EscapeString(Me.txtDesc.Text) & "','" & Query.EscapeString(Me.txtPrice.Text) & "','" & CType(txtPrinter1.SelectedItem, Category)._CatID & "','" & CType(txtPrinter2.SelectedItem, Category)._CatID & "','" & CType(txtKDS1.SelectedItem, Category)._CatID & "','" & CType(txtKDS2.SelectedItem, Category)._CatID & "','" & CType(txtTax.SelectedItem, Category)._CatID & "','" & CType(txtReport.SelectedItem, Category)._CatID & "','" & Query.EscapeString(Me.txtBarcode.Text) & "','" & menuApp & "','" & menuDrink & "','" & discountable & "','" & allowOption & "','" & qty & "','" & Me.cmbUnit.SelectedItem & "','" & Query.EscapeString(Me.txtPrice1.Text) & "','" & Query.EscapeString(Me.txtPrice2.Text) & "','" & Query.EscapeString(Me.txtPrice3.Text) & "','" & Query.EscapeString(Me.txtPrice4.Text) & "','" & Query.EscapeString(Me.txtPrice5.Text) & "','" & Query.EscapeString(Me.txtPrice6.Text) & "','" & Query.EscapeString(Me.txtPrice7.Text) & "','" & Query.EscapeString(Me.txtPrice8.Text) & "','" & Query.EscapeString(Me.txtPrice9.Text) & "','" & Query.EscapeString(Me.txtPrice10.Text) & "','" & CType(txtPrinter3.SelectedItem, Category)._CatID & "')"
                        Query.NonQuery(Me.SQL)

                        'get the item_id
                        Me.SQL = "SELECT MAX(item_id) AS itemID FROM menu_items WHERE menu_id = '" & mItemID & "' AND active = 'Y'"
                        ' This takes the highest active item_id under this menu_id as the row just
                        ' inserted, which holds while item_id grows with each insert.
                        itemID = Query.SelectInteger(Me.SQL, 0)

                        'item reference
                        If Me.cmbItemRef.SelectedIndex > 0 Then
                            ' Index 0 and an empty selection (-1) both mean no reference. On this
                            ' path the row is new, so only an insert is needed.
                            Me.SQL = "INSERT INTO menu_item_ref (item_sold, item_ref) VALUES ('" & itemID & "','" & CType(Me.cmbItemRef.SelectedItem, Category)._CatID & "')"
                            Query.NonQuery(Me.SQL)
                        End If
                    Else
                        ' The WHERE has no active filter, so inactive rows under this menu_id also
                        ' receive these values.
                        Me.SQL = "UPDATE menu_items SET item_name = '" & Query.EscapeString(Me.txtName.Text) & "', item_abb = '" & Query.EscapeString(Me.txtAbb.Text) & "', item_desc = '" & Query.EscapeString(Me.txtDesc.Text) & "', item_price = '" & Query.EscapeString(Me.txtPrice.Text) & "', printer = '" & CType(txtPrinter1.SelectedItem, Category)._CatID & "', printer2 = '" & CType(txtPrinter2.SelectedItem, Category)._CatID & "', printer3 = '" & CType(txtPrinter3.SelectedItem, Category)._CatID & "', kds1 = '" & CType(txtKDS1.SelectedItem, Category)._CatID & "', kds2 = '" & CType(txtKDS2.SelectedItem, Category)._CatID & "', taxable = '" & CType(txtTax.SelectedItem, Category)._CatID & "', report_category = '" & CType(txtReport.SelectedItem, Category)._CatID & "', barcode = '" & Query.EscapeString(Me.txtBarcode.Text) & "', isApp = '" & menuApp & "', isDrink = '" & menuDrink & "', discountable = '" & discountable & "', allow_option = '" & allowOption & "', qty = '" & qty & "', unit = '" & cmbUnit.SelectedItem & "', price1 = '" & Query.EscapeString(Me.txtPrice1.Text) & "', price2 = '" & Query.EscapeString(Me.txtPrice2.Text) & "', price3 = '" & Query.EscapeString(Me.txtPrice3.Text) & "', price4 = '" & Query.EscapeString(Me.txtPrice4.Text) & "', price5 = '" & Query.EscapeString(Me.txtPrice5.Text) & "', price6 = '" & Query.EscapeString(Me.txtPrice6.Text) & "', price7 = '" & Query.EscapeString(Me.txtPrice7.Text) & "', price8 = '" & Query.EscapeString(Me.txtPrice8.Text) & "', price9 = '" & Query.EscapeString(Me.txtPrice9.Text) & "', price10 = '" & Query.EscapeString(Me.txtPrice10.Text) & "' WHERE menu_id = '" & mItemID & "'"
                        Query.NonQuery(Me.SQL)

                        'get the existing item_id
                        Me.SQL = "SELECT item_id FROM menu_items WHERE menu_id = '" & mItemID & "' AND active = 'Y'"
                        ' With exactly one active row, this returns that row's id.
                        itemID = Query.SelectInteger(Me.SQL, 0)

                        'item reference
                        Me.SQL = "DELETE FROM menu_item_ref WHERE item_sold = '" & itemID & "'"
                        ' The reference is deleted and then re-inserted only when one is selected,
                        ' which keeps at most one reference per sold item.
                        Query.NonQuery(Me.SQL)
                        If Me.cmbItemRef.SelectedIndex > 0 Then
                            Me.SQL = "INSERT INTO menu_item_ref (item_sold, item_ref) VALUES ('" & itemID & "','" & CType(Me.cmbItemRef.SelectedItem, Category)._CatID & "')"
                            Query.NonQuery(Me.SQL)
                        End If
                    End If

                    'Inventory
                    If Me.chkInventory.CheckState = CheckState.Checked Then
                        ' An empty cost is replaced with "0" on the form so the Decimal conversion
                        ' below succeeds. Validation has already rejected any non-empty value that
                        ' is not numeric.
                        If Me.txtInvCost.Text = "" Then Me.txtInvCost.Text = "0"
                        Dim name As String = Query.EscapeString(Me.txtInvName.Text)
                        Dim stock As String = Query.EscapeString(Me.txtInvStock.Text)
                        Dim [type] As Integer
                        ' With no selection, CType gives Nothing and reading _CatID throws. The
                        ' Catch then stores 0, and the department below is handled the same way.
                        Try
                            [type] = CType(cmbInvType.SelectedItem, Category)._CatID
                        Catch ex As Exception
                            [type] = 0
                        End Try
                        Dim depart As Integer
                        Try
                            depart = CType(cmbInvDept.SelectedItem, Category)._CatID
                        Catch ex As Exception
                            depart = 0
                        End Try
                        ' The text is converted implicitly to Decimal, for example "4.50" becomes
                        ' 4.5, and then written back into the SQL as text.
                        Dim cost As Decimal = Me.txtInvCost.Text
                        Dim unitType As String
                        ' Indexes 0, 1 and 2 map to the unit_type codes L, D and Q.
                        Select Case Me.cmbInvUnitType.SelectedIndex
                            Case 0
                                unitType = "L"
                            Case 1
                                unitType = "D"
                            Case 2
                                unitType = "Q"
                        End Select
                        ' The unit list comes from cmbInvUnit, which cmbInvUnitType's handler
                        ' refills through PopulateUnits whenever the unit type changes.
                        Dim unit As Integer = CType(cmbInvUnit.SelectedItem, Category)._CatID
                        ' inventory_item is a form field, and 0 means no linked inventory record.
                        ' The first save with tracking on creates the record, a supplier link with
                        ' supplier 0 marked preferred, a link with amount 1 and unit 1, and sets
                        ' menu_items.inventory_id. Because the field is set below, a later save in
                        ' the same session updates the record instead of inserting another.
                        If inventory_item = 0 Then
                            Me.SQL = "INSERT INTO inventory_items (item_name, stock_num, type_id, department_id, unit_type, cost, unit_id) VALUES ('" & name & "','" & stock & "','" & [type] & "','" & depart & "','" & unitType & "','" & cost & "','" & unit & "')"
                            Query.NonQuery(Me.SQL)
                            Me.SQL = "SELECT MAX(item_id) FROM inventory_items"
                            ' MAX(item_id) over the whole table is taken as the id of the row just
                            ' inserted.
                            inventory_item = Query.SelectInteger(Me.SQL, 0)
                            Me.SQL = "INSERT INTO inventory_item2supplier (supplier_id, item_id, preferred) VALUES ('0','" & inventory_item & "','Y')"
                            Query.NonQuery(Me.SQL)
                            Me.SQL = "INSERT INTO inventory_item2item (item_id, inventory_item, amount, unit) VALUES ('" & itemID & "','" & inventory_item & "',1,1)"
                            Query.NonQuery(Me.SQL)
                            Me.SQL = "UPDATE menu_items SET inventory_id = " & inventory_item & " WHERE item_id = " & itemID
                            Query.NonQuery(Me.SQL)
                        Else
                            Me.SQL = "UPDATE inventory_items SET item_name = '" & name & "', stock_num = '" & stock & "', type_id = '" & [type] & "', department_id = '" & depart & "', unit_type = '" & unitType & "', cost = '" & cost & "', unit_id = '" & unit & "' WHERE item_id = " & inventory_item
                            Query.NonQuery(Me.SQL)
                        End If
                    Else
                        ' Unchecking inventory only clears the link on the menu item. The
                        ' inventory_items row and the inventory_item field are left as they are.
                        Me.SQL = "UPDATE menu_items SET inventory_id = 0 WHERE item_id = " & itemID
                        Query.NonQuery(Me.SQL)
                    End If

                    ' The item's own counters are deleted on every save. Then any link whose
                    ' counter no longer exists is removed, while links to other counters that
                    ' still exist are kept.
                    Me.SQL = "DELETE FROM menu_counters WHERE item_id = " & itemID
                    Query.NonQuery(Me.SQL)
                    Me.SQL = "DELETE FROM menu_item2counter WHERE item_id = " & itemID & " AND counter_id NOT IN (SELECT id FROM menu_counters)"
                    Query.NonQuery(Me.SQL)

                    ' When checked, a fresh "Item Specific" counter is created. Its quantity is
                    ' the escaped text of txtCounter, and it is linked to this item.
                    If Me.chkCounter.CheckState = CheckState.Checked Then
                        Me.SQL = "INSERT INTO menu_counters (counter_name, quantity, active, item_id) VALUES ('Item Specific','" & Query.EscapeString(Me.txtCounter.Text) & "','Y'," & itemID & ")"
                        Query.NonQuery(SQL)

                        Dim counterID As Integer
                        SQL = "SELECT MAX(id) FROM menu_counters"
                        ' MAX(id) over the whole table is taken as the new counter's id.
                        counterID = Query.SelectInteger(SQL, 0)
                        SQL = "INSERT INTO menu_item2counter (item_id, counter_id) VALUES (" & itemID & "," & counterID & ")"
                        Query.NonQuery(SQL)
                    End If
                ElseIf itemType = "S" Then
                    ' The limits row deleted at the start of the save is written again from the
                    ' free and total option boxes. All menu_items rows are then deactivated, and
                    ' the groups are kept in menu_specials_groups.
                    Me.SQL = "INSERT INTO menu_specials (menu_id, max_free, max_total) VALUES ('" & mItemID & "','" & Query.EscapeString(Me.txtFreeOptions.Text) & "','" & Query.EscapeString(Me.txtTotalOptions.Text) & "')"
                    Query.NonQuery(SQL)
                    Me.SQL = "UPDATE menu_items SET active = 'N' WHERE menu_id = '" & mItemID & "'"
                    Query.NonQuery(Me.SQL)
                Else
                    ' Open item ("C") and open option ("P") land here. All menu_items rows under
                    ' the menu are deactivated, and only the type in menu_menus is kept.
                    Me.SQL = "UPDATE menu_items SET active = 'N' WHERE menu_id = " & mItemID
                    Query.NonQuery(Me.SQL)
                End If
            Else

                ' A new menu row takes its category and slot from mCatID and mSlot, which are not
                ' written on edit.
                Me.SQL = "INSERT INTO menu_menus (menu_name, menu_abb, cat_id, slot, color, sub_items, hasOnline, hasTakeout, hasDelivery, hasDineIn, hasTable, hasBar, set_order, unavailable, hasForHere, hasToGo, hasDriveThru) VALUES ('" & Query.EscapeString(Me.txtName.Text) & "','" & Query.EscapeString(Me.txtAbb.Text) & "','" & mCatID & "','" & mSlot & "','" & Me.txtColor.SelectedItem.ToString.Replace(" ", "") & "','" & itemType & "','" & menuOnlineOrder & "','" & menuTakeOut & "','" & menuDelivery & "','" & menuDineIn & "','" & menuTables & "','" & menuBar & "','" & Query.EscapeString(Me.txtPos.Text) & "','" & unavailable & "','" & forHere & "','" & toGo & "','" & driveThru & "')"

                Query.NonQuery(Me.SQL)

                Me.SQL = "SELECT MAX(menu_id) AS menu_id FROM menu_menus"
                ' MAX(menu_id) is taken as the new row's id. Storing it in mItemID binds the form
                ' to that row, so the next save takes the edit branch.
                mItemID = Query.SelectInteger(Me.SQL, 0)

                ' The id is new, so this clears any language rows already stored under it.
                Me.SQL = "DELETE FROM lang_menus WHERE menu_id = " & mItemID
                Query.NonQuery(Me.SQL)

                'Timeset
                If Me.cmbTimeset.SelectedIndex <> 0 Then
                    Me.SQL = "INSERT INTO menu_menu2timeset (menu_id, timeset_id) VALUES ('" & mItemID & "','" & CType(cmbTimeset.SelectedItem, Category)._CatID & "')"
                    Query.NonQuery(Me.SQL)
                End If

                ' This only updates menu_items rows already under the new menu_id and inserts
                ' none. Unlike the edit branch, it does not write qty and unit.
                If itemType = "Y" Then
                    Me.SQL = "UPDATE menu_items SET item_desc = '" & Query.EscapeString(Me.txtDesc.Text) & "',report_category = '" & CType(txtReport.SelectedItem, Category)._CatID & "', isApp = '" & menuApp & "', isDrink = '" & menuDrink & "', discountable = '" & discountable & "', allow_option = '" & allowOption & "' WHERE menu_id = '" & mItemID & "'"
                    Query.NonQuery(Me.SQL)
                ElseIf itemType = "N" Then
                    ' A new plain item needs no count check, and a single row is inserted
                    ' directly.
                    Me.SQL = "INSERT INTO menu_items (menu_id, item_name, item_abb, item_desc, item_price, printer, printer2, kds1, kds2, taxable, report_category, barcode, isApp, isDrink, discountable, allow_option, qty, unit, price1, price2, price3, price4, price5, price6, price7, price8, price9, price10, printer3) VALUES ('" & mItemID & "','" & Query.EscapeString(Me.txtName.Text) & "','" & Query.EscapeString(Me.txtAbb.Text) & "','" & Query.EscapeString(Me.txtDesc.Text) & "','" & Query.EscapeString(Me.txtPrice.Text) & "','" & CType(txtPrinter1.SelectedItem, Category)._CatID & "','" & CType(txtPrinter2.SelectedItem, Category)._CatID & "','" & CType(txtKDS1.SelectedItem, Category)._CatID & "','" & CType(txtKDS2.SelectedItem, Category)._CatID & "','" & CType(txtTax.SelectedItem, Category)._CatID & "','" & CType(txtReport.SelectedItem, Category)._CatID & "','" & Query.EscapeString(Me.txtBarcode.Text) & "','" & menuApp & "','" & menuDrink & "','" & discountable & "','" & allowOption & "','" & qty & "','" & Me.cmbUnit.SelectedItem & "','" & Query.EscapeString(Me.txtPrice1.Text) & "','" & Query.EscapeString(Me.txtPrice2.Text) & "','" & Query.EscapeString(Me.txtPrice3.Text) & "','" & Query.EscapeString(Me.txtPrice4.Text) & "','" & Query.EscapeString(Me.txtPrice5.Text) & "','" & Query.EscapeString(Me.txtPrice6.Text) & "','" & Query.EscapeString(Me.txtPrice7.Text) & "','" & Query.EscapeString(Me.txtPrice8.Text) & "','" & Query.EscapeString(Me.txtPrice9.Text) & "','" & Query.EscapeString(Me.txtPrice10.Text) & "','" & CType(txtPrinter3.SelectedItem, Category)._CatID & "')"
                    Query.NonQuery(Me.SQL)

                    'get the item_id
                    Dim itemID As Integer
                    Me.SQL = "SELECT MAX(item_id) AS itemID FROM menu_items WHERE menu_id = '" & mItemID & "'"
                    ' Unlike the edit branch, this MAX has no active filter.
                    itemID = Query.SelectInteger(Me.SQL, 0)

                    'item reference
                    If Me.cmbItemRef.SelectedIndex > 0 Then
                        Me.SQL = "INSERT INTO menu_item_ref (item_sold, item_ref) VALUES ('" & itemID & "','" & CType(Me.cmbItemRef.SelectedItem, Category)._CatID & "')"
                        Query.NonQuery(Me.SQL)
                    End If

                    ' Counter rows under this itemID are cleared before the inventory step, and
                    ' cleared again below when the box is unchecked.
                    Me.SQL = "DELETE FROM menu_counters WHERE item_id = " & itemID
                    Query.NonQuery(Me.SQL)

                    'Inventory
                    If Me.chkInventory.CheckState = CheckState.Checked Then
                        If Me.txtInvCost.Text = "" Then Me.txtInvCost.Text = "0"
                        Dim name As String = Query.EscapeString(Me.txtInvName.Text)
                        Dim stock As String = Query.EscapeString(Me.txtInvStock.Text)
                        Dim [type] As Integer
                        Try
                            [type] = CType(cmbInvType.SelectedItem, Category)._CatID
                        Catch ex As Exception
                            [type] = 0
                        End Try
                        Dim depart As Integer
                        Try
                            depart = CType(cmbInvDept.SelectedItem, Category)._CatID
                        Catch ex As Exception
                            depart = 0
                        End Try
                        Dim cost As Decimal = Me.txtInvCost.Text
                        Dim unitType As String
                        Select Case Me.cmbInvUnitType.SelectedIndex
                            Case 0
                                unitType = "L"
                            Case 1
                                unitType = "D"
                            Case 2
                                unitType = "Q"
                        End Select
                        Dim unit As Integer = CType(cmbInvUnit.SelectedItem, Category)._CatID
                        ' This mirrors the edit branch: 0 creates and links a new inventory
                        ' record, and any other value updates the record already linked.
                        If inventory_item = 0 Then
                            Me.SQL = "INSERT INTO inventory_items (item_name, stock_num, type_id, department_id, unit_type, cost, unit_id) VALUES ('" & name & "','" & stock & "','" & [type] & "','" & depart & "','" & unitType & "','" & cost & "','" & unit & "')"
                            Query.NonQuery(Me.SQL)
                            Me.SQL = "SELECT MAX(item_id) FROM inventory_items"
                            inventory_item = Query.SelectInteger(Me.SQL, 0)
                            Me.SQL = "INSERT INTO inventory_item2supplier (supplier_id, item_id, preferred) VALUES ('0','" & inventory_item & "','Y')"
                            Query.NonQuery(Me.SQL)
                            Me.SQL = "INSERT INTO inventory_item2item (item_id, inventory_item, amount, unit) VALUES ('" & itemID & "','" & inventory_item & "',1,1)"
                            Query.NonQuery(Me.SQL)
                            Me.SQL = "UPDATE menu_items SET inventory_id = " & inventory_item & " WHERE item_id = " & itemID
                            Query.NonQuery(Me.SQL)
                        Else
                            Me.SQL = "UPDATE inventory_items SET item_name = '" & name & "', stock_num = '" & stock & "', type_id = '" & [type] & "', department_id = '" & depart & "', unit_type = '" & unitType & "', cost = '" & cost & "', unit_id = '" & unit & "' WHERE item_id = " & inventory_item
                            Query.NonQuery(Me.SQL)
                        End If
                    Else
                        Me.SQL = "UPDATE menu_items SET inventory_id = 0 WHERE item_id = " & itemID
                        Query.NonQuery(Me.SQL)
                    End If

                    ' Checked creates and links a new item-specific counter. Unchecked removes
                    ' this item's counters and any links left pointing at counters that no longer
                    ' exist.
                    If Me.chkCounter.CheckState = CheckState.Checked Then
                        Me.SQL = "INSERT INTO menu_counters (counter_name, quantity, active, item_id) VALUES ('Item Specific','" & Query.EscapeString(Me.txtCounter.Text) & "','Y'," & itemID & ")"
                        Query.NonQuery(SQL)

                        Dim counterID As Integer
                        SQL = "SELECT MAX(id) FROM menu_counters"
                        counterID = Query.SelectInteger(SQL, 0)
                        SQL = "INSERT INTO menu_item2counter (item_id, counter_id) VALUES (" & itemID & "," & counterID & ")"
                        Query.NonQuery(SQL)
                    Else
                        Me.SQL = "DELETE FROM menu_counters WHERE item_id = " & itemID
                        Query.NonQuery(Me.SQL)
                        Me.SQL = "DELETE FROM menu_item2counter WHERE item_id = " & itemID & " AND counter_id NOT IN (SELECT id FROM menu_counters)"
                        Query.NonQuery(Me.SQL)
                    End If
                ElseIf itemType = "S" Then
                    ' The rows are deactivated and the limits row is inserted. The order differs
                    ' from the edit branch, but the two statements touch different tables.
                    Me.SQL = "UPDATE menu_items SET active = 'N' WHERE menu_id = '" & mItemID & "'"
                    Query.NonQuery(Me.SQL)
                    Me.SQL = "INSERT INTO menu_specials (menu_id, max_free, max_total) VALUES ('" & mItemID & "','" & Query.EscapeString(Me.txtFreeOptions.Text) & "','" & Query.EscapeString(Me.txtTotalOptions.Text) & "')"
                    Query.NonQuery(SQL)
                Else
                    ' Open item and open option types keep no active menu_items rows.
                    Me.SQL = "UPDATE menu_items SET active = 'N' WHERE menu_id = " & mItemID
                    Query.NonQuery(Me.SQL)
                End If
            End If
        End If
    End Sub
End Class
