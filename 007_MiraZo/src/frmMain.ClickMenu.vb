' Routes a press on any of the menu grid buttons to the action that its menu_menus row asks for,
' chosen by the sub_items code stored for the button's menu id. Code N adds an ordinary, weighed
' or gift card item, Y opens a page of sub items, O toggles an option on the most recently added
' line, S opens a special, and C and P open the custom item and custom option dialogs. Form fields
' tie separate clicks together: uniqueID is the id the next added line takes, lastUnique is the
' line options attach to, and modifierType is set beforehand and used up by an option click. Most
' paths end by redrawing the cart grid with ShowItems.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Menus "


    ''' <summary>
    ''' Every listed button raises this one handler and comes back as sender, so everything after
    ''' depends on that button's Tag holding a menu id. An Exit Sub part way through, from a
    ''' cancelled dialog or a refused password, stops at that step, but what already ran stays done:
    ''' in the N branch, for example, uniqueID has been renewed before any dialog opens.
    ''' </summary>
    Private Sub ClickMenu(sender As System.Object, e As System.EventArgs) Handles btnMenu4.Click, btnMenu34.Click, btnMenu12.Click, btnMenu11.Click, btnMenu10.Click, btnMenu9.Click, btnMenu8.Click, btnMenu7.Click, btnMenu6.Click, btnMenu5.Click, btnMenu32.Click, btnMenu33.Click, btnMenu28.Click, btnMenu29.Click, btnMenu30.Click, btnMenu31.Click, btnMenu42.Click, btnMenu41.Click, btnMenu39.Click, btnMenu40.Click, btnMenu38.Click, btnMenu37.Click, btnMenu36.Click, btnMenu35.Click, btnMenu15.Click, btnMenu16.Click, btnMenu17.Click, btnMenu18.Click, btnMenu19.Click, btnMenu20.Click, btnMenu22.Click, btnMenu24.Click, btnMenu25.Click, btnMenu26.Click, btnMenu27.Click, btnMenu23.Click, btnMenu21.Click, btnMenu14.Click, btnMenu13.Click, btnMenu2.Click, btnMenu1.Click, btnMenu3.Click, btnMenu51.Click, btnMenu52.Click, btnMenu50.Click, btnMenu49.Click, btnMenu48.Click, btnMenu47.Click, btnMenu46.Click, btnMenu45.Click, btnMenu44.Click, btnMenu43.Click, btnMenu53.Click, btnMenu54.Click, btnMenu55.Click, btnMenu56.Click
        ' Cleared on every click before any branch is chosen or any early exit can happen, so no
        ' path through this handler leaves it True.
        optionShow = False
        ' tmpID holds an item id in the N branch and an option id in the O branch. ID is the menu
        ' id taken from the button and is the key for every menu_menus lookup below.
        Dim tmpID, ID As Integer
        Dim tmpPrice As Decimal
        Dim i As Integer
        ' optionPick has two unrelated uses. In the N branch it carries the Y or N appetizer
        ' answer to Cart.AddItem. In the O branch it holds the two-column list spliced into the
        ' SELECT on menu_options.
        Dim optionPick As String
        Dim totalOptions, taxID, tmpTax As Integer
        ' Despite the names, taxable, taxable1 and taxable2 (and taxable3 to taxable9, declared
        ' later in the O branch) hold an option's allow1 to allow10 flags, not tax data.
        Dim taxable, taxable1, taxable2 As String
        Dim itemID As Integer
        ' giftcardValue is column 4 of the item query. It is kept apart from tmpPrice, which is
        ' the item_price column.
        Dim giftcardValue As Decimal

        ' A Tag that is a MELRATRA.ButtonTag gives its tagValue. Any other Tag is converted
        ' straight to Integer, which throws if it is not numeric.
        If TypeOf CType(sender, Button).Tag Is MELRATRA.ButtonTag Then
            ID = CType(CType(sender, Button).Tag, MELRATRA.ButtonTag).tagValue
        Else
            ID = CType(sender, Button).Tag
        End If

        ' The sub_items code for this menu id picks the branch below: N, Y, O, S, C or P. Each
        ' ElseIf runs this same query again before it compares. A code outside these six does
        ' nothing beyond the optionShow reset above.
        SQL = "SELECT sub_items FROM menu_menus WHERE menu_id = '" & ID & "'"
        ' N marks a button bound to rows of menu_items. The first matching item is either shown in
        ' an info dialog or added to the order, depending on showInfo.
        If Query.SelectString(SQL, 0) = "N" Then
            ' Both ids are renewed before anything else. lastUnique therefore names the line this
            ' item will be stored under, and a later option click still reaches it after uniqueID
            ' moves on.
            uniqueID = Order.GetUniqueID(My.Settings.terminal)
            lastUnique = uniqueID

            ' With showInfo set, the click only opens the details of the menu's first item and
            ' adds nothing. The renewed uniqueID is kept even so.
            If showInfo = True Then
                SQL = "SELECT TOP 1 item_id FROM menu_items WHERE menu_id = '" & ID & "'"
                ' frmItemInfo is given the item id found through the menu, not the menu id itself,
                ' plus a reference back to this form.
                Using frm As New frmItemInfo(Query.SelectInteger(SQL, 0))
                    frm.formMain = Me
                    frm.ShowDialog()
                End Using


            Else
                ' The reads below address these columns by index, 0 item_id through 7 taxable, so
                ' their order must not change. SQL must also keep this text until the last read
                ' before the AddItem step, which is why the stock checks further down build their
                ' queries in tmpSQL instead.
                SQL = "SELECT TOP 1 item_id, item_price, isApp, item_type, giftcard_value, qty, unit, taxable FROM menu_items WHERE menu_id = '" & ID & "'"

                ' Column 7 is read as an integer and used as a taxcode_id. It later decides
                ' whether the cashier picks the tax for this line.
                taxID = Query.SelectInteger(SQL, 7)
                ' A Y in column 5 sends the item through the amount dialog, so its quantity
                ' becomes a typed amount in the unit from column 6 instead of 1.
                If Query.SelectString(SQL, 5) = "Y" Then
                    itemID = Query.SelectInteger(SQL, 0)
                    tmpPrice = Query.SelectDecimal(SQL, 1)

                    ' The prompt is built from the unit text; a unit of lb, for example, gives
                    ' "Enter amount in lbs.". The dialog returns its result by writing into
                    ' txtAmount, which is blanked first so an earlier entry cannot carry over.
                    Using frm As New frmScale("Enter amount in " & Query.SelectString(SQL, 6) & "s.", False, tmpPrice)
                        txtAmount.Text = ""
                        frm.formMain = Me
                        frm.textBox = txtAmount
                        ' Any result other than OK, including closing the window, abandons the
                        ' add. The uniqueID renewed at the top of the branch stays renewed.
                        If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        End If
                    End Using

                    ' 9999 is the tax value passed to Cart.AddItem unless a selectable tax code
                    ' leads to a choice below.
                    tmpTax = 9999
                    ' selectable = Y on the item's tax code means the cashier must choose the tax
                    ' for this line.
                    SQL = "SELECT selectable FROM menu_taxcodes WHERE taxcode_id = " & taxID
                    If Query.SelectString(SQL, 0) = "Y" Then
                        ' frmTaxSelect hands its choice back through txtInfoAdd1, which is cleared
                        ' first. The text is parsed with CInt after the dialog closes, and CInt
                        ' throws if the text is not numeric.
                        Using frm As New frmTaxSelect
                            txtInfoAdd1.Text = ""
                            frm.textBox = txtInfoAdd1
                            If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                        End Using
                        tmpTax = CInt(txtInfoAdd1.Text)

                    End If

                    ' The quantity is CDbl of the typed amount. Seat and ticket numbers are parsed
                    ' from the captions of btnSeat and btnTIcket, and CInt throws if either
                    ' caption is not a whole number. The line is stored under uniqueID with the
                    ' signed-in userID.
                    Cart.AddItem(orderID, itemID, tmpPrice, CDbl(txtAmount.Text), uniqueID, My.Settings.terminal, CInt(btnSeat.Text), CInt(btnTIcket.Text), "N", userID, tmpTax, False)

                    ShowItems(dgvCart, orderID, False, False)

                    ' VB's And does not short-circuit, so override_scale_items is read from
                    ' settings_pos even when the scale setting is off. When both are on, the line
                    ' just added is flagged remove = Y at once.
                    If My.Settings.scale And Query.GetSetting("override_scale_items", "settings_pos", False, "") = "Y" Then
                        ' remove is written as a quoted identifier. The doubled quotes in the VB
                        ' literal produce one double quote each in the SQL text.
                        SQL = "UPDATE pending_order SET ""remove"" = 'Y' WHERE unique_id = " & uniqueID
                        Query.NonQuery(SQL)
                    End If

                    ' A weighed item is not routed to the options pages here, so the next id is
                    ' claimed at once. lastUnique still points at the line just added.
                    uniqueID = Order.GetUniqueID(My.Settings.terminal)

                ElseIf Query.SelectString(SQL, 3) = "G" Then
                    'GIFTCARD
                    itemID = Query.SelectInteger(SQL, 0)
                    ' Gift card path. In all three sub-paths below, the line is added with
                    ' quantity 1, user 0 and tax 9999, and the tax dialog is never offered.
                    tmpPrice = Query.SelectDecimal(SQL, 1)
                    ' The face value read here feeds either the sell dialogs or, in the first
                    ' sub-path, the giftcard_value written onto the pending line.
                    giftcardValue = Query.SelectDecimal(SQL, 4)

                    ' The valutec setting is checked before giftcard_proc and takes precedence.
                    ' When neither is Y, the card is still added with giftcard_id 1 and no dialog.
                    If Query.GetSetting("valutec", "settings_pos", False, "") = "Y" Then
                        Cart.AddItem(orderID, itemID, tmpPrice, 1, uniqueID, My.Settings.terminal, CInt(btnSeat.Text), CInt(btnTIcket.Text), "N", 0, 9999, False)

                        ' This UPDATE reaches the line just added only because uniqueID is renewed
                        ' after it. Renewing the id first would tag a row that does not exist yet.
                        SQL = "UPDATE pending_order SET giftcard_id =  1, giftcard_value = " & giftcardValue & " WHERE unique_id = " & uniqueID
                        Query.NonQuery(SQL)

                        ShowItems(dgvCart, orderID, False, False)
                        uniqueID = Order.GetUniqueID(My.Settings.terminal)
                    ElseIf Query.GetSetting("giftcard_proc", "settings_pos", False, "") = "Y" Then

                        ' online_gc comes from the application's own settings, not from the
                        ' settings_pos table, and decides which of the two sell dialogs opens.
                        If My.Settings.online_gc Then
                            'GIFTCARD ONLINE
                            Using frm As New frmGiftcardOnline_Sell(giftcardValue, orderID, ticketID)
                                ' The dialog gets the face value, the order and the ticket. Any
                                ' result other than OK exits before anything is added, so a
                                ' cancelled sale leaves no cart line.
                                frm.formMain = Me
                                If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                            End Using

                            Cart.AddItem(orderID, itemID, tmpPrice, 1, uniqueID, My.Settings.terminal, CInt(btnSeat.Text), CInt(btnTIcket.Text), "N", 0, 9999, False)

                            ' giftcardID is a form field that this method reads but never sets.
                            ' Its value must therefore be in place by the time the sell dialog
                            ' closes.
                            SQL = "UPDATE pending_order SET giftcard_id = " & giftcardID & " WHERE unique_id = " & uniqueID
                            Query.NonQuery(SQL)

                            ShowItems(dgvCart, orderID, False, False)
                            uniqueID = Order.GetUniqueID(My.Settings.terminal)

                        Else
                            'GIFTCARD
                            Using frm As New frmGiftcard_Sell(giftcardValue, orderID, ticketID)
                                ' Same flow as the online path, with frmGiftcard_Sell in place of
                                ' the online dialog.
                                frm.formMain = Me
                                If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                            End Using

                            Cart.AddItem(orderID, itemID, tmpPrice, 1, uniqueID, My.Settings.terminal, CInt(btnSeat.Text), CInt(btnTIcket.Text), "N", 0, 9999, False)

                            SQL = "UPDATE pending_order SET giftcard_id = " & giftcardID & " WHERE unique_id = " & uniqueID
                            Query.NonQuery(SQL)

                            ShowItems(dgvCart, orderID, False, False)
                            uniqueID = Order.GetUniqueID(My.Settings.terminal)
                        End If
                    Else
                        ' Without a gift card processor setting, the line is still marked as a
                        ' gift card, with the fixed id 1 and no stored value.
                        Cart.AddItem(orderID, itemID, tmpPrice, 1, uniqueID, My.Settings.terminal, CInt(btnSeat.Text), CInt(btnTIcket.Text), "N", 0, 9999, False)

                        SQL = "UPDATE pending_order SET giftcard_id = 1 WHERE unique_id = " & uniqueID
                        Query.NonQuery(SQL)

                        ShowItems(dgvCart, orderID, False, False)
                        uniqueID = Order.GetUniqueID(My.Settings.terminal)
                    End If
                Else
                    ' Ordinary item. A counter id is looked up for the item, and a counter_id read
                    ' as 0 skips the stock check entirely.
                    Dim tmpSQL As String = "SELECT counter_id FROM menu_item2counter WHERE item_id = '" & Query.SelectInteger(SQL, 0) & "'"
                    If Query.SelectInteger(tmpSQL, 0) <> 0 Then
                        ' tmpSQL is rebuilt from its own previous result. The counter_id query
                        ' runs again inside the concatenation before tmpSQL is overwritten with
                        ' the quantity query.
                        tmpSQL = "SELECT quantity FROM menu_counters WHERE id = '" & Query.SelectInteger(tmpSQL, 0) & "'"
                        ' A count of 0 or below, for example 0 or -2, makes the cashier confirm
                        ' first. A count of 1 or more continues without asking.
                        If Query.SelectInteger(tmpSQL, 0) <= 0 Then
                            Using frm As New frmConfirm("Item counter has reached zero.  Would you still like to add this item?", False, "", "")
                                ' Only a Yes answer continues. If override_depleted is Y, a
                                ' password must then also succeed. Any other answer leaves the
                                ' method with nothing added.
                                If frm.ShowDialog = Windows.Forms.DialogResult.Yes Then
                                    If Query.GetSetting("override_depleted", "settings_pos", False, "") = "Y" Then
                                        ' Any result other than OK from the password dialog aborts
                                        ' the add. The same dialog and right name are used again
                                        ' for unavailable items below.
                                        Using frm1 As New frmPassword("Add Depleted Item", 0, "Main", "depleted", True, "")
                                            frm1.formLogin = formLogin
                                            frm1.formMain = Me
                                            If frm1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                                        End Using
                                    End If
                                Else
                                    Exit Sub
                                End If
                            End Using
                        End If
                    End If

                    ' Checked on the menu row rather than the item, with the same
                    ' confirm-then-password flow. An item that is both at zero and unavailable can
                    ' therefore prompt twice.
                    tmpSQL = "SELECT unavailable FROM menu_menus WHERE menu_id = '" & ID & "'"
                    If Query.SelectString(tmpSQL, 0) = "Y" Then
                        Using frm As New frmConfirm("Item is unavailable.  Would you still like to add this item?", False, "", "")
                            If frm.ShowDialog = Windows.Forms.DialogResult.Yes Then
                                If Query.GetSetting("override_depleted", "settings_pos", False, "") = "Y" Then
                                    Using frm1 As New frmPassword("Add Depleted Item", 0, "Main", "depleted", True, "")
                                        frm1.formLogin = formLogin
                                        frm1.formMain = Me
                                        If frm1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                                    End Using
                                End If
                            Else
                                Exit Sub
                            End If
                        End Using
                    End If

                    ' A Y in column 2 asks Appetizer or Entree: a Yes result gives optionPick Y,
                    ' and any other result gives N. For items without the flag, optionPick is
                    ' never assigned and reaches Cart.AddItem as Nothing.
                    If Query.SelectString(SQL, 2) = "Y" Then
                        Using frm As New frmConfirm("Appetizer or Entree?", False, "Appetizer", "Entree")
                            If frm.ShowDialog = Windows.Forms.DialogResult.Yes Then
                                optionPick = "Y"
                            Else
                                optionPick = "N"
                            End If
                        End Using
                    End If

                    ' Reset to the same 9999 default used for weighed items, in case no tax choice
                    ' follows.
                    tmpTax = 9999

                    ' SQL still holds the menu_items query here because the checks above used
                    ' tmpSQL. These are the item id and price that go to the cart and to the
                    ' customer display.
                    tmpID = Query.SelectInteger(SQL, 0)
                    tmpPrice = Query.SelectDecimal(SQL, 1)

                    ' Reassigning SQL ends any use of the item query. Any further column read from
                    ' it has to move above this line.
                    SQL = "SELECT selectable FROM menu_taxcodes WHERE taxcode_id = " & taxID
                    If Query.SelectString(SQL, 0) = "Y" Then
                        Using frm As New frmTaxSelect
                            txtInfoAdd1.Text = ""
                            frm.textBox = txtInfoAdd1
                            If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                        End Using
                        tmpTax = CInt(txtInfoAdd1.Text)

                    End If

                    ' The quantity is fixed at 1, and optionPick carries the appetizer answer or
                    ' Nothing.
                    Cart.AddItem(orderID, tmpID, tmpPrice, 1, uniqueID, My.Settings.terminal, CInt(btnSeat.Text), CInt(btnTIcket.Text), optionPick, userID, tmpTax, False)

                    ' The customer display is written only when the pole_display setting is on,
                    ' and only after the item is already in the cart.
                    If My.Settings.pole_display Then
                        ' Errors from the demo timer, the display or the name lookup are
                        ' swallowed, so a display fault cannot undo or block the sale.
                        Try
                            'POLE DISPLAY
                            formLogin.tmrDemo.Enabled = False
                            SQL = "SELECT item_name FROM menu_items WHERE item_id = '" & tmpID & "'"
                            VFDDisplay.Clear()
                            ' The display shows the item name from menu_items and the price
                            ' formatted with the c specifier, a currency string in the current
                            ' culture; for example, 4.5 becomes $4.50 under en-US.
                            VFDDisplay.WriteMessage(Query.SelectString(SQL, 0), Format(tmpPrice, "c"))
                        Catch
                        End Try
                    End If

                    ' Cleared before the redraw so that ShowItems runs with it False.
                    allOrange = False
                    ShowItems(dgvCart, orderID, False, False)

                    ' With back_cat off, the item's options are always offered next. With it on,
                    ' they are offered only when the item is linked to a required option set;
                    ' otherwise uniqueID is renewed at once.
                    If My.Settings.back_cat = False Then
                        ' uniqueID is not renewed on this path, so within this method it still
                        ' equals lastUnique while the option pages are showing.
                        PopulateOptions(tmpID)
                    Else

                        ' The subquery keeps option sets with required = Y. SELECT null returns
                        ' rows only so that NumRows can count the links, and a count of 1 or more
                        ' is enough.
                        SQL = "SELECT null FROM menu_item2optionset WHERE optionset_id IN (SELECT optionset_id FROM menu_optionsets WHERE required = 'Y') AND item_id = " & tmpID
                        If Query.NumRows(SQL) > 0 Then
                            PopulateOptions(tmpID)
                        Else
                            uniqueID = Order.GetUniqueID(My.Settings.terminal)
                        End If
                    End If

                    ' Runs after every ordinary add, whichever option path was taken. lastCatID is
                    ' a form field that this method reads but does not change.
                    PopulateChecked(lastCatID)
                    ClearChecked(lastCatID)

                End If

            End If


        ElseIf Query.SelectString(SQL, 0) = "Y" Then
            ' Y marks a menu that opens a page of further items. Both ids are renewed, so
            ' lastUnique now names an id with no line behind it until an item is added.
            uniqueID = Order.GetUniqueID(My.Settings.terminal)
            lastUnique = uniqueID

            ' The captions of the five page buttons come from columns 0 to 4 of one
            ' menu_menus_pages row.
            SQL = "SELECT page1, page2, page3, page4, page5 FROM menu_menus_pages WHERE menu_id = " & ID
            btnPage1.Text = Query.SelectString(SQL, 0)
            btnPage2.Text = Query.SelectString(SQL, 1)
            btnPage3.Text = Query.SelectString(SQL, 2)
            btnPage4.Text = Query.SelectString(SQL, 3)
            btnPage5.Text = Query.SelectString(SQL, 4)

            ' The panel is made visible first, and then PopulateItems fills it with the sub items
            ' for this menu id.
            pnlSubItemPages.Visible = True

            PopulateItems(ID)

        ElseIf Query.SelectString(SQL, 0) = "O" Then
            ' An option attaches to lastUnique, the line of the last added item. With lastUnique
            ' at 0, the click does nothing at all, not even the modifier reset at the end.
            If lastUnique <> 0 Then
                'Check if item allows options
                SQL = "SELECT allow_option FROM menu_items WHERE item_id IN (SELECT itemID FROM pending_order WHERE unique_id = " & lastUnique & ")"
                If Query.SelectString(SQL, 0) = "N" Then
                    Using frm As New frmDialog("This item does not allow options to be added.")
                        frm.ShowDialog()
                    End Using
                    Exit Sub
                End If


                ' The menu row supplies the option id this button stands for, and it is used for
                ' every lookup and write below.
                SQL = "SELECT option_id FROM menu_menus WHERE menu_id = " & ID
                tmpID = Query.SelectInteger(SQL, 0)

                ' Default column list: the plain option_price and a literal null. Without a
                ' modifier, the flag read below is therefore a SQL null rather than a hasMod
                ' column.
                optionPick = "option_price, null"

                ' modifierType is set by the modifier buttons before this click. It is matched on
                ' its abbreviation, with single quotes doubled so the text stays inside the string
                ' literal.
                If modifierType <> "" Then
                    SQL = "SELECT modifier_id FROM menu_modifiers WHERE modifier_abb = '" & modifierType.Replace("'", "''") & "'"
                    ' A modifier_id from 1 to 12 swaps in that modifier's price and flag columns;
                    ' id 3, for example, gives SELECT mod3, hasMod3. Any other id keeps the
                    ' default list.
                    Select Case Query.SelectInteger(SQL, 0)
                        Case 1
                            optionPick = "mod1, hasMod1"
                        Case 2
                            optionPick = "mod2, hasMod2"
                        Case 3
                            optionPick = "mod3, hasMod3"
                        Case 4
                            optionPick = "mod4, hasMod4"
                        Case 5
                            optionPick = "mod5, hasMod5"
                        Case 6
                            optionPick = "mod6, hasMod6"
                        Case 7
                            optionPick = "mod7, hasMod7"
                        Case 8
                            optionPick = "mod8, hasMod8"
                        Case 9
                            optionPick = "mod9, hasMod9"
                        Case 10
                            optionPick = "mod10, hasMod10"
                        Case 11
                            optionPick = "mod11, hasMod11"
                        Case 12
                            optionPick = "mod12, hasMod12"
                    End Select
                End If

                ' Column 0 is the price the option is added at, and column 1 is the flag tested
                ' next.
                SQL = "SELECT " & optionPick & " FROM menu_options WHERE option_id = '" & tmpID & "'"
                tmpPrice = Query.SelectDecimal(SQL, 0)
                ' A hasMod flag of N rejects the option under this modifier. Both modifier fields
                ' are cleared and the modifier buttons set back to gray before leaving, so the
                ' next press starts with no modifier.
                If Query.SelectString(SQL, 1) = "N" Then
                    Using frm As New frmDialog("This option can not be used with this modifier.")
                        frm.ShowDialog()
                    End Using
                    modifierPizza = ""
                    modifierType = ""
                    ' Each modifier button gets the gray tag and is re-themed through
                    ' applyButtonTheme, so that the selected look goes away.
                    For Each btn As Button In btnModList
                        btn.Tag = "btnColorGray"
                        frmLogin.applyButtonTheme(btn)
                    Next

                    Exit Sub
                End If

                ' allow1 to allow10 land in taxable to taxable9, so taxableK holds allow(K+1).
                ' These flags decide how far each click raises the option's level below.
                SQL = "SELECT allow1, allow2, allow3, allow4, allow5, allow6, allow7, allow8, allow9, allow10 FROM menu_options WHERE option_id = " & tmpID
                taxable = Query.SelectString(SQL, 0)
                taxable1 = Query.SelectString(SQL, 1)
                taxable2 = Query.SelectString(SQL, 2)
                Dim taxable3 As String = Query.SelectString(SQL, 3)
                Dim taxable4 As String = Query.SelectString(SQL, 4)
                Dim taxable5 As String = Query.SelectString(SQL, 5)
                Dim taxable6 As String = Query.SelectString(SQL, 6)
                Dim taxable7 As String = Query.SelectString(SQL, 7)
                Dim taxable8 As String = Query.SelectString(SQL, 8)
                Dim taxable9 As String = Query.SelectString(SQL, 9)

                ' The current total of qty_mod for this option on the line picks the Case. For a
                ' total c, the tests run from the flag for level c+1 upward. The first level L
                ' whose flag is Y gets L - c more AddOptionsMultiple calls and the icon for L.
                ' When none is Y, the option's rows are deleted.
                SQL = "SELECT SUM(qty_mod) FROM pending_options WHERE unique_id = " & lastUnique & " AND optionID = " & tmpID
                ' The old image is kept so it can be disposed once replaced, because
                ' Image.FromFile below loads a new bitmap on each click.
                Dim oldOptionImage As Image = CType(sender, Button).Image
                ' A total above 10 or below 0 matches no Case, so the rows and the button stay as
                ' they are and only the redraw and the modifier reset run.
                Select Case Query.SelectInteger(SQL, 0)
                    Case 0 '1 option
                        ' Total 0, meaning the option is not on the line yet. For example, allow1
                        ' = N, allow2 = N and allow3 = Y make three calls and show iconOption3.
                        ' When all ten flags are N, nothing is added and the button is left
                        ' unchanged.
                        If taxable = "Y" Then
                            ' Every call in this Select passes the same price, modifier and pizza
                            ' modifier, with 0 as the last argument.
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            ' Level 1 uses the check icon rather than a numbered one. FromFile
                            ' reads from the theme folder and throws if that file is missing.
                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOptionCheck.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            ' BackgroundImage.Tag records the checked state, so the button needs a
                            ' BackgroundImage or this line throws.
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable1 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            ' Two calls lift a total of 0 to level 2, which matches the rule that
                            ' the number of calls equals the target level minus the total read
                            ' above.
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            ' The number in the icon's file name is the level reached, here 2.
                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption2.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable2 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption3.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable3 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption4.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable4 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption5.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable5 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption6.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable6 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption7.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable7 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption8.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable8 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable9 = "Y" Then
                            ' Ten calls when allow10 is the only flag set, the largest single step
                            ' this handler takes.
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        End If
                    ' Total 1: the tests start at taxable1, which holds allow2. For example,
                    ' allow2 = N and allow3 = Y give two calls and iconOption3. With allow2 to
                    ' allow10 all N, the option's rows are deleted and the button is cleared.
                    Case 1 '2 options
                        If taxable1 = "Y" Then
                            ' One call moves the option straight to the next level, from total 1
                            ' to level 2.
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption2.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable2 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption3.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable3 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption4.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable4 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption5.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable5 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption6.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable6 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption7.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable7 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption8.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable8 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable9 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        Else
                            ' Deleting every row for this option on the line is what returns the
                            ' button to empty once no higher level is allowed, so the next click
                            ' starts again from total 0.
                            SQL = "DELETE FROM pending_options WHERE unique_id = " & lastUnique & " AND optionID = " & tmpID
                            Query.NonQuery(SQL)

                            ' The button's image is set to Nothing here. The old bitmap is
                            ' disposed after the Select.
                            CType(sender, Button).Image = Nothing
                            CType(sender, Button).BackgroundImage.Tag = "Unchecked"
                        End If
                    ' Total 2, so the tests start at allow3. A button whose total has reached 2
                    ' when only allow1 and allow2 are Y finds taxable2 to taxable9 all N and is
                    ' cleared on this click.
                    Case 2 '3 options
                        If taxable2 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption3.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable3 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption4.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable4 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption5.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable5 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption6.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable6 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption7.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable7 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption8.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable8 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable9 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        Else
                            SQL = "DELETE FROM pending_options WHERE unique_id = " & lastUnique & " AND optionID = " & tmpID
                            Query.NonQuery(SQL)

                            CType(sender, Button).Image = Nothing
                            CType(sender, Button).BackgroundImage.Tag = "Unchecked"
                        End If
                    ' Total 3, so the first flag tested is allow4. For example, allow4 = N, allow5
                    ' = N and allow6 = Y add three and show iconOption6.
                    Case 3 '4 options
                        If taxable3 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption4.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable4 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption5.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable5 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption6.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable6 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption7.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable7 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption8.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable8 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable9 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        Else
                            SQL = "DELETE FROM pending_options WHERE unique_id = " & lastUnique & " AND optionID = " & tmpID
                            Query.NonQuery(SQL)

                            CType(sender, Button).Image = Nothing
                            CType(sender, Button).BackgroundImage.Tag = "Unchecked"
                        End If
                    ' Total 4, so the tests start at allow5. At most six calls are made, when only
                    ' allow10 is Y.
                    Case 4 '5 options
                        If taxable4 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption5.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable5 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption6.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable6 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption7.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable7 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption8.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable8 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable9 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        Else
                            SQL = "DELETE FROM pending_options WHERE unique_id = " & lastUnique & " AND optionID = " & tmpID
                            Query.NonQuery(SQL)

                            CType(sender, Button).Image = Nothing
                            CType(sender, Button).BackgroundImage.Tag = "Unchecked"
                        End If
                    ' Total 5, so at most five calls are made. allow6 = Y adds one and shows
                    ' iconOption6.
                    Case 5 '6 options
                        If taxable5 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption6.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable6 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption7.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable7 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption8.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable8 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable9 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        Else
                            SQL = "DELETE FROM pending_options WHERE unique_id = " & lastUnique & " AND optionID = " & tmpID
                            Query.NonQuery(SQL)

                            CType(sender, Button).Image = Nothing
                            CType(sender, Button).BackgroundImage.Tag = "Unchecked"
                        End If
                    ' Total 6, so allow7 to allow10 are tested. If allow9 is the first Y, three
                    ' calls are made and iconOption9 is shown.
                    Case 6 '7 options
                        If taxable6 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption7.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable7 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption8.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable8 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable9 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        Else
                            SQL = "DELETE FROM pending_options WHERE unique_id = " & lastUnique & " AND optionID = " & tmpID
                            Query.NonQuery(SQL)

                            CType(sender, Button).Image = Nothing
                            CType(sender, Button).BackgroundImage.Tag = "Unchecked"
                        End If
                    ' Total 7: level 8, 9 or 10 is reached with one, two or three calls; otherwise
                    ' the option is removed.
                    Case 7 '8 options
                        If taxable7 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption8.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable8 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable9 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        Else
                            SQL = "DELETE FROM pending_options WHERE unique_id = " & lastUnique & " AND optionID = " & tmpID
                            Query.NonQuery(SQL)

                            CType(sender, Button).Image = Nothing
                            CType(sender, Button).BackgroundImage.Tag = "Unchecked"
                        End If
                    ' Total 8: one call if allow9 is Y, two if only allow10 is; otherwise the
                    ' option is removed.
                    Case 8 '9 options
                        If taxable8 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        ElseIf taxable9 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        Else
                            SQL = "DELETE FROM pending_options WHERE unique_id = " & lastUnique & " AND optionID = " & tmpID
                            Query.NonQuery(SQL)

                            CType(sender, Button).Image = Nothing
                            CType(sender, Button).BackgroundImage.Tag = "Unchecked"
                        End If
                    ' Total 9: only allow10 can raise the level further; otherwise the option is
                    ' removed.
                    Case 9 '10 options
                        If taxable9 = "Y" Then
                            Cart.AddOptionsMultiple(orderID, tmpID, tmpPrice, lastUnique, modifierType, modifierPizza, My.Settings.terminal, 0)

                            CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                            CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
                            CType(sender, Button).BackgroundImage.Tag = "Checked"
                        Else
                            SQL = "DELETE FROM pending_options WHERE unique_id = " & lastUnique & " AND optionID = " & tmpID
                            Query.NonQuery(SQL)

                            CType(sender, Button).Image = Nothing
                            CType(sender, Button).BackgroundImage.Tag = "Unchecked"
                        End If
                    ' Total 10 is the top level, so this click removes the option whatever the
                    ' flags say.
                    Case 10
                        SQL = "DELETE FROM pending_options WHERE unique_id = " & lastUnique & " AND optionID = " & tmpID
                        Query.NonQuery(SQL)

                        CType(sender, Button).Image = Nothing
                        CType(sender, Button).BackgroundImage.Tag = "Unchecked"
                End Select
                ' The old image is freed only when a new one replaced it. If the button kept its
                ' image, or had none, nothing is disposed. Without this step each click would
                ' leave a loaded bitmap behind with its file still open.
                If oldOptionImage IsNot Nothing AndAlso oldOptionImage IsNot CType(sender, Button).Image Then oldOptionImage.Dispose()

                ' The cart is redrawn after every option click that gets this far, including one
                ' that changed nothing.
                ShowItems(dgvCart, orderID, False, False)

                ' The modifier is used once and then cleared after each option click that reaches
                ' here. modifierPizza is left as it is on this path, unlike the refusal path
                ' above.
                modifierType = ""
                For Each btn As Button In btnModList
                    btn.Tag = "btnColorGray"
                    frmLogin.applyButtonTheme(btn)
                Next
            End If

        ElseIf Query.SelectString(SQL, 0) = "S" Then
            ' S marks a special. Only uniqueID is renewed, so lastUnique keeps pointing at the
            ' previous item's line.
            uniqueID = Order.GetUniqueID(My.Settings.terminal)

            ' The special's id is fetched from the terminal, the order and the menu id, then
            ' handed to frmSpecial along with the same menu and order ids.
            Dim tmpSpecialID As Integer = Order.GetOrderSpecialID(My.Settings.terminal, orderID, ID)

            Using frm As New frmSpecial(tmpSpecialID, ID, orderID)
                frm.formMain = Me
                frm.ShowDialog()
            End Using

            ' The cart is redrawn whatever the special dialog returned.
            ShowItems(dgvCart, orderID, False, False)

        ElseIf Query.SelectString(SQL, 0) = "C" Then
            'CUSTOM ITEM

            'OVERRIDE #14
            If Query.GetSetting("custom_item_override", "settings_pos", False, "") = "Y" Then
                ' When custom_item_override is Y, a password with the custom_item right is needed
                ' first, and any result other than OK stops here.
                Using frm As New frmPassword("Custom Item", 0, "Main", "custom_item", True, "")
                    frm.formLogin = formLogin
                    frm.formMain = Me
                    If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                End Using
            End If

            ' frmCustomItem is given only this form, and its result decides whether anything below
            ' runs.
            Using frm As New frmCustomItem
                frm.formMain = Me
                ' Only an added item refreshes the cart and renews the id; Cancel leaves both.
                If frm.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                    ShowItems(dgvCart, orderID, False, False)

                    ' The id is renewed after the redraw so that the next added item gets a fresh
                    ' line.
                    uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
            End Using

        ElseIf Query.SelectString(SQL, 0) = "P" Then
            'CUSTOM OPTIONS

            'OVERRIDE #3
            If Query.GetSetting("custom_override", "settings_pos", False, "") = "Y" Then
                ' When custom_override is Y, the custom option dialog is gated by a password with
                ' the custom_option right in the same way.
                Using frm As New frmPassword("Custom option override.", 0, "Main", "custom_option", True, "")
                    frm.formLogin = formLogin
                    frm.formMain = Me
                    If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                End Using
            End If

            Using frm As New frmCustomOption
                frm.formMain = Me
                ' ShowDialog's DialogResult is converted to Boolean here, so any result other than
                ' None (0), Cancel (2) included, redraws the cart. The ids are not renewed on this
                ' path.
                If frm.ShowDialog Then ShowItems(dgvCart, orderID, False, False)
            End Using


        End If

    End Sub

#End Region


End Class
