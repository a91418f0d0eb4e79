' Fills the form's shared btnMenuList buttons from the menu database. ClearChecked and
' PopulateChecked lay out the option menus of a category, and PopulateItems lays out the items of
' one menu. Each routine opens a new connection into the shared myConn, myCommand and myReader
' fields, reads rows, and rewrites buttons chosen by slot index, so a button's text, image, tag
' and click handler are whatever the last routine left on it. PopulateChecked does everything
' ClearChecked does, then marks options already in cartOptions for the current uniqueID with a
' check or quantity icon. Stock counts come from separate Query calls that overwrite the shared
' Me.SQL field.
Imports System.Data.SqlClient
Imports MELRATRA

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Redraws each option menu in catID that passes the order-type, availability and time filters,
    ''' and leaves it unchecked: white text, no image and a background-image tag of "Unchecked".
    ''' Buttons whose rows fail the filters are not touched, so a caller that wants them hidden must
    ''' hide them first.
    ''' </summary>
    Private Sub ClearChecked(ByVal catID As Integer)
        ' accessQuery and accessSpecial stay Nothing when their filter is skipped, and VB's &
        ' turns Nothing into no text, so that clause simply drops out of the query.
        Dim accessQuery As String
        Dim accessSpecial As String

        'Set the OrderType Query
        If Not (showAllItems And Query.GetSetting("showall_ordertype", "settings_pos") = "Y") Then
            ' Me.method picks the column that must be 'Y', e.g. "V" adds AND hasDelivery = 'Y';
            ' any other letter leaves the order-type filter off.
            Select Case Me.method
                Case "T"
                    accessSpecial = "AND hasTakeout = 'Y'"
                Case "V"
                    accessSpecial = "AND hasDelivery = 'Y'"
                Case "D"
                    accessSpecial = "AND hasDineIn = 'Y'"
                Case "L"
                    accessSpecial = "AND hasTable = 'Y'"
                Case "B"
                    accessSpecial = "AND hasBar = 'Y'"
            End Select
        End If

        'Set the Unavailable Query
        If Not (showAllItems And Query.GetSetting("showall_unavailable", "settings_pos") = "Y") Then
            accessQuery = "AND unavailable = 'N'"
        End If

        'Query for Menu Item List
        Me.SQL = "SELECT menu_id, menu_name, slot, color, sub_items, pos_image, option_id FROM menu_menus WHERE cat_id = '" & catID & "'" & " AND active = 'Y' AND sub_items = 'O' " & accessQuery & " " & accessSpecial

        ' The code below reads the result by column index: 0 menu_id, 1 menu_name, 2 slot, 3
        ' color, 4 sub_items, 5 pos_image, 6 option_id.
        Try
            ' These are form-level fields shared by all three routines, so each call replaces
            ' whatever the previous call left in them.
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(Me.SQL, myConn)
            myReader = myCommand.ExecuteReader
            'LOOPS THROUGH MENU ITEM LIST
            While myReader.Read
                'TESTS TIME CONTSTRAINTS
                If Cart.CheckMenuTime(myReader.GetValue(0)) Or (showAllItems And Query.GetSetting("showall_timeset", "settings_pos") = "Y") Then
                    ' A row is drawn when Cart.CheckMenuTime accepts its menu_id, or when
                    ' showAllItems and showall_timeset bypass the time check. The slot column
                    ' indexes btnMenuList directly, so two menus with the same slot share one
                    ' button and the later row wins.
                    Dim btnMenu As Button = btnMenuList(CInt(myReader.GetValue(2)))
                    'Sets Image
                    If myReader.GetString(5) = "Y" Then
                        ' With a picture, padding of 3 and top/bottom alignment keep the image
                        ' above the text.
                        btnMenu.Padding = New Padding(3)
                        btnMenu.TextAlign = ContentAlignment.BottomCenter
                        ' GetMenuImage runs before the file is opened, and Image.FromFile then
                        ' needs a file at that exact path. If none exists it throws
                        ' FileNotFoundException, which the SqlException handler below does not
                        ' catch.
                        GetMenuImage(Application.StartupPath & "/images/custom/i_" & myReader.GetValue(0) & ".jpg", CInt(myReader.GetValue(0)))
                        btnMenu.ImageAlign = ContentAlignment.TopCenter
                        Dim button1Bitmap As Image = Image.FromFile(Application.StartupPath & "/images/custom/i_" & myReader.GetValue(0) & ".jpg")
                        btnMenu.Image = button1Bitmap
                        ' Image.FromFile keeps the file locked while the Image lives, and
                        ' imageList holds another reference to each loaded bitmap.
                        imageList.Add(button1Bitmap)
                    Else
                        ' Clears any picture left on this button by an earlier layout.
                        btnMenu.Image = Nothing
                        btnMenu.TextAlign = ContentAlignment.MiddleCenter
                    End If
                    'Sets Handlers
                    RemoveHandler btnMenu.Click, AddressOf ClickSpecial
                    RemoveHandler btnMenu.Click, AddressOf ClickItem
                    RemoveHandler btnMenu.Click, AddressOf ClickMenu
                    ' All three removals come first, so the button ends with exactly one ClickMenu
                    ' handler whatever role it had before. Removing a handler that is not attached
                    ' does nothing, so repeated redraws do not stack handlers.
                    AddHandler btnMenu.Click, AddressOf ClickMenu
                    Dim menuID As Integer = CInt(myReader.GetValue(0))
                    btnMenu.Text = myReader.GetString(1)
                    ' For a menu whose sub_items is "N", the first query checks whether any of its
                    ' items is linked to an active counter. Only then is the smallest quantity
                    ' among those counters shown, e.g. counters at 12 and 4 give "- 4 left -".
                    If myReader.GetString(4) = "N" Then                         'NO OPTION SUPPORT
                        Me.SQL = "SELECT null FROM menu_item2counter WHERE item_id IN " & _
                         "(SELECT item_id FROM menu_items WHERE menu_id = " & myReader.GetValue(0) & _
                         ") AND counter_id IN (SELECT id FROM menu_counters WHERE active = 'Y')"
                        If Query.NumRows(Me.SQL) > 0 Then
                            Me.SQL = "SELECT MIN(quantity) FROM menu_counters WHERE active = 'Y' AND id IN " & _
                            "(SELECT counter_id FROM menu_item2counter WHERE item_id IN " & _
                            "(SELECT item_id FROM menu_items WHERE menu_id = " & myReader.GetValue(0) & "))"
                            ' Me.SQL is overwritten here, so after the loop it no longer holds the
                            ' menu query.
                            btnMenu.Text &= vbNewLine & "- " & Query.SelectInteger(Me.SQL) & " left -"
                            btnMenu.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
                        End If
                    End If
                    btnMenu.Visible = True

                    btnMenu.ForeColor = Color.Black
                    ' The tag pairs a color key built from the color column, e.g. "Red" gives
                    ' "btnColorRed", with the menu_id as text.
                    btnMenu.Tag = New ButtonTag("btnColor" & myReader.GetString(3), CStr(menuID))
                    btnMenu.ForeColor = Color.Black
                    ' The query only returns rows with sub_items 'O', so this branch runs for
                    ' every drawn row and removes any image set above.
                    If myReader.GetString(4) = "O" Then 'SUPPORTED
                        btnMenu.ForeColor = Color.White
                        btnMenu.Image = Nothing
                        ' The button must already have a BackgroundImage; if it were Nothing,
                        ' setting its Tag would throw NullReferenceException.
                        btnMenu.BackgroundImage.Tag = "Unchecked"
                    End If
                    ' This only drops the local variable; the button itself stays in btnMenuList.
                    btnMenu = Nothing
                End If
            End While
            ' The normal path closes and disposes here, and Finally repeats this; calling Close
            ' and Dispose a second time has no further effect.
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()
        Catch ex As SqlException
            ' The dialog is shown modeless and the exception is logged. Buttons rewritten before
            ' the failure keep their new state.
            Dim frmDialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & ex.Message)
            frmDialog.Show()
            ErrorLog.AppEventLog(ex)
            myConn.Dispose()
        Finally
            ' Finally also runs for exceptions that are not SqlException, such as a failed image
            ' load, and those then propagate to the caller.
            If myReader IsNot Nothing Then myReader.Close()
            If myConn IsNot Nothing Then myConn.Dispose()
        End Try
    End Sub


    'Added for selecting OPTIONS
    Private Sub PopulateChecked(ByVal catID As Integer)

        ' Filters, query and button setup match ClearChecked line for line. The added cartOptions
        ' lookup turns an option already chosen for the current uniqueID into a "Checked" button
        ' with an icon.
        Dim accessQuery As String
        Dim accessSpecial As String

        'Set the OrderType Query
        If Not (showAllItems And Query.GetSetting("showall_ordertype", "settings_pos") = "Y") Then
            Select Case Me.method
                Case "T"
                    accessSpecial = "AND hasTakeout = 'Y'"
                Case "V"
                    accessSpecial = "AND hasDelivery = 'Y'"
                Case "D"
                    accessSpecial = "AND hasDineIn = 'Y'"
                Case "L"
                    accessSpecial = "AND hasTable = 'Y'"
                Case "B"
                    accessSpecial = "AND hasBar = 'Y'"
            End Select
        End If

        'Set the Unavailable Query
        If Not (showAllItems And Query.GetSetting("showall_unavailable", "settings_pos") = "Y") Then
            accessQuery = "AND unavailable = 'N'"
        End If

        'Query for Menu Item List
        Me.SQL = "SELECT menu_id, menu_name, slot, color, sub_items, pos_image, option_id FROM menu_menus WHERE cat_id = '" & catID & "'" & " AND active = 'Y' AND sub_items = 'O' " & accessQuery & " " & accessSpecial

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(Me.SQL, myConn)
            myReader = myCommand.ExecuteReader
            'LOOPS THROUGH MENU ITEM LIST
            While myReader.Read
                'TESTS TIME CONTSTRAINTS
                If Cart.CheckMenuTime(myReader.GetValue(0)) Or (showAllItems And Query.GetSetting("showall_timeset", "settings_pos") = "Y") Then
                    Dim btnMenu As Button = btnMenuList(CInt(myReader.GetValue(2)))
                    'Sets Image
                    If myReader.GetString(5) = "Y" Then
                        btnMenu.Padding = New Padding(3)
                        btnMenu.TextAlign = ContentAlignment.BottomCenter
                        GetMenuImage(Application.StartupPath & "/images/custom/i_" & myReader.GetValue(0) & ".jpg", CInt(myReader.GetValue(0)))
                        btnMenu.ImageAlign = ContentAlignment.TopCenter
                        Dim button1Bitmap As Image = Image.FromFile(Application.StartupPath & "/images/custom/i_" & myReader.GetValue(0) & ".jpg")
                        btnMenu.Image = button1Bitmap
                        imageList.Add(button1Bitmap)
                    Else
                        btnMenu.Image = Nothing
                        btnMenu.TextAlign = ContentAlignment.MiddleCenter
                    End If
                    'Sets Handlers
                    RemoveHandler btnMenu.Click, AddressOf ClickSpecial
                    RemoveHandler btnMenu.Click, AddressOf ClickItem
                    RemoveHandler btnMenu.Click, AddressOf ClickMenu
                    AddHandler btnMenu.Click, AddressOf ClickMenu
                    Dim menuID As Integer = CInt(myReader.GetValue(0))
                    btnMenu.Text = myReader.GetString(1)
                    If myReader.GetString(4) = "N" Then                         'NO OPTION SUPPORT
                        Me.SQL = "SELECT null FROM menu_item2counter WHERE item_id IN " & _
                         "(SELECT item_id FROM menu_items WHERE menu_id = " & myReader.GetValue(0) & _
                         ") AND counter_id IN (SELECT id FROM menu_counters WHERE active = 'Y')"
                        If Query.NumRows(Me.SQL) > 0 Then
                            Me.SQL = "SELECT MIN(quantity) FROM menu_counters WHERE active = 'Y' AND id IN " & _
                            "(SELECT counter_id FROM menu_item2counter WHERE item_id IN " & _
                            "(SELECT item_id FROM menu_items WHERE menu_id = " & myReader.GetValue(0) & "))"
                            btnMenu.Text &= vbNewLine & "- " & Query.SelectInteger(Me.SQL) & " left -"
                            btnMenu.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
                        End If
                    End If
                    btnMenu.Visible = True

                    btnMenu.ForeColor = Color.Black
                    btnMenu.Tag = New ButtonTag("btnColor" & myReader.GetString(3), CStr(menuID))
                    btnMenu.ForeColor = Color.Black
                    If myReader.GetString(4) = "O" Then 'SUPPORTED
                        btnMenu.ForeColor = Color.White
                        btnMenu.Image = Nothing
                        btnMenu.BackgroundImage.Tag = "Unchecked"



                        ' DataTable.Select parses this as a filter expression with option_id
                        ' (column 6) and uniqueID inserted as bare numbers, so both must be
                        ' numeric. Only the first matching row is read.
                        Dim optionItems As DataRow() = cartOptions.Select("optionID = " & myReader.GetValue(6) & " AND unique_id = " & uniqueID)

                        If optionItems.Length <> 0 Then
                            ' qty_mod chooses the icon. Both 0 and 1 use the plain check icon, and
                            ' 2 to 10 use the numbered icon, e.g. qty_mod 3 loads
                            ' icons/iconOption3.png from the theme path. Any other value matches
                            ' no Case and leaves the image cleared above.
                            Select Case optionItems(0).Item("qty_mod")

                                Case 0
                                    ' Icons are read from the theme folder on every redraw and,
                                    ' unlike menu pictures, are not added to imageList.
                                    btnMenu.Image = Image.FromFile(frmLogin.Theme.themePath + "icons/iconOptionCheck.png")
                                Case 1
                                    btnMenu.Image = Image.FromFile(frmLogin.Theme.themePath + "icons/iconOptionCheck.png")
                                Case 2
                                    btnMenu.Image = Image.FromFile(frmLogin.Theme.themePath + "icons/iconOption2.png")
                                Case 3
                                    btnMenu.Image = Image.FromFile(frmLogin.Theme.themePath + "icons/iconOption3.png")
                                Case 4
                                    btnMenu.Image = Image.FromFile(frmLogin.Theme.themePath + "icons/iconOption4.png")
                                Case 5
                                    btnMenu.Image = Image.FromFile(frmLogin.Theme.themePath + "icons/iconOption5.png")
                                Case 6
                                    btnMenu.Image = Image.FromFile(frmLogin.Theme.themePath + "icons/iconOption6.png")
                                Case 7
                                    btnMenu.Image = Image.FromFile(frmLogin.Theme.themePath + "icons/iconOption7.png")
                                Case 8
                                    btnMenu.Image = Image.FromFile(frmLogin.Theme.themePath + "icons/iconOption8.png")
                                Case 9
                                    btnMenu.Image = Image.FromFile(frmLogin.Theme.themePath + "icons/iconOption9.png")
                                Case 10
                                    btnMenu.Image = Image.FromFile(frmLogin.Theme.themePath + "icons/iconOption10.png")
                            End Select

                            ' "Checked" is set for any matching cart row, whatever its qty_mod.
                            btnMenu.BackgroundImage.Tag = "Checked"

                        End If

                    End If
                    btnMenu = Nothing
                End If
            End While
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()
        Catch ex As SqlException
            Dim frmDialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & ex.Message)
            frmDialog.Show()
            ErrorLog.AppEventLog(ex)
            myConn.Dispose()
        Finally
            If myReader IsNot Nothing Then myReader.Close()
            If myConn IsNot Nothing Then myConn.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Shows the items of menuID on the current page. Every button is first hidden and stripped of
    ''' its image, then up to 47 active items are drawn as 71x71 buttons wired to ClickItem.
    ''' </summary>
    Private Sub PopulateItems(ByVal menuID As Integer)
        For Each btnItem As Button In btnMenuList
            btnItem.Image = Nothing
            btnItem.Visible = False
        Next
        ' Stored before the query runs, so mMenuID changes even if the query then fails.
        Me.mMenuID = menuID
        ' TOP 47 with ORDER BY item_name keeps the first 47 items by name. Placement still comes
        ' from each item's slot, so the order only decides which row wins when two items share a
        ' slot.
        Me.SQL = "SELECT TOP 47 item_id, item_name, item_price, unavailable, slot, pos_image FROM menu_items WHERE menu_id = '" & menuID & "'" & " AND active = 'Y' AND page = " & Me.page & " ORDER BY item_name"
        Dim grid As Integer = 0
        'connects to database and populates menu items that are active
        Try
            myConn = New SqlConnection(Me.myConnString)

            myConn.Open()
            myCommand = New SqlCommand(Me.SQL, myConn)
            myReader = myCommand.ExecuteReader

            While myReader.Read
                ' Item buttons are offset by five, e.g. slot 0 uses btnMenuList(5) and slot 12
                ' uses btnMenuList(17). Slot plus five must fall inside btnMenuList.
                Dim btnItem As Button = btnMenuList(CInt(myReader.GetValue(4) + 5))
                RemoveHandler btnItem.Click, AddressOf ClickSpecial
                RemoveHandler btnItem.Click, AddressOf ClickItem
                RemoveHandler btnItem.Click, AddressOf ClickMenu
                ' The same remove-then-add pattern as for menus leaves exactly one ClickItem
                ' handler.
                AddHandler btnItem.Click, AddressOf ClickItem
                Dim itemID As String = CStr(myReader.GetValue(0))
                btnItem.Width = 71
                btnItem.Height = 71
                ' WinForms treats a single & as a mnemonic prefix; doubling it makes "Fish &
                ' Chips" show its ampersand.
                btnItem.Text = myReader.GetString(1).Replace("&", "&&")
                ' Format "c" uses the current culture's currency pattern, e.g. 4.5 shows as $4.50
                ' under en-US.
                If Query.GetSetting("show_price", "settings_pos") = "Y" Then btnItem.Text &= vbNewLine & Format(myReader.GetDecimal(2), "c")
                ' Unlike the menu version, this counter check looks at this one item and not at
                ' all items of a menu.
                Me.SQL = "SELECT null FROM menu_item2counter WHERE item_id = " & myReader.GetValue(0) & " AND counter_id IN (SELECT id FROM menu_counters WHERE active = 'Y')"

                If Query.NumRows(Me.SQL) > 0 Then
                    Me.SQL = "SELECT MIN(quantity) FROM menu_counters WHERE active = 'Y' AND id IN " & _
                    "(SELECT counter_id FROM menu_item2counter WHERE item_id = " & myReader.GetValue(0) & ")"
                    btnItem.Text &= vbNewLine & "- " & Query.SelectInteger(Me.SQL) & " left -"
                    btnItem.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)

                End If
                ' Unavailable items are still drawn and clickable; they only get this label,
                ' because the query filters on active and not on unavailable.
                If myReader.GetString(3) = "Y" Then
                    btnItem.Text &= vbNewLine & "-Unavailable-"
                    btnItem.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
                End If
                btnItem.ForeColor = Color.Black
                btnItem.Visible = True
                Dim btnTag As New ButtonTag("btnColorOrange", itemID)
                btnItem.Tag = btnTag
                ' The theme is applied after the text and tag are set, to the same button looked
                ' up again by slot plus five.
                frmLogin.applyButtonTheme(btnMenuList(CInt(myReader.GetValue(4) + 5)))

                If myReader.GetString(5) = "Y" Then

                    GetItemImage(Application.StartupPath & "/images/custom/s_" & myReader.GetValue(0) & ".jpg", CInt(myReader.GetValue(0)))
                    ' The cast relies on the ButtonTag assigned just above, so this step must stay
                    ' after that assignment.
                    DirectCast(btnItem.Tag, MELRATRA.ButtonTag).bgCustomImage = Application.StartupPath & "/images/custom/s_" & myReader.GetValue(0) & ".jpg"

                End If

                btnItem = Nothing
                grid = grid + 1
            End While
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()

        Catch ex As SqlException
            ' As in the option routines, the error is shown modeless and logged, and buttons drawn
            ' before the failure stay visible.
            Dim frmDialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & ex.Message)
            frmDialog.Show()
            ErrorLog.AppEventLog(ex)
            myConn.Dispose()
        Finally
            If myReader IsNot Nothing Then myReader.Close()
            If myConn IsNot Nothing Then myConn.Dispose()
        End Try
    End Sub

End Class
