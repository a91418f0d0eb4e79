' Fills a shared grid of option buttons (btnOptionList) from the database, either with the options
' of one option set or with the items recommended for a menu item, and attaches to each button the
' Click handler that matches what it shows. ClickSizeType is the entry point: it recolors the
' size/type tabs, works out which page to show, then calls PopulateRecommended or
' PopulateOptionType. PopulateOptionType records the set and cart line it showed, and
' ClickSizeType compares those on the next click to decide whether to page forward.
' ClickRecommended adds a recommended item to the cart after counter and appetizer prompts, and
' ClickCustomOption opens the custom option dialog. The SQL, conn, myCommand and myReader fields
' are shared and overwritten by each method.
Imports System.Data.SqlClient
Imports System.Math
Imports MELRATRA

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows up to 54 options of one set per page; num is the clicked tab's position and becomes
    ''' the state of options whose type is not "O".
    ''' </summary>
    Public Sub PopulateOptionType(ByVal optionsetID As Integer, ByVal num As Integer, ByVal optionPage As Integer)
        Dim btn As Button
        ' Every button is first hidden, cleared and rethemed, so buttons past the last row read
        ' stay hidden with a plain string tag.
        For Each btn In btnOptionList
            btn.Image = Nothing
            btn.Visible = False
            btn.Tag = "btnColorSapphire"
            frmLogin.applyButtonTheme(btn)
        Next

        Dim skip As String = ""
        If optionPage > 1 Then
            ' Page n excludes the first 54 * (n - 1) options, so page 3 excludes 108. The subquery
            ' must keep the same ORDER BY as the main query, or pages overlap or drop options.
            skip = "AND option_id NOT IN (SELECT TOP " & 54 * (optionPage - 1) & " option_id FROM menu_options WHERE optionset_id = '" & optionsetID & "' ORDER BY sort_order, option_name)"
        End If

        SQL = "SELECT TOP 54 option_name, option_price, option_id, option_type, pos_image FROM menu_options WHERE optionset_id = '" & optionsetID & "' " & skip & " ORDER BY sort_order, option_name"

        Dim count As Integer = 0
        Try
            conn = New SqlConnection(myConnString)
            conn.Open()

            myCommand = New SqlCommand(SQL, conn)
            myReader = myCommand.ExecuteReader()

            Dim state As String
            Dim value As String
            Dim isHidden As DataRow()
            Dim qty As Object
            Dim btnTag As ButtonTag
            While myReader.Read()
                ' count indexes btnOptionList directly, so the list needs at least 54 buttons to
                ' hold a full page.
                btn = btnOptionList(count)
                ' The ampersand is doubled so WinForms shows it literally instead of treating it
                ' as a mnemonic underline.
                btn.Text = myReader.GetString(0).Replace("&", "&&")
                ' The price appears on a second line only when it is nonzero, for example "+ "
                ' followed by 1.5 in currency format.
                If myReader.GetDecimal(1) <> 0 Then btn.Text = btn.Text & vbNewLine & "+ " & Format(myReader.GetDecimal(1), "c")

                value = myReader.GetValue(2)
                state = CStr(num)

                btn.Visible = True
                If myReader.GetString(3) = "O" Then state = "Unchecked"
                ' A match in cartOptions for this option id and the current uniqueID means the
                ' option is already on this cart line.
                isHidden = cartOptions.Select("optionID = " & myReader.GetValue(2) & " AND unique_id = " & uniqueID)
                If Not isHidden.Length = 0 Then
                    ' qty_mod picks the icon: 0 and 1 both show the check mark, 2 to 10 show a
                    ' numbered icon, and any other value leaves no image but still sets the
                    ' alignment and the Checked state.
                    qty = isHidden(0)("qty_mod")
                    If qty = 0 Then
                        btn.Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOptionCheck.png")
                    ElseIf qty = 1 Then
                        btn.Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOptionCheck.png")
                    ElseIf qty = 2 Then
                        btn.Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption2.png")
                    ElseIf qty = 3 Then
                        btn.Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption3.png")
                    ElseIf qty = 4 Then
                        btn.Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption4.png")
                    ElseIf qty = 5 Then
                        btn.Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption5.png")
                    ElseIf qty = 6 Then
                        btn.Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption6.png")
                    ElseIf qty = 7 Then
                        btn.Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption7.png")
                    ElseIf qty = 8 Then
                        btn.Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption8.png")
                    ElseIf qty = 9 Then
                        btn.Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
                    ElseIf qty = 10 Then
                        btn.Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                    End If
                    btn.ImageAlign = ContentAlignment.TopLeft
                    If myReader.GetString(3) = "O" Then state = "Checked"
                End If

                ' The ButtonTag carries the theme name, the option id and the state ("Unchecked",
                ' "Checked" or the tab position) for the click handlers to read.
                btnTag = New ButtonTag("btnColorSapphire", value, state, "")
                btn.Tag = btnTag
                frmLogin.applyButtonTheme(btnOptionList.Item(count))
                btn = Nothing

                ' Buttons are reused on every repopulation, so handlers are removed before one is
                ' added; otherwise a click would fire several handlers. Removing a handler that is
                ' not attached does nothing.
                RemoveHandler btnOptionList.Item(count).Click, AddressOf ClickOption
                RemoveHandler btnOptionList.Item(count).Click, AddressOf ClickType
                RemoveHandler btnOptionList.Item(count).Click, AddressOf ClickRecommended

                If myReader.GetString(3) = "O" Then
                    AddHandler btnOptionList.Item(count).Click, AddressOf ClickOption
                Else
                    AddHandler btnOptionList.Item(count).Click, AddressOf ClickType
                End If

                count += 1
            End While

            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()
        Catch myerror As SqlException
            ' On a database error the dialog is modeless and the method still runs the checks
            ' below, so buttons filled before the failure stay visible.
            Dim SQLEntError As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & myerror.Message)
            SQLEntError.Show()
            Call ErrorLog.AppEventLog(myerror, "")
            conn.Dispose()
        End Try

        ' An empty result from CheckRequired turns the flashing timer on; any other result turns
        ' it off.
        If CheckRequired(True) = "" Then
            tmrDoneFlash.Enabled = True
        Else
            tmrDoneFlash.Enabled = False
        End If

        CheckEnableSets()

        ' ClickSizeType compares these two fields with the next tab click to decide between paging
        ' and starting at page 1.
        populatedOptionType = optionsetID

        populatedUniqueID = uniqueID
    End Sub

    ''' <summary>
    ''' Lists every active item in the recommended sets linked to itemID, one per button, with no
    ''' page limit.
    ''' </summary>
    Private Sub PopulateRecommended(ByVal itemID As Integer)
        Dim btn As Button
        For Each btn In btnOptionList
            btn.Visible = False
            btn.Image = Nothing
        Next

        ' The inner subquery finds the sets linked to the item; the last condition drops items
        ' whose menu_items row is not active 'Y'.
        SQL = "SELECT item_id FROM menu_recommended_items WHERE set_id IN (SELECT set_id FROM menu_item2recommended WHERE item_id = " & itemID & ") AND item_id IN (SELECT item_id FROM menu_items WHERE active = 'Y')"
        Dim count As Integer = 0
        Try
            conn = New SqlConnection(myConnString)
            conn.Open()

            myCommand = New SqlCommand(SQL, conn)
            myReader = myCommand.ExecuteReader()

            While myReader.Read()
                SQL = "SELECT item_name, item_price FROM menu_items WHERE item_id = " & myReader.GetValue(0)
                btn = btnOptionList(count)
                ' Name and price come from two Query calls on the same per-item SQL, reading
                ' column 0 and column 1.
                btn.Text = Query.SelectString(SQL, 0) & vbNewLine & Format(Query.SelectDecimal(SQL, 1), "c")
                ' The tag holds the raw item id, which ClickRecommended reads back as the item to
                ' add.
                btn.Tag = myReader.GetValue(0)
                btn.Visible = True
                btn = Nothing

                RemoveHandler btnOptionList.Item(count).Click, AddressOf ClickOption
                RemoveHandler btnOptionList.Item(count).Click, AddressOf ClickIngredient
                RemoveHandler btnOptionList.Item(count).Click, AddressOf ClickType
                RemoveHandler btnOptionList.Item(count).Click, AddressOf ClickRecommended

                AddHandler btnOptionList.Item(count).Click, AddressOf ClickRecommended

                count += 1

            End While

            myReader.Close()
            myCommand.Dispose()
            conn.Close()
            conn.Dispose()
        Catch myerror As SqlException
            Dim SQLEntError As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & myerror.Message)
            SQLEntError.Show()
            Call ErrorLog.AppEventLog(myerror, "")
            conn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' The background image's tag holds the tab's index in btnSizeTypeList; the button's own tag
    ''' holds the option set id.
    ''' </summary>
    Private Sub ClickSizeType(sender As System.Object, e As System.EventArgs) Handles btnSizeType1.Click, btnSizeType2.Click, btnSizeType3.Click, btnSizeType4.Click, btnSizeType5.Click, btnSizeType6.Click, btnSizeType7.Click, btnSizeType8.Click, btnSizeType9.Click, btnSizeType10.Click, btnSizeType11.Click, btnSizeType12.Click, btnSizeType13.Click, btnSizeType14.Click, btnSizeType15.Click, btnSizeType16.Click
        Dim pos As Integer = CType(CType(sender, Button).BackgroundImage.Tag, Integer)
        If disabledOptionsets.Contains(CType(sender, Button).Tag) Then
            btnSizeTypeList(pos).PerformClick()
            Exit Sub
        End If

        Dim btn As Button
        ' All tabs are reset to green and the clicked tab is set orange below, so only the clicked
        ' tab is highlighted.
        For Each btn In btnSizeTypeList
            Dim btnTag As New ButtonTag("btnColorGreen", btn.Tag, btn.BackgroundImage.Tag, "")
            btn.Tag = btnTag
            frmLogin.applyButtonTheme(btn)
        Next

        If CheckRequired(True) = "" Then
            tmrDoneFlash.Enabled = True
        Else
            tmrDoneFlash.Enabled = False
        End If

        ' A repeat click on the set already shown for the same cart line moves to the next page
        ' and wraps to 1. With 120 options, 120 / 54 = 2.22 rounds up to 3 pages, so clicks cycle 1,
        ' 2, 3, 1.
        If populatedOptionType = CType(sender, Button).Tag And populatedUniqueID = uniqueID Then
            ' The Recommended and Stand Alone tabs are not paged, so a repeat click on them keeps
            ' the current page.
            If CType(sender, Button).Text <> "Recommended Items" And CType(sender, Button).Text <> "Stand Alone Options" Then
                SQL = "SELECT COUNT(*) FROM menu_options WHERE optionset_id = " & CType(sender, Button).Tag

                Dim numOptions As Integer = Query.SelectInteger(SQL, 0)
                ' Decimal division lets Ceiling round a partial page up; exactly 54 options give
                ' one page, and then no paging happens.
                Dim Pages As Decimal = numOptions / 54
                Dim numPages As Integer = Math.Ceiling(Pages)

                If numPages > 1 Then
                    optionPage = optionPage + 1
                    If optionPage > numPages Then
                        optionPage = 1
                    End If
                End If
            End If
        Else
            ' A different set or a different cart line always starts at page 1.
            optionPage = 1
        End If

        Dim tag1 = New ButtonTag("btnColorOrange", CStr(CType(sender, Button).Tag), CStr(CType(sender, Button).BackgroundImage.Tag), "")
        CType(sender, Button).Tag = tag1
        frmLogin.applyButtonTheme(CType(sender, Button))

        ' The tab's text chooses the action: recommended items use the tag as an item id,
        ' stand-alone options just hide the panel, and any other tab shows its option set at the
        ' chosen page.
        If CType(sender, Button).Text = "Recommended Items" Then
            PopulateRecommended(CInt(CType(sender, Button).Tag))
        ElseIf CType(sender, Button).Text = "Stand Alone Options" Then
            pnlOptions.Visible = False
        Else
            PopulateOptionType(CInt(CType(sender, Button).Tag), pos, optionPage)
        End If
    End Sub
    ''' <summary>
    ''' Adds the clicked recommended item as a new cart line, using a fresh unique id from
    ''' Order.GetUniqueID for this terminal.
    ''' </summary>
    Private Sub ClickRecommended(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim appDep As String
        uniqueID = Order.GetUniqueID(My.Settings.terminal)
        Dim itemID As Integer = CType(sender, Button).Tag
        Dim rate As Decimal

        ' This item query is reused below for column 0 (id), column 2 (isApp) and column 1
        ' (price).
        SQL = "SELECT TOP 1 item_id, item_price, isApp FROM menu_items WHERE item_id = '" & itemID & "' "
        Dim counterSQL As String = "SELECT counter_id FROM menu_item2counter WHERE item_id = '" & Query.SelectInteger(SQL, 0) & "'"

        ' A nonzero counter id means the item is tracked. At zero or below, declining the prompt
        ' cancels the add; when override_depleted is "Y", a password is also needed and any result
        ' other than OK cancels.
        If Query.SelectInteger(counterSQL, 0) <> 0 Then
            counterSQL = "SELECT quantity FROM menu_counters WHERE id = '" & Query.SelectInteger(counterSQL, 0) & "'"
            If Query.SelectInteger(counterSQL, 0) <= 0 Then
                Using addItem As New frmConfirm("Item counter has reached zero.  Would you still like to add this item?", False, "", "")

                    If addItem.ShowDialog = Windows.Forms.DialogResult.Yes Then
                        If Query.GetSetting("override_depleted", "settings_pos", False, "") = "Y" Then
                            Using depleted As New frmPassword("Add Depleted Item", 0, "Main", "depleted", True, "") With {.formLogin = formLogin, .formMain = Me}
                                If depleted.ShowDialog <> Windows.Forms.DialogResult.OK Then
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

        ' Only items with isApp "Y" ask; choosing Appetizer (Yes) gives "Y", Entree gives "N", and
        ' other items pass appDep unset.
        If Query.SelectString(SQL, 2) = "Y" Then
            Using entApp As New frmConfirm("Appetizer or Entree?", False, "Appetizer", "Entree")
                If entApp.ShowDialog = Windows.Forms.DialogResult.Yes Then
                    appDep = "Y"
                Else
                    appDep = "N"
                End If
            End Using
        End If

        rate = Query.SelectDecimal(SQL, 1)

        Cart.AddItem(orderID, itemID, rate, 1, uniqueID, My.Settings.terminal, btnSeat.Text, btnTIcket.Text, appDep, userID, 9999, False)
        ' The demo timer is stopped before writing, and any display error is swallowed so the item
        ' is still added.
        If My.Settings.pole_display = True Then
            Try
                formLogin.tmrDemo.Enabled = False
                SQL = "SELECT item_name FROM menu_items WHERE item_id = '" & itemID & "'"
                VFDDisplay.Clear()
                VFDDisplay.WriteMessage(Query.SelectString(SQL, 0), Format(rate, "c"))
            Catch
            End Try

        End If
        ' The check icon on the sender marks the item as added; the cart grid is then redrawn.
        CType(sender, Button).ImageAlign = ContentAlignment.TopLeft
        CType(sender, Button).Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOptionCheck.png")

        allOrange = False
        ShowItems(dgvCart, orderID, False, False)
    End Sub
    ''' <summary>
    ''' Hides the order function panel and, when custom_override is "Y", requires a password with an
    ''' OK result before the custom option dialog opens.
    ''' </summary>
    Private Sub ClickCustomOption(sender As Object, e As EventArgs) Handles btnCustomOption.Click
        pnlOrderFuncs.Visible = False

        If Query.GetSetting("custom_override", "settings_pos", False, "") = "Y" Then
            Using customOverride As New frmPassword("Custom option override.", 0, "Main", "custom_option", True, "") With {.formLogin = formLogin, .formMain = Me}
                If customOverride.ShowDialog() <> DialogResult.OK Then
                    Exit Sub
                End If
            End Using

        End If

        Using customOption As New frmCustomOption() With {.formMain = Me}
            ' The DialogResult is converted to Boolean, so any nonzero result, Cancel included,
            ' redraws the cart.
            If customOption.ShowDialog Then
                ShowItems(dgvCart, orderID, False, False)
            End If
        End Using

    End Sub
End Class
