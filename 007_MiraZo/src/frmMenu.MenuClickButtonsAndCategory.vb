' Drives a menu-layout editor: category buttons choose which category's item grid is shown, and
' ClickMenu acts on each click in that grid according to mode flags set by toggle buttons. The
' move, merge and reset modes are mutually exclusive; turning one on clears the other two, and all
' three are recoloured through their Tag and frmLogin.applyButtonTheme. The option flag only
' decides which editor opens for an empty slot. Clicks write slot, category or size changes
' straight to menu_menus through mQuery and then call PopulateMenu with the current category.
' Other buttons open modal editor dialogs, sort a category's slots by name, or step through
' category pages 1 to 3.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports MELRATRA

Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    Dim myConnString As String = Security.returnConnStr("")
    Dim myConn As New SqlConnection(myConnString)

    ''' <summary>
    ''' Move mode is two-step. While movingItemID is 0, the next click on a filled button picks the
    ''' item to move; the following click either swaps it with another filled button or drops it
    ''' into an empty slot.
    ''' </summary>
    Dim movingItem As Boolean = False
    Dim movingItemID As Integer = 0
    Dim movingCat As Boolean = False
    Dim movingCatID As Integer = 0
    Dim mQuery As Query = New Query(myConnString)
    ''' <summary>
    ''' Category page shown by the category list, cycled 1, 2, 3 by btnCatDown_Click.
    ''' </summary>
    Dim catNum As Integer = 1
    ''' <summary>
    ''' Category chosen by the last category-button click. While it is 0, clicks on empty grid slots
    ''' do nothing.
    ''' </summary>
    Dim lastCatID As Integer = 0
    Dim makeOption As Boolean = False
    Dim mergeButtons As Boolean = False
    Dim resetButton As Boolean = False

    Private btnCatList As List(Of Button) = New List(Of Button)
    Private btnCatListItems As List(Of Button) = New List(Of Button)
    Private btnMenuList As List(Of Button) = New List(Of Button)

    Private Sub SelectionChange(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' A grid button's Tag holds its menu_id, and 0 marks an empty slot. Its position in
    ''' btnMenuList is the slot number written to the database and passed to the editors.
    ''' </summary>
    Private Sub ClickMenu(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not sender.Tag = 0 Then
            If movingItem Then
                If movingItemID = 0 Then
                    movingItemID = sender.Tag

                Else

                    ' Swap: the moved item takes the clicked button's slot in the current
                    ' category, and the clicked item takes the moved item's former slot and
                    ' category. That category may differ if the item was picked in another
                    ' category.
                    Dim n As Integer = btnMenuList.IndexOf(sender)
                    Dim oldSlot As Integer
                    Dim oldCat As Integer

                    SQL = "SELECT slot, cat_id FROM menu_menus WHERE menu_id = '" & movingItemID & "'"

                    ' The same query is read twice, once for column 0 (slot) and once for column 1
                    ' (cat_id). Both reads happen before the first UPDATE overwrites those values.
                    oldSlot = mQuery.SelectInteger(SQL, 0)
                    oldCat = mQuery.SelectInteger(SQL, 1)

                    SQL = "UPDATE menu_menus SET slot = '" & n & "', cat_id = " & lastCatID & " WHERE menu_id = '" & movingItemID & "'"
                    mQuery.NonQuery(SQL)

                    SQL = "UPDATE menu_menus SET slot = '" & oldSlot & "', cat_id = " & oldCat & " WHERE menu_id = '" & sender.Tag & "'"
                    mQuery.NonQuery(SQL)

                    PopulateMenu(lastCatID)

                    ' Clearing the ID keeps move mode on, so the next click picks a new item.
                    movingItemID = 0

                End If
            ElseIf resetButton Then

                ' Shrinks the item back to a single grid cell, undoing a merge.
                SQL = "UPDATE menu_menus SET btn_width = 1, btn_height = 1 WHERE menu_id = " & sender.Tag
                mQuery.NonQuery(SQL)

                PopulateMenu(lastCatID)

            Else
                If mergeButtons Then
                    ' In merge mode, the first filled button clicked is the top-left anchor; the
                    ' far corner must be an empty slot.
                    If mergeItem Is Nothing Then
                        mergeItem = sender
                    Else
                        Dim dialogPage As New frmDialog("Can not merge to location of existing button.")
                        Try
                            dialogPage.ShowDialog()
                        Finally
                            dialogPage.Dispose()
                        End Try
                    End If
                Else
                    Dim itemCode As String
                    ' A sub_items value of "O" marks an option button, which has its own editor.
                    ' Any other value opens the normal item editor.
                    SQL = "SELECT sub_items FROM menu_menus WHERE menu_id = " & sender.Tag

                    itemCode = mQuery.SelectString(SQL, 0)

                    If itemCode = "O" Then ' determine if the button is an option button
                        Dim flexPage As New frmMenu_Items_Option(sender.Tag, btnMenuList.IndexOf(sender), lastCatID)
                        Try
                            If flexPage.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                PopulateMenu(lastCatID)
                            End If

                        Finally
                            flexPage.Dispose()
                        End Try
                    Else
                        Dim flexPage As New frmMenu_Items(sender.Tag, btnMenuList.IndexOf(sender), lastCatID)
                        Try
                            If flexPage.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                PopulateMenu(lastCatID)
                            End If

                        Finally
                            flexPage.Dispose()
                        End Try
                    End If
                End If
            End If
        Else
            If Not lastCatID = 0 Then
                If movingItem Then
                    If Not movingItemID = 0 Then

                        ' Drops the picked item into this empty slot of the shown category. The
                        ' category is then read back from the database so the grid redraws the one
                        ' the item now belongs to.
                        SQL = "UPDATE menu_menus SET slot = '" & btnMenuList.IndexOf(sender) & "', cat_id = " & lastCatID & " WHERE menu_id = '" & movingItemID & "'"
                        mQuery.NonQuery(SQL)

                        SQL = "SELECT cat_id FROM menu_menus WHERE menu_id = '" & movingItemID & "'"

                        PopulateMenu(mQuery.SelectInteger(SQL, 0))

                        movingItemID = 0

                    End If
                Else
                    If mergeButtons Then
                        If mergeItem Is Nothing Then
                            Exit Sub
                        End If
                        Dim loc1 As Point = mergeItem.Location
                        Dim loc2 As Point = sender.Location

                        ' Grid cells are 71 pixels apart, so each size is the number of cells the
                        ' drag spans, counting both ends. For example, an anchor at (10,10) and a
                        ' target at (152,81) give floor(142/71)+1 = 3 wide and floor(71/71)+1 = 2
                        ' high. Floor, unlike truncation, makes any target left of or above the
                        ' anchor give 0 or less; for example, -10/71 gives -1+1 = 0.
                        Dim width As Integer = Math.Floor((loc2.X - loc1.X) / 71) + 1
                        Dim height As Integer = Math.Floor((loc2.Y - loc1.Y) / 71) + 1
                        If width < 1 Or height < 1 Then
                            Dim dialogPage As New frmDialog("Location to merge button must be below or to the right of the old button.")
                            Try
                                dialogPage.ShowDialog()
                            Finally
                                dialogPage.Dispose()
                            End Try
                            Exit Sub
                        End If
                        ' Only the anchor's size changes; mergeItem is kept, so a later empty-slot
                        ' click resizes the same anchor again.
                        SQL = "UPDATE menu_menus SET btn_width = " & width & ", btn_height = " & height & " WHERE menu_id = " & mergeItem.Tag

                        mQuery.NonQuery(SQL)

                        PopulateMenu(lastCatID)
                    Else
                        If makeOption Then
                            ' An ID of 0 tells the editor to create a new item in this slot and
                            ' category.
                            Dim flexPage As New frmMenu_Items_Option(0, btnMenuList.IndexOf(sender), lastCatID)
                            Try
                                If flexPage.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                    PopulateMenu(lastCatID)
                                End If

                            Finally
                                flexPage.Dispose()
                            End Try
                        Else
                            Dim flexPage As New frmMenu_Items(0, btnMenuList.IndexOf(sender), lastCatID)
                            Try
                                If flexPage.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                    PopulateMenu(lastCatID)
                                End If

                            Finally
                                flexPage.Dispose()
                            End Try
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        pnlMenu.Visible = False
    End Sub

    ''' <summary>
    ''' Turning move mode on clears any half-finished pick. Turning it off leaves movingItemID as it
    ''' is, and turning it on again resets it.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveItem.Click

        If movingItem Then
            movingItem = False
            btnMoveItem.Tag = "btnColorOrange"
        Else
            mergeButtons = False
            btnExpand.Tag = "btnColorOrange"
            resetButton = False
            btnResetSize.Tag = "btnColorOrange"
            movingItemID = 0
            movingItem = True
            btnMoveItem.Tag = "btnColorBlue"
        End If
        frmLogin.applyButtonTheme(btnResetSize)
        frmLogin.applyButtonTheme(btnMoveItem)
        frmLogin.applyButtonTheme(btnExpand)
    End Sub

    ''' <summary>
    ''' Only toggles the category-move flag and resets its ID; nothing in this part reads them.
    ''' </summary>
    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovingCat.Click
        If movingCat Then
            movingCat = False
            btnMovingCat.Tag = "btnColorOrange"
        Else
            movingCatID = 0
            movingCat = True
            btnMovingCat.Tag = "btnColorBlue"
        End If
        frmLogin.applyButtonTheme(btnMovingCat)

    End Sub

    Private Sub Button6_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        ' Renumbers the slots of the active items in category mCatID, from 0 upward, in menu_name
        ' order. Inactive items keep their slots, so they can share a slot number with an active
        ' one.
        Dim ExitConfirm As New frmConfirm("Are you sure you want to alphabetize this category?  It will rearrange the order the menu items appear on the screen?", False, "", "")
        Try
            If ExitConfirm.ShowDialog = Windows.Forms.DialogResult.Yes Then
                SQL = "SELECT menu_id FROM menu_menus WHERE cat_id = '" & mCatID & "' AND active = 'Y' ORDER BY menu_name"
                Dim j As Integer = 0
                Try
                    ' A reader on this connection lists the IDs while each UPDATE goes through
                    ' mQuery.NonQuery.
                    myConn = New SqlConnection(myConnString)
                    myConn.Open()
                    myCommand = New SqlCommand(SQL, myConn)
                    myReader = myCommand.ExecuteReader()
                    While myReader.Read()
                        SQL = "UPDATE menu_menus SET slot = '" & j & "' WHERE menu_id = '" & myReader.GetValue(0) & "'"
                        mQuery.NonQuery(SQL)
                        j = j + 1
                    End While
                    myReader.Close()
                    myConn.Close()
                    myConn.Dispose()
                Catch myerror As SqlException
                    ' The error dialog is shown non-modally, and the method goes on to redraw the
                    ' grid.
                    Dim errorPage As New frmDialog("An error has occured with the database connection." & vbCrLf & _
                        "Error: " & myerror.Message)
                    errorPage.Show()
                    myConn.Dispose()
                End Try
            End If
            ' Runs whether or not the user confirmed, so cancelling still redraws category mCatID.
            PopulateMenu(mCatID)
        Finally
            ExitConfirm.Dispose()
        End Try
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Close()
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click


        Dim flexPage As New frmMenu_Recommended
        Try
            flexPage.ShowDialog()
        Finally
            flexPage.Dispose()
        End Try
    End Sub

    Private Sub Button11_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        PopulateCategory()
        pnlCat.Visible = True
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        pnlMenu.Visible = True
        PopulateCatList()
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dim flexPage As New frmMenu_Sets
        Try
            flexPage.ShowDialog()
        Finally
            flexPage.Dispose()
        End Try
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim flexPage As New frmMenu_Sets_Edit
        Try
            flexPage.ShowDialog()
        Finally
            flexPage.Dispose()
        End Try
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Dim flexPage As New frmMenu_Modifiers
        Try
            flexPage.ShowDialog()
        Finally
            flexPage.Dispose()
        End Try
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim flexPage As New frmMenu_Timesets
        Try
            flexPage.ShowDialog()
        Finally
            flexPage.Dispose()
        End Try
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Dim flexPage As New frmMenu_MultiItems
        Try
            flexPage.ShowDialog()
        Finally
            flexPage.Dispose()
        End Try
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Dim flexPage As New frmMenu_Counters
        Try
            flexPage.ShowDialog()
        Finally
            flexPage.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Sets the form to 800×600 once, then stops the timer so the size is not forced again.
    ''' </summary>
    Private Sub tmrResize_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrResize.Tick
        Me.Size = New Size(800, 600)
        tmrResize.Enabled = False
    End Sub

    ''' <summary>
    ''' Independent of the other modes; it only changes which editor opens for an empty slot.
    ''' </summary>
    Private Sub btnOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOption.Click
        If makeOption Then
            makeOption = False
            btnOption.Tag = "btnColorOrange"
        Else
            makeOption = True
            btnOption.Tag = "btnColorBlue"
        End If
        frmLogin.applyButtonTheme(btnOption)
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim flexPage As New frmMenu_PriceLevels
        Try
            flexPage.ShowDialog()
        Finally
            flexPage.Dispose()
        End Try
    End Sub

    Private Sub btnCatDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenuCategories.Click
        ' Steps to the next page (after 3 comes 1) that has at least one menu_category row, with 0
        ' taken as an empty page. It tries at most three pages, so it can wrap back to the current
        ' page. For example, from page 2 it tries 3, then 1, then 2. If all three checks give 0,
        ' catNum ends back at its start value and the list is not redrawn.
        For i As Integer = 1 To 3
            catNum = catNum + 1
            If catNum = 4 Then
                catNum = 1
            End If
            SQL = "SELECT cat_id FROM menu_category WHERE page = '" & catNum & "'"
            If Not mQuery.SelectInteger(SQL, 0) = 0 Then
                PopulateCatList()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each category button's Tag holds its cat_id. Choosing a category turns off merge mode, so an
    ''' anchor from another category is not resized, but move mode stays on so an item can be
    ''' carried into another category.
    ''' </summary>
    Private Sub btnCatItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnCatItem1.Click, btnCatItem2.Click, _
    btnCatItem3.Click, btnCatItem4.Click, btnCatItem5.Click, btnCatItem6.Click, btnCatItem7.Click, _
    btnCatItem8.Click, btnCatItem9.Click, btnCatItem10.Click, btnCatItem11.Click, btnCatItem12.Click, _
    btnCatItem13.Click, btnCatItem14.Click, btnCatItem15.Click, btnCatItem16.Click

        mergeButtons = False
        btnExpand.Tag = "btnColorOrange"
        frmLogin.applyButtonTheme(btnExpand)
        PopulateMenu(sender.Tag)
        ' Set after PopulateMenu, so lastCatID still holds the previous category while the grid is
        ' being built.
        lastCatID = sender.Tag

    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        frmLogin.setFormBackground(Me, False)
        frmLogin.applyTheme(Me.Controls)

    End Sub



    ''' <summary>
    ''' Entering merge mode clears any earlier anchor, so the next filled-button click becomes the
    ''' new anchor.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpand.Click
        If mergeButtons Then
            mergeButtons = False
            btnExpand.Tag = "btnColorOrange"
        Else
            movingItem = False
            btnMoveItem.Tag = "btnColorOrange"
            resetButton = False
            btnResetSize.Tag = "btnColorOrange"
            mergeItem = Nothing
            mergeButtons = True
            btnExpand.Tag = "btnColorBlue"
        End If
        frmLogin.applyButtonTheme(btnResetSize)
        frmLogin.applyButtonTheme(btnMoveItem)
        frmLogin.applyButtonTheme(btnExpand)

    End Sub

    ''' <summary>
    ''' Entering reset mode turns off move and merge. Any item already picked for moving keeps its
    ''' ID until move mode is turned on again.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetSize.Click
        If resetButton Then
            resetButton = False
            btnResetSize.Tag = "btnColorOrange"
        Else
            mergeButtons = False
            btnExpand.Tag = "btnColorOrange"
            movingItem = False
            btnMoveItem.Tag = "btnColorOrange"
            resetButton = True
            btnResetSize.Tag = "btnColorBlue"
        End If
        frmLogin.applyButtonTheme(btnResetSize)
        frmLogin.applyButtonTheme(btnMoveItem)
        frmLogin.applyButtonTheme(btnExpand)
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim flexPage As New frmMenu_Set2Option
        Try
            flexPage.ShowDialog()
        Finally
            flexPage.Dispose()
        End Try
    End Sub
End Class

''' <summary>
''' Pairs a category ID with its name. ToString returns the name, so list controls holding these
''' objects show the category name.
''' </summary>
Public Class Category
    Dim mCatID As Object
    Dim mCatName As Object
    Sub New(ByVal catID As Integer, ByVal name As String)
        mCatID = catID
        mCatName = name
    End Sub
    Public ReadOnly Property _CatID As Object
        Get
            Return mCatID
        End Get
    End Property
    Public ReadOnly Property _CatName As Object
        Get
            Return mCatName
        End Get
    End Property
    Public Overrides Function ToString() As String
        Return mCatName
    End Function
End Class
