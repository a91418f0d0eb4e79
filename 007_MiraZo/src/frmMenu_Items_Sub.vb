' Lets the user arrange one menu's items on a grid of buttons split into five pages, reading and
' writing the menu_items and menu_menus_pages tables. On load the form makes sure the menu has a
' page-name row, labels the five page buttons, wires every grid button to ClickMenu and calls
' PopulateMenu, which redraws the current page from the database. ClickMenu either opens the item
' editor or, while move mode is on, picks up an item and drops it on another slot, swapping when
' the target is occupied. The page buttons switch pages or rename the current one, and mMenuID and
' page are the shared state every query uses.
Imports System.Data.SqlClient
Imports MELRATRA

Public Class frmMenu_Items_Sub
    ''' <summary>
    ''' Grid buttons in slot order: a button's index in this list is the slot number stored in
    ''' menu_items.
    ''' </summary>
    Dim btnMenuList As New List(Of Button)

    Private SQL As String
    Private myConnString As String = Security.returnConnStr("")
    Private myConn As New SqlConnection(myConnString)
    Private myCommand As SqlCommand
    Private myReader As SqlDataReader
    ''' <summary>
    ''' True while move mode is on; toggled by the move button.
    ''' </summary>
    Private movingItem As Boolean = False
    ''' <summary>
    ''' Item picked up in move mode, or 0 when nothing is held yet.
    ''' </summary>
    Private movingItemID As Integer = 0
    Private mQuery As Query = New Query(myConnString)
    ''' <summary>
    ''' Menu being edited, set by the constructor before Load runs and used in every query.
    ''' </summary>
    Private mMenuID As Integer
    ''' <summary>
    ''' Current page, 1 to 5, matching the number in each page button's tag.
    ''' </summary>
    Private page As Integer

    Private Sub frmMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        page = 1

        ' Make sure the menu has a page-name row, inserting one on first open so the reads below
        ' and later renames have a row to hit.
        SQL = "SELECT page1, page2, page3, page4, page5 FROM menu_menus_pages WHERE menu_id = " & mMenuID
        If (mQuery.NumRows(SQL) = 0) Then
            SQL = "INSERT INTO menu_menus_pages (menu_id) VALUES (" & mMenuID & ")"
            mQuery.NonQuery(SQL)
        End If

        SQL = "SELECT page1, page2, page3, page4, page5 FROM menu_menus_pages WHERE menu_id = " & mMenuID

        ' Column index 0 to 4 maps to page1 through page5.
        btnPage1.Text = mQuery.SelectString(SQL, 0)
        btnPage2.Text = mQuery.SelectString(SQL, 1)
        btnPage3.Text = mQuery.SelectString(SQL, 2)
        btnPage4.Text = mQuery.SelectString(SQL, 3)
        btnPage5.Text = mQuery.SelectString(SQL, 4)


        ' Each page button's tag carries its page number, which btnPage1_Click compares with page
        ' and copies into page.
        btnPage1.Tag = New ButtonTag("btnColorOrange", 1, "", "")
        btnPage2.Tag = New ButtonTag("btnColorOrange", 2, "", "")
        btnPage3.Tag = New ButtonTag("btnColorOrange", 3, "", "")
        btnPage4.Tag = New ButtonTag("btnColorOrange", 4, "", "")
        btnPage5.Tag = New ButtonTag("btnColorOrange", 5, "", "")


        ' Page 1 is current on open, so its tag is replaced with the highlighted blue theme.
        btnPage1.Tag = New ButtonTag("btnColorBlue", 1, "", "")
        btnPage1.ForeColor = Color.White
        frmLogin.applyButtonTheme(btnPage1)


        ' The order here sets slot numbers: index 0 is btnMenu6 and the last index, 48, is
        ' btnMenu56.
        With btnMenuList
            .Add(btnMenu6)
            .Add(btnMenu7)
            .Add(btnMenu8)
            .Add(btnMenu9)
            .Add(btnMenu10)
            .Add(btnMenu11)
            .Add(btnMenu12)
            .Add(btnMenu13)
            .Add(btnMenu14)
            .Add(btnMenu15)
            .Add(btnMenu16)
            .Add(btnMenu17)
            .Add(btnMenu18)
            .Add(btnMenu19)
            .Add(btnMenu20)
            .Add(btnMenu21)
            .Add(btnMenu22)
            .Add(btnMenu23)
            .Add(btnMenu24)
            .Add(btnMenu25)
            .Add(btnMenu26)
            .Add(btnMenu27)
            .Add(btnMenu28)
            .Add(btnMenu29)
            .Add(btnMenu30)
            .Add(btnMenu31)
            .Add(btnMenu32)
            .Add(btnMenu33)
            .Add(btnMenu34)
            .Add(btnMenu35)
            .Add(btnMenu36)
            .Add(btnMenu37)
            .Add(btnMenu38)
            .Add(btnMenu39)
            .Add(btnMenu40)
            .Add(btnMenu43)
            .Add(btnMenu44)
            .Add(btnMenu45)
            .Add(btnMenu46)
            .Add(btnMenu47)
            .Add(btnMenu48)
            .Add(btnMenu49)
            .Add(btnMenu50)
            .Add(btnMenu51)
            .Add(btnMenu52)
            .Add(btnMenu53)
            .Add(btnMenu54)
            .Add(btnMenu55)
            .Add(btnMenu56)
        End With


        For Each btnMenuItem As Button In btnMenuList
            AddHandler btnMenuItem.Click, AddressOf Me.ClickMenu
        Next

        ' Clears every slot to an empty item with tag value 0 before PopulateMenu fills the
        ' current page.
        For Each btnMenuItem As Button In btnMenuList
            btnMenuItem.Tag = New ButtonTag("btnColorLightGray", 0, "", "")
            btnMenuItem.Text = ""
            btnMenuItem.Visible = True
        Next

        PopulateMenu()

    End Sub


    ''' <summary>
    ''' Redraws the grid for the current page: every button is first reset to an empty 71 by 71
    ''' slot, then each active item of this menu on this page is drawn on the button at its slot
    ''' index.
    ''' </summary>
    Private Sub PopulateMenu()

        For Each btn As Button In btnMenuList
            btn.Tag = New ButtonTag("btnColorLightGray", 0, "", "")
            btn.Text = ""
            btn.Width = 71
            btn.Height = 71
        Next

        ' Only rows with active = 'Y' on the current page are read; slots with no row stay empty.
        SQL = "SELECT item_id, item_name, slot, unavailable, color, btn_width, btn_height FROM menu_items WHERE menu_id = '" & mMenuID & "' AND active = 'Y' AND page = " & page

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()


            Dim modBtn As Button
            Dim itemID As Integer
            While myReader.Read()


                'Find button in our grid

                modBtn = btnMenuList(myReader.GetValue(2))
                ' Width spans btn_width cells plus one pixel per cell, so btn_width 2 gives 2 * 71
                ' + 2 = 144 pixels; BringToFront keeps the widened button above the neighbours it
                ' covers.
                If myReader.GetValue(5) <> 1 Then
                    modBtn.Width = (myReader.GetValue(5) * 71) + (1 * myReader.GetValue(5))
                    modBtn.BringToFront()
                Else
                    modBtn.Width = 71
                End If


                ' Height follows the same rule, so btn_height 3 gives 3 * 71 + 3 = 216 pixels.
                If myReader.GetValue(6) <> 1 Then
                    modBtn.Height = (myReader.GetValue(6) * 71) + (1 * myReader.GetValue(6))
                    modBtn.BringToFront()
                Else
                    modBtn.Height = 71
                End If

                modBtn.ForeColor = Color.Black

                itemID = myReader.GetValue(0)

                modBtn.Text = myReader.GetString(1)
                modBtn.Visible = True
                ' The tag pairs the theme name built from the color column with the item id, which
                ' ClickMenu reads back to tell items from empty slots.
                modBtn.Tag = New ButtonTag("btnColor" & myReader.GetString(4), itemID, "", "")

                modBtn.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)

                ' Unavailable items get an extra line and a bold font.
                If myReader.GetString(3) = "Y" Then
                    modBtn.Text &= ControlChars.NewLine & "- Unavailable -"
                    modBtn.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
                End If



            End While
            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch ex As SqlException
            ' On a SqlException the error is shown in a non-modal dialog and the connection is
            ' disposed here.
            Dim Dialog As New frmDialog("An error has occured with the database connection." & ControlChars.NewLine & "Error: " & ex.Message)
            Dialog.Show()
            myConn.Dispose()
        End Try

        ' Theme is reapplied after the loop so the colors named in the new tags take effect.
        frmLogin.applyTheme(Me.Controls)
    End Sub


    ''' <summary>
    ''' Shared click handler for all grid buttons; a nonzero tag value means the slot holds an item,
    ''' since PopulateMenu tags empty slots with 0.
    ''' </summary>
    Private Sub ClickMenu(ByVal sender As Object, ByVal e As System.EventArgs)
        If CType(sender, Button).Tag <> 0 Then

            If movingItem = True Then
                ' First click in move mode only remembers the item; nothing is written yet.
                If movingItemID = 0 Then
                    movingItemID = CType(sender, Button).Tag
                Else
                    Dim holdSlot As Integer
                    ' Second click on an occupied slot swaps the two items: the held item's old
                    ' slot and page are read before any update so the clicked item can be moved
                    ' into them.
                    Dim btnSlot As Integer = btnMenuList.IndexOf(CType(sender, Button))

                    SQL = "SELECT slot, page FROM menu_items WHERE item_id = '" & movingItemID & "'"
                    holdSlot = mQuery.SelectInteger(SQL, 0)
                    Dim holdPage As Integer = mQuery.SelectInteger(SQL, 1)

                    ' The held item takes the clicked slot on the current page, which may differ
                    ' from its old page.
                    SQL = "UPDATE menu_items SET slot = '" & btnSlot & "', page = '" & page & "' WHERE item_id = '" & movingItemID & "'"
                    mQuery.NonQuery(SQL)

                    SQL = "UPDATE menu_items SET slot = '" & holdSlot & "', page = '" & holdPage & "' WHERE item_id = '" & CType(sender, Button).Tag & "'"
                    mQuery.NonQuery(SQL)

                    PopulateMenu()
                    ' Cleared after the swap so the next click starts a new pick.
                    movingItemID = 0
                End If
            Else
                ' Outside move mode an occupied slot opens the editor for that item with menu,
                ' page and slot; the grid is redrawn only when the editor returns OK.
                Dim frmAddMenuItem As frmMenu_SubItems_Edit = New frmMenu_SubItems_Edit(CType(sender, Button).Tag, mMenuID, page, btnMenuList.IndexOf(CType(sender, Button)))
                Try
                    If frmAddMenuItem.ShowDialog() = DialogResult.OK Then
                        PopulateMenu()
                    End If
                Finally
                    frmAddMenuItem.Dispose()
                End Try
            End If
        Else
            If movingItem = True Then
                ' Dropping a held item on an empty slot moves it there with no swap; clicking an
                ' empty slot with nothing held does nothing.
                If movingItemID <> 0 Then


                    SQL = "UPDATE menu_items SET slot = '" & btnMenuList.IndexOf(CType(sender, Button)) & "', page = '" & page & "' WHERE item_id = '" & movingItemID & "'"
                    mQuery.NonQuery(SQL)

                    PopulateMenu()
                    movingItemID = 0
                End If
            Else
                ' Outside move mode an empty slot opens the editor with item id 0, the page and
                ' slot index telling it where the new item goes.
                Dim frmAddMenuItem As New frmMenu_SubItems_Edit(0, mMenuID, page, btnMenuList.IndexOf(CType(sender, Button)))
                Try
                    If frmAddMenuItem.ShowDialog() = DialogResult.OK Then
                        PopulateMenu()
                    End If
                Finally
                    frmAddMenuItem.Dispose()
                End Try
            End If

        End If
    End Sub


    ''' <summary>
    ''' Toggles move mode, theming the move button blue when on and orange when off; turning it off
    ''' drops any held item.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveItem.Click

        If movingItem = True Then
            movingItem = False
            movingItemID = 0
            btnMoveItem.Tag = "btnColorOrange"
        Else
            movingItem = True
            btnMoveItem.Tag = "btnColorBlue"
        End If
        frmLogin.applyButtonTheme(btnMoveItem)


    End Sub

    ''' <summary>
    ''' Lays out every active item of the menu in name order, 35 per page: 40 items fill page 1
    ''' slots 0 to 34 and page 2 slots 0 to 4.
    ''' </summary>
    Private Sub Button6_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim frmConfirm As New frmConfirm("Are you sure you want to alphabetize these items?  It will rearrange the order the menu items appear on the screen?", False, "", "")

        Try
            Dim pageCount As Integer = 1

            If frmConfirm.ShowDialog() = Windows.Forms.DialogResult.Yes Then

                ' All pages of the menu are renumbered, not just the current one.
                SQL = "SELECT item_id FROM menu_items WHERE menu_id = '" & mMenuID & "' AND active = 'Y' ORDER BY item_name"

                Dim slotNo As Integer = 0
                Try
                    myConn = New SqlConnection(myConnString)
                    myConn.Open()
                    myCommand = New SqlCommand(SQL, myConn)
                    myReader = myCommand.ExecuteReader()

                    While myReader.Read()
                        SQL = "UPDATE menu_items SET slot = '" & slotNo & "', page = " & pageCount & " WHERE item_id = '" & myReader.GetValue(0) & "'"
                        mQuery.NonQuery(SQL)

                        slotNo += 1
                        ' Slots 0 to 34 are used per page, so after slot 34 the count wraps to 0
                        ' on the next page.
                        If slotNo >= 35 Then
                            slotNo = 0
                            pageCount += 1
                        End If
                    End While
                    myReader.Close()
                    myConn.Close()
                    myConn.Dispose()
                Catch ex As SqlException
                    Dim Dialog As New frmDialog("An error has occured with the database connection." & ControlChars.NewLine & "Error: " & ex.Message)
                    Dialog.Show()
                    myConn.Dispose()
                End Try
            End If
            ' Runs whether or not the user confirmed, so the grid is redrawn either way.
            PopulateMenu()
        Finally
            frmConfirm.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Stores the menu id after theming; Load reads it, so it must be set here before the form is
    ''' shown.
    ''' </summary>
    Public Sub New(menu_id As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        frmLogin.setFormBackground(Me, False)

        ' Add any initialization after the InitializeComponent() call.
        frmLogin.applyTheme(Me.Controls)

        mMenuID = menu_id
    End Sub

    ''' <summary>
    ''' Clicking the button of the page already shown renames that page through the keyboard form;
    ''' clicking any other page switches to it.
    ''' </summary>
    Private Sub btnPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPage2.Click, btnPage5.Click, btnPage4.Click, btnPage3.Click, btnPage1.Click
        If page = CType(sender, Button).Tag Then
            ' The keyboard edits txtPageName, seeded with the current name, and the result is
            ' copied back to the button and saved whether or not it changed.
            txtPageName.Text = CType(sender, Button).Text
            Dim Dialog As New frmKeyboard

            Dialog.textBox = txtPageName
            Try
                Dialog.ShowDialog()
            Finally
                Dialog.Dispose()
            End Try

            CType(sender, Button).Text = txtPageName.Text
            Dim pageCol As String
            ' The tag's page number, 1 to 5, picks which menu_menus_pages column holds this page's
            ' name.
            Select Case CType(sender, Button).Tag
                Case 1
                    pageCol = "page1"
                Case 2
                    pageCol = "page2"
                Case 3
                    pageCol = "page3"
                Case 4
                    pageCol = "page4"
                Case 5
                    pageCol = "page5"
            End Select

            SQL = "UPDATE menu_menus_pages SET " & pageCol & " = '" & mQuery.EscapeString(txtPageName.Text) & "' WHERE menu_id = " & mMenuID
            mQuery.NonQuery(SQL)
        Else
            ' Switching pages resets all five page buttons to orange, highlights the clicked one,
            ' then redraws the grid for the new page.
            page = CType(sender, Button).Tag
            btnPage1.Tag = New ButtonTag("btnColorOrange", 1, "", "")
            btnPage2.Tag = New ButtonTag("btnColorOrange", 2, "", "")
            btnPage3.Tag = New ButtonTag("btnColorOrange", 3, "", "")
            btnPage4.Tag = New ButtonTag("btnColorOrange", 4, "", "")
            btnPage5.Tag = New ButtonTag("btnColorOrange", 5, "", "")

            CType(CType(sender, Button).Tag, ButtonTag).themeValue = "btnColorBlue"
            CType(sender, Button).ForeColor = Color.White
            PopulateMenu()
            frmLogin.applyTheme(pnlSubItemPages.Controls)
        End If
    End Sub

    ''' <summary>
    ''' Closes the form reporting OK to the caller.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
