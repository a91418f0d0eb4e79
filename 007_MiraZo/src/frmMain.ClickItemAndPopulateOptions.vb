' Handles taps on the main order screen's menu item buttons. Each tap reads the item's menu_items
' row and runs it through the unavailable, scale, counter, appetizer and tax prompts, then adds it
' with Cart.AddItem and refreshes dgvCart. PopulateOptions fills up to sixteen option-set buttons
' for the added item, and CheckEnableSets recolors them from the pending_order and pending_options
' rows under the current uniqueID. uniqueID links a cart line to its options and is replaced by
' Order.GetUniqueID once the item needs no option picking. Shared form fields such as SQL,
' orderID, uniqueID, method and disabledOptionsets carry state between these methods.
Imports System.Data.SqlClient
Imports MELRATRA

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    Private Sub ClickItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles  _
                                    btnMenu1.Click, btnMenu2.Click, btnMenu3.Click, btnMenu4.Click, btnMenu5.Click, _
                                    btnMenu6.Click, btnMenu7.Click, btnMenu8.Click, btnMenu9.Click, btnMenu10.Click, _
                                    btnMenu11.Click, btnMenu12.Click, btnMenu13.Click, btnMenu14.Click, btnMenu15.Click, _
                                    btnMenu16.Click, btnMenu17.Click, btnMenu18.Click, btnMenu19.Click, btnMenu20.Click, _
                                    btnMenu21.Click, btnMenu22.Click, btnMenu23.Click, btnMenu24.Click, btnMenu25.Click, _
                                    btnMenu26.Click, btnMenu27.Click, btnMenu28.Click, btnMenu29.Click, btnMenu30.Click, btnMenu31.Click, _
                                    btnMenu32.Click, btnMenu33.Click, btnMenu34.Click, btnMenu35.Click


        ' The button's Tag holds the item_id and is converted to Integer, so every handled button
        ' must carry a numeric Tag.
        Dim tag As Integer = CType(CType(sender, Button).Tag, Integer)

        ' With showInfo set, the click only opens the item info dialog and nothing is added to the
        ' order.
        If showInfo = True Then
            Using itemInfo As New frmItemInfo(tag)
                itemInfo.formMain = Me
                itemInfo.ShowDialog()
            End Using
        Else

            ' Clearing optionShow matters later: when the item ends up with no option buttons,
            ' PopulateOptions hides the panel and issues a new uniqueID only while optionShow is
            ' False.
            gotoBar = False
            optionShow = False
            allOrange = True

            ' The Select calls below pass this same SQL with a column index, so the column order
            ' is relied on: 0 item_id, 1 item_price, 2 isApp, 3 qty, 4 unit, 5 taxable, 6
            ' unavailable.
            SQL = "SELECT TOP 1 item_id, item_price, isApp, qty, unit, taxable, unavailable " & _
                  "FROM menu_items WHERE item_id = '" & tag & "' "

            Dim taxcode As Integer

            ' Column 5 is used as the tax code id for the menu_taxcodes.selectable lookup further
            ' down.
            taxCode = Query.SelectInteger(SQL, 5)

            ' An unavailable item needs a Yes in the confirm dialog, plus a password when
            ' override_depleted is "Y"; declining either leaves the method without adding
            ' anything.
            If Query.SelectString(SQL, 6) = "Y" Then
                Using frmConfirm As New frmConfirm("Item is unavailable.  Would you still like to add this item?")
                    If frmConfirm.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                        If Query.GetSetting("override_depleted", "settings_pos") = "Y" Then
                            Using frmPassword As New frmPassword("Add Depleted Item", 0, , "depleted")
                                frmPassword.formLogin = formLogin
                                frmPassword.formMain = Me
                                If frmPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then
                                    Exit Sub
                                End If
                            End Using
                        End If
                    Else
                        Exit Sub
                    End If
                End Using
            End If

            ' A "Y" in the qty column marks a weighed item. frmScale writes into txtAmount, which
            ' becomes the quantity, and the unit builds the prompt, e.g. unit "pound" gives "Enter
            ' amount in pounds.".
            If Query.SelectString(SQL, 3) = "Y" Then
                ' Id and price are read here because SQL is overwritten by the tax code query
                ' below.
                Dim scaleItem As Integer = Query.SelectInteger(SQL, 0)
                Dim scaleItemPrice As Decimal = Query.SelectDecimal(SQL, 1)
                Using scale As New frmScale("Enter amount in " & Query.SelectString(SQL, 4) & "s.", False, scaleItemPrice)
                    txtAmount.Text = ""
                    scale.formMain = Me
                    scale.textBox = txtAmount
                    If scale.ShowDialog <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End Using

                ' taxID stays 9999 unless the item's tax code is selectable and the user picks
                ' one.
                Dim taxID As Integer = 9999

                SQL = "SELECT selectable FROM menu_taxcodes WHERE taxcode_id = " & taxcode
                If Query.SelectString(SQL) = "Y" Then
                    Using scale As New frmTaxSelect
                        txtInfoAdd1.Text = ""
                        scale.textBox = txtInfoAdd1
                        If scale.ShowDialog <> Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        End If
                    End Using
                    ' frmTaxSelect returns its choice through txtInfoAdd1, whose text is parsed as
                    ' the tax id.
                    taxID = CInt(txtInfoAdd1.Text)
                End If

                ' Seat and ticket numbers are parsed from the button captions, and weighed items
                ' are always added with isApp "N".
                Cart.AddItem(CInt(orderID), scaleItem, scaleItemPrice, CDbl(txtAmount.Text), uniqueID, My.Settings.terminal, CInt(btnSeat.Text), CInt(btnTIcket.Text), "N", userID, taxID)

                ShowItems(dgvCart, orderID)

                ' When the terminal has a scale and override_scale_items is "Y", the line just
                ' added is flagged remove = 'Y' in pending_order by its uniqueID.
                If My.Settings.scale = True And Query.GetSetting("override_scale_items", "settings_pos") = "Y" Then
                    SQL = "UPDATE pending_order SET ""remove"" = 'Y' WHERE unique_id = " & uniqueID
                    Query.NonQuery(SQL)
                End If

                ' Weighed items never open the options panel, so a new uniqueID is drawn at once
                ' for the next line.
                uniqueID = Order.GetUniqueID(My.Settings.terminal)

            Else
                ' Check Counter
                Dim counterSQL As String
                ' SQL still holds the item query here, so column 0 is the item_id. The counter
                ' check only runs when the item maps to a nonzero counter_id.
                counterSQL = "SELECT counter_id FROM menu_item2counter WHERE item_id = '" & Query.SelectInteger(SQL, 0) & "'"
                If Query.SelectInteger(counterSQL) <> 0 Then
                    counterSQL = "SELECT quantity FROM menu_counters WHERE id = '" & Query.SelectInteger(counterSQL) & "'"
                    ' A counter quantity of zero or less takes the same confirm and password path
                    ' as an unavailable item.
                    If Query.SelectInteger(counterSQL) <= 0 Then
                        Using frmConfirm As New frmConfirm("Item counter has reached zero.  Would you still like to add this item?")
                            If frmConfirm.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                                If Query.GetSetting("override_depleted", "settings_pos") = "Y" Then
                                    Using frmPassword As New frmPassword("Add Depleted Item", 0, , "depleted")
                                        frmPassword.formLogin = formLogin
                                        frmPassword.formMain = Me
                                        If frmPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then
                                            Exit Sub
                                        End If
                                    End Using
                                End If
                            Else
                                Exit Sub
                            End If
                        End Using
                    End If
                End If

                ' Check Appetizer
                Dim isApp As String

                ' When the item's isApp column is "Y", the user chooses the course. The Yes result
                ' maps to Appetizer ("Y") and any other result to Entree ("N").
                If Query.SelectString(SQL, 2) = "Y" Then
                    Using frmConfirm As New frmConfirm("Appetizer or Entree?", , "Appetizer", "Entree")
                        If frmConfirm.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                            isApp = "Y"
                        Else
                            isApp = "N"
                        End If
                    End Using
                End If


                ' add item
                Dim itemprice As Decimal

                itemPrice = Query.SelectDecimal(SQL, 1)

                Dim taxID As Integer = 9999



                Dim itemID As Integer
                itemID = Query.SelectInteger(SQL, 0)

                SQL = "SELECT selectable FROM menu_taxcodes WHERE taxcode_id = " & taxcode
                If Query.SelectString(SQL) = "Y" Then
                    Using scale As New frmTaxSelect
                        txtInfoAdd1.Text = ""
                        scale.textBox = txtInfoAdd1
                        If scale.ShowDialog <> Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        End If
                    End Using
                    taxID = CInt(txtInfoAdd1.Text)
                End If

                ' Non-weighed items are always added with a quantity of 1.
                Cart.AddItem(orderID, itemID, itemPrice, 1, uniqueID, My.Settings.terminal, CInt(btnSeat.Text), CInt(btnTicket.Text), isApp, userID, taxID)

                ' Send Pole Display
                If My.Settings.pole_display = True Then
                    ' Pole display errors are swallowed so they cannot stop the order. The demo
                    ' timer on the login form is switched off before writing, and the price is
                    ' formatted as currency.
                    Try
                        formLogin.tmrDemo.Enabled = False
                        SQL = "SELECT item_name FROM menu_items WHERE item_id = '" & tag & "'"
                        VFDDisplay.Clear()
                        VFDDisplay.WriteMessage(Query.SelectString(SQL), Format(itemPrice, "c"))
                    Catch
                    End Try
                End If

                ShowItems(dgvCart, orderID)

                ' bring up mods if backend items
                If My.Settings.back_cat = False Then
                    ' When back_cat is False the options panel is shown for every item, whether or
                    ' not it has option sets.
                    pnlOptions.Visible = True
                    PopulateOptions(tag)
                    Exit Sub
                End If

                ' Otherwise options open only if the item is linked to at least one option set
                ' with required = 'Y'. If it is not, the item is complete and a new uniqueID is
                ' drawn.
                SQL = "SELECT null FROM menu_item2optionset " & _
                    "WHERE optionset_id IN " & _
                        "(SELECT optionset_id FROM menu_optionsets WHERE required = 'Y') " & _
                        "AND item_id = " & itemID

                If Query.NumRows(SQL) > 0 Then
                    PopulateOptions(tag)
                Else
                    uniqueID = Order.GetUniqueID(My.Settings.terminal)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only for buttons attached with AddHandler.
    ''' The button Tag is the special's id, and the cart is refreshed whatever the dialog returns.
    ''' </summary>
    Private Sub ClickSpecial(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim specialID As Integer = Order.GetOrderSpecialID(My.Settings.terminal, orderID, CInt(CType(sender, Button).Tag))
        Using frmSpecial As New frmSpecial(specialID, CInt(CType(sender, Button).Tag), orderID)
            frmSpecial.formMain = Me
            frmSpecial.ShowDialog()
        End Using
        ShowItems(dgvCart, orderID)
    End Sub

    Private Sub ClickCustomItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomItem.Click
        pnlOrderFuncs.Visible = False
        ' When custom_item_override is "Y", a password is required; failing it exits with the
        ' order functions panel already hidden.
        If Query.GetSetting("custom_item_override", "settings_pos") = "Y" Then
            Using frmPassword As New frmPassword("Custom Item", 0, , "custom_item")
                frmPassword.formLogin = formLogin
                frmPassword.formMain = Me
                If frmPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        End If
        Using frmCustomItem As New frmCustomItem()
            frmCustomItem.formMain = Me
            ' Any result other than Cancel counts as an added item, so the cart is refreshed and a
            ' new uniqueID is started.
            If frmCustomItem.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                ShowItems(dgvCart, orderID)
                uniqueID = Order.GetUniqueID(My.Settings.terminal)
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Steps catNum through pages 1 to 3 with wraparound, at most three times, and stops at the
    ''' first page that has a category. For example, catNum 3 tries 1, then 2, then 3; if none has a
    ''' category, catNum ends where it began and nothing is repopulated.
    ''' </summary>
    Private Sub ClickCatArrow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenuCategories.Click
        For i As Integer = 1 To 3
            catNum += 1

            If catNum = 4 Then
                catNum = 1
            End If

            SQL = "SELECT cat_id FROM menu_category WHERE page = '" & catNum & "'"
            If Not Query.SelectInteger(SQL) = 0 Then
                PopulateCategory()
                Exit For
            End If
        Next


    End Sub

    ''' <summary>
    ''' Recolors the visible option-set buttons. The set id comes from the Tag, which may be a
    ''' ButtonTag or a plain Integer, and the size type comes from BackgroundImage.Tag, which is
    ''' carried into the new ButtonTag.
    ''' </summary>
    Private Sub CheckEnableSets()
        Dim i As Int32
        Dim sizeType As Int32
        Dim TempString As String
        Dim TempNum As Int32

        For i = 0 To 15
            With btnSizeTypeList(i)

                If .Visible = True Then

                    sizeType = CInt(.BackgroundImage.Tag)

                    If TypeOf .Tag Is ButtonTag Then
                        TempNum = CType(.Tag, ButtonTag).tagValue
                    Else
                        TempNum = CType(.Tag, Int32)
                    End If

                    'item one or more optionsets 
                    TempString = "SELECT null FROM pending_order WHERE unique_id = " & uniqueID & " AND itemID IN (SELECT item_id FROM menu_item2optionset WHERE optionset_id = " & TempNum & ")"
                    ' Only sets that no pending item on this uniqueID links to directly are
                    ' re-evaluated; sets linked to the item keep their current color.
                    If Query.NumRows(TempString) = 0 Then

                        TempString = "SELECT null FROM pending_options WHERE unique_id = " & uniqueID & " AND optionID IN (SELECT option_id FROM menu_option2optionset WHERE optionset_id = " & TempNum & ")"
                        ' A set reachable only through options is enabled, turns green and leaves
                        ' disabledOptionsets once some pending option on this uniqueID belongs to
                        ' it.
                        If Not Query.NumRows(TempString) = 0 Then
                            If disabledOptionsets.Contains(TempNum) Then
                                disabledOptionsets.Remove(TempNum)
                            End If

                            .Tag = New ButtonTag("btnColorGreen", TempNum, sizeType)
                            'sets the color

                            frmLogin.applyButtonTheme(btnSizeTypeList(i))

                        Else
                            ' If no pending option belongs to the set, its options are deleted
                            ' from pending_options for this uniqueID. The set is then grayed and
                            ' recorded as disabled, and the Contains checks keep
                            ' disabledOptionsets free of duplicates.
                            SQL = "DELETE FROM pending_options WHERE optionID IN (SELECT option_id FROM menu_options WHERE optionset_id = " & TempNum & ") AND unique_id = " & uniqueID
                            Query.NonQuery(SQL)
                            If Not disabledOptionsets.Contains(TempNum) Then
                                disabledOptionsets.Add(TempNum)
                            End If

                            .Tag = New ButtonTag("btnColorLightGray", TempNum, sizeType)

                            frmLogin.applyButtonTheme(btnSizeTypeList(i))

                        End If
                    End If
                End If

            End With
        Next

    End Sub

    ''' <summary>
    ''' itemID is the menu item id, which ClickItem passes from the button Tag. The disabled list,
    ''' the flash timer and the option page are reset before the buttons are rebuilt.
    ''' </summary>
    Public Sub PopulateOptions(ByVal itemID As Integer)
        disabledOptionsets.Clear()
        tmrDoneFlash.Enabled = False
        optionPage = 1


        Dim leftVal As Integer
        Dim TempString As String
        Dim optionSetDefault As Int32

        ' Every modifier button is reset to an enabled gray button with white text before a set is
        ' selected.
        For Each but As Button In btnModList
            but.Enabled = True
            but.Tag = "btnColorGray"
            frmLogin.applyButtonTheme(but)
            but.ForeColor = Color.White
        Next


        With btnCustomOption
            .Tag = "btnColorBlue"
            .Enabled = True

            frmLogin.applyButtonTheme(btnCustomOption)

        End With

        ' hide all buttons
        For Each btn As Button In btnSizeTypeList
            btn.Visible = False
        Next

        For Each bt As Button In btnOptionList
            bt.Visible = False
        Next

        leftVal = 0

        TempString = ""

        ' The order method letter picks the availability column the option sets must have. Any
        ' unlisted letter accepts sets available either for here or to go.
        Select Case method
            Case "D"
                TempString = "AND has_dinein = 'Y'"
            Case "T"
                TempString = "AND has_takeout = 'Y'"
            Case "V"
                TempString = "AND has_delivery = 'Y'"
            Case "L"
                TempString = "AND has_table = 'Y'"
            Case "B"
                TempString = "AND has_bar = 'Y'"
            Case "F"
                TempString = "AND has_forhere = 'Y'"
            Case "G"
                TempString = "AND has_togo = 'Y'"
            Case "U"
                TempString = "AND has_drivethru = 'Y'"
            Case Else
                TempString = "AND (has_forhere = 'Y' OR has_togo = 'Y')"
        End Select


        ' populate the optionsets
        SQL = "SELECT TOP 16 optionset_id, optionset_name FROM menu_optionsets " & _
              "WHERE (optionset_id IN " & _
                      "(SELECT optionset_id FROM menu_item2optionset WHERE item_id = '" & itemID & "') " & _
              "OR optionset_id IN " & _
                      "(SELECT optionset_id FROM menu_option2optionset WHERE option_id IN " & _
                      "(SELECT option_id FROM menu_options WHERE optionset_id IN " & _
                      "(SELECT optionset_id FROM menu_item2optionset WHERE item_id = '" & itemID & "')))) " & _
              " AND (type = 'S' OR type = 'W' OR type = 'O') " & _
              TempString & " " & _
              "ORDER BY sort_order, type DESC, optionset_name"

        ' The query returns up to 16 sets of type S, W or O. These are the sets linked directly to
        ' the item, plus the sets reached through the options of those sets.
        Try

            'Open DB Connection
            myConn = New SqlConnection(myConnString)
            myConn.Open()

            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            Dim temp As String
            Dim tag As ButtonTag
            Dim colorSelect As String


            While myReader.Read()
                ' btnSizeTypeList has 16 slots (0 to 15, as CheckEnableSets loops), so filling the
                ' last slot ends the method. The Finally block still closes the reader and the
                ' connection.
                If leftVal = 16 Then Exit Sub
                If leftVal = 0 Then
                    optionSetDefault = myReader.GetValue(0)
                End If

                With btnSizeTypeList(leftVal)
                    colorSelect = "btnColorGreen"

                    ' Sets not linked directly to the item start light gray and in
                    ' disabledOptionsets, since they are reachable only through an option.
                    temp = "SELECT null FROM menu_item2optionset WHERE item_id = " & itemID & " AND optionset_id = " & myReader.GetValue(0)
                    If Query.NumRows(temp) = 0 Then
                        colorSelect = "btnColorLightGray"
                        disabledOptionsets.Add(myReader.GetValue(0))

                    End If

                    ' The ButtonTag holds the color, the set id and a 1-based position; the third
                    ' row read gets position "3".
                    tag = New ButtonTag(colorSelect, CStr(myReader.GetValue(0)), CStr(leftVal + 1))

                    .Tag = tag
                    ' Ampersands are doubled so the button shows them literally instead of
                    ' treating them as mnemonic markers.
                    .Text = myReader.GetString(1).Replace("&", "&&")
                    .Visible = True

                End With

                leftVal = leftVal + 1


            End While

            myReader.Close()
            myCommand.Dispose()

            myConn.Close()
            myConn.Dispose()

        Catch myException As SqlException
            Dim showReturn As New frmDialog("An error has occured with the database connection." + vbNewLine + "Error: " & myException.Message)
            showReturn.Show()
            ErrorLog.AppEventLog(myException)
        Finally
            ' Runs on success, on SqlException and on the early Exit Sub, so the reader and
            ' connection are released on every path.
            If myReader IsNot Nothing Then myReader.Close()
            If myConn IsNot Nothing Then myConn.Dispose()
        End Try

        ' If the item belongs to a recommended set, one extra "Recommended Items" button is
        ' appended after the option sets. Its tag value is the item id rather than a set id.
        SQL = "SELECT set_id FROM menu_recommended_set WHERE set_id IN (SELECT set_id FROM menu_item2recommended WHERE item_id = '" & itemID & "')"
        If Not Query.SelectInteger(SQL) = 0 Then
            If leftVal = 16 Then Exit Sub
            If leftVal = 0 Then
                optionSetDefault = Query.SelectInteger(SQL)
            End If

            With btnSizeTypeList(leftVal)
                Dim tag As New ButtonTag("btnColorGreen", CStr(itemID), CStr(leftVal + 1))
                .Tag = tag
                .Text = "Recommended Items"
                .Visible = True

            End With
            leftVal = leftVal + 1
        End If

        If leftVal > 0 Then
            pnlOptions.Visible = True

            ' The first button is made orange while keeping its tag value and position, and the
            ' panel is themed. CheckEnableSets then applies enabled or disabled colors, and
            ' PerformClick selects the first set.
            btnSizeType1.Tag = New ButtonTag("btnColorOrange", CType(btnSizeType1.Tag, ButtonTag).tagValue, CType(btnSizeType1.Tag, ButtonTag).bgTagValue)
            frmLogin.applyTheme(pnlOptionBtns.Controls)

            CheckEnableSets()


            btnSizeType1.PerformClick()


        ElseIf Not optionShow Then
            gotoBar = False
            optionShow = False
            pnlOptions.Visible = False
            uniqueID = Order.GetUniqueID(My.Settings.terminal)
        End If


    End Sub

End Class
