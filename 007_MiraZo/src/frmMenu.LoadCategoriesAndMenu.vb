' Builds a touch-screen menu editor from fixed grids of designer buttons and fills them from the
' menu_category and menu_menus tables. On load it writes a timestamp into settings_tablet,
' collects the buttons into ordered lists and attaches click handlers. PopulateCategory,
' PopulateCatList and PopulateMenu first reset their buttons, then place each database row on the
' button whose list index matches its slot. ClickCat either opens an edit dialog or moves
' categories between slots, keeping the picked category in movingCatID across clicks. All queries
' share the form-level SQL, myConn, myCommand and myReader fields, so one query must finish before
' the next starts.
Imports System.Data.SqlClient
Imports MELRATRA

Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The lists filled here must exist before any Populate method or ClickCat runs, because those
    ''' methods index into them by slot number.
    ''' </summary>
    Private Sub frmMenu_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim mTime As New Time

        ' The UPDATE has no WHERE clause, so every settings_tablet row gets the timestamp from
        ' Time.returnTimeStamp for the current moment.
        SQL = "UPDATE settings_tablet SET menu_editted = " & mTime.returnTimeStamp(Now)
        mQuery.NonQuery(SQL)

        ' Add order sets list indexes: 0 to 15 are page 1, 16 to 31 page 2, and 32 to 47 page 3.
        ' PopulateCategory and ClickCat convert between this flat index and the slot and page
        ' columns using the same layout.
        btnCatList.Add(btnCat1)
        btnCatList.Add(btnCat2)
        btnCatList.Add(btnCat3)
        btnCatList.Add(btnCat4)
        btnCatList.Add(btnCat5)
        btnCatList.Add(btnCat6)
        btnCatList.Add(btnCat7)
        btnCatList.Add(btnCat8)
        btnCatList.Add(btnCat9)
        btnCatList.Add(btnCat10)
        btnCatList.Add(btnCat11)
        btnCatList.Add(btnCat12)
        btnCatList.Add(btnCat13)
        btnCatList.Add(btnCat14)
        btnCatList.Add(btnCat15)
        btnCatList.Add(btnCat16)
        btnCatList.Add(btnCat17)
        btnCatList.Add(btnCat18)
        btnCatList.Add(btnCat19)
        btnCatList.Add(btnCat20)
        btnCatList.Add(btnCat21)
        btnCatList.Add(btnCat22)
        btnCatList.Add(btnCat23)
        btnCatList.Add(btnCat24)
        btnCatList.Add(btnCat25)
        btnCatList.Add(btnCat26)
        btnCatList.Add(btnCat27)
        btnCatList.Add(btnCat28)
        btnCatList.Add(btnCat29)
        btnCatList.Add(btnCat30)
        btnCatList.Add(btnCat31)
        btnCatList.Add(btnCat32)
        btnCatList.Add(btnCat33)
        btnCatList.Add(btnCat34)
        btnCatList.Add(btnCat35)
        btnCatList.Add(btnCat36)
        btnCatList.Add(btnCat37)
        btnCatList.Add(btnCat38)
        btnCatList.Add(btnCat39)
        btnCatList.Add(btnCat40)
        btnCatList.Add(btnCat41)
        btnCatList.Add(btnCat42)
        btnCatList.Add(btnCat43)
        btnCatList.Add(btnCat44)
        btnCatList.Add(btnCat45)
        btnCatList.Add(btnCat46)
        btnCatList.Add(btnCat47)
        btnCatList.Add(btnCat48)

        ' PopulateCatList uses the slot column directly as an index here, so a slot in this list
        ' must fall between 0 and 15.
        btnCatListItems.Add(btnCatItem1)
        btnCatListItems.Add(btnCatItem2)
        btnCatListItems.Add(btnCatItem3)
        btnCatListItems.Add(btnCatItem4)
        btnCatListItems.Add(btnCatItem5)
        btnCatListItems.Add(btnCatItem6)
        btnCatListItems.Add(btnCatItem7)
        btnCatListItems.Add(btnCatItem8)
        btnCatListItems.Add(btnCatItem9)
        btnCatListItems.Add(btnCatItem10)
        btnCatListItems.Add(btnCatItem11)
        btnCatListItems.Add(btnCatItem12)
        btnCatListItems.Add(btnCatItem13)
        btnCatListItems.Add(btnCatItem14)
        btnCatListItems.Add(btnCatItem15)
        btnCatListItems.Add(btnCatItem16)

        ' Every category button shares one handler, and ClickCat tells them apart by the sender's
        ' Tag and its index in btnCatList.
        For Each btn In btnCatList
            AddHandler btn.Click, AddressOf ClickCat
        Next

        ' PopulateMenu indexes these 56 buttons directly by the slot column of menu_menus.
        btnMenuList.Add(btnMenu1)
        btnMenuList.Add(btnMenu2)
        btnMenuList.Add(btnMenu3)
        btnMenuList.Add(btnMenu4)
        btnMenuList.Add(btnMenu5)
        btnMenuList.Add(btnMenu6)
        btnMenuList.Add(btnMenu7)
        btnMenuList.Add(btnMenu8)
        btnMenuList.Add(btnMenu9)
        btnMenuList.Add(btnMenu10)
        btnMenuList.Add(btnMenu11)
        btnMenuList.Add(btnMenu12)
        btnMenuList.Add(btnMenu13)
        btnMenuList.Add(btnMenu14)
        btnMenuList.Add(btnMenu15)
        btnMenuList.Add(btnMenu16)
        btnMenuList.Add(btnMenu17)
        btnMenuList.Add(btnMenu18)
        btnMenuList.Add(btnMenu19)
        btnMenuList.Add(btnMenu20)
        btnMenuList.Add(btnMenu21)
        btnMenuList.Add(btnMenu22)
        btnMenuList.Add(btnMenu23)
        btnMenuList.Add(btnMenu24)
        btnMenuList.Add(btnMenu25)
        btnMenuList.Add(btnMenu26)
        btnMenuList.Add(btnMenu27)
        btnMenuList.Add(btnMenu28)
        btnMenuList.Add(btnMenu29)
        btnMenuList.Add(btnMenu30)
        btnMenuList.Add(btnMenu31)
        btnMenuList.Add(btnMenu32)
        btnMenuList.Add(btnMenu33)
        btnMenuList.Add(btnMenu34)
        btnMenuList.Add(btnMenu35)
        btnMenuList.Add(btnMenu36)
        btnMenuList.Add(btnMenu37)
        btnMenuList.Add(btnMenu38)
        btnMenuList.Add(btnMenu39)
        btnMenuList.Add(btnMenu40)
        btnMenuList.Add(btnMenu41)
        btnMenuList.Add(btnMenu42)
        btnMenuList.Add(btnMenu43)
        btnMenuList.Add(btnMenu44)
        btnMenuList.Add(btnMenu45)
        btnMenuList.Add(btnMenu46)
        btnMenuList.Add(btnMenu47)
        btnMenuList.Add(btnMenu48)
        btnMenuList.Add(btnMenu49)
        btnMenuList.Add(btnMenu50)
        btnMenuList.Add(btnMenu51)
        btnMenuList.Add(btnMenu52)
        btnMenuList.Add(btnMenu53)
        btnMenuList.Add(btnMenu54)
        btnMenuList.Add(btnMenu55)
        btnMenuList.Add(btnMenu56)

        For Each btn In btnMenuList
            AddHandler btn.Click, AddressOf ClickMenu
        Next

        ' Each menu button starts as a visible, blank, light-gray placeholder with id 0, and
        ' applyButtonTheme paints it from that tag.
        For Each btn In btnMenuList
            btn.Tag = New ButtonTag("btnColorLightGray", 0, "", "")
            btn.Text = ""
            btn.Visible = True
            frmLogin.applyButtonTheme(btn)
        Next

    End Sub

    ''' <summary>
    ''' Hides all 16 item buttons first, so only categories on page catNum show. Each row's slot
    ''' picks its button, so slot 3 appears on btnCatItem4.
    ''' </summary>
    Private Sub PopulateCatList()
        For Each btn In btnCatListItems
            btn.Visible = False
        Next

        SQL = "SELECT cat_id, cat_name, slot, color, pos_image FROM menu_category WHERE page = '" & catNum & "'"

        Dim catID As Integer

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            Do While myReader.Read()
                ' A slot outside 0 to 15 throws an index error, which the SqlException handler
                ' below does not catch.
                Dim btn = btnCatListItems(myReader.GetValue(2))

                catID = myReader.GetValue(0)
                btn.Text = myReader.GetString(1)
                btn.Visible = True
                ' The tag carries a colour key built as "btnColor" plus the stored colour name,
                ' and the category id, which the theme and click handlers read later.
                btn.Tag = New ButtonTag("btnColor" & myReader.GetString(3), catID, "", "")

                ' When pos_image is "Y", the image is requested through frmMain.GetCatImage, and
                ' the same c_<id>.jpg path is stored on the tag so the theme can draw it.
                If myReader.GetString(4) = "Y" Then
                    frmMain.GetCatImage(Application.StartupPath & "/images/custom/c_" & myReader.GetValue(0) & ".jpg", myReader.GetValue(0))

                    DirectCast(btn.Tag, ButtonTag).bgCustomImage = Application.StartupPath & "/images/custom/c_" & myReader.GetValue(0) & ".jpg"
                End If
            Loop
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()
        Catch ex As SqlException
            ' On a database error, the dialog opens non-modally, the error is logged and the
            ' connection is disposed. Buttons keep whatever the loop had set by then.
            Dim fDialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & ex.Message)
            fDialog.Show()
            ErrorLog.AppEventLog(ex, "")
            myConn.Dispose()
        End Try

        ' The theme is applied whether or not the query succeeded.
        frmLogin.applyTheme(pnlCatItem.Controls)
    End Sub

    ''' <summary>
    ''' Resets all 48 category buttons to a blank gray tag with id 0, then places every category
    ''' from every page. Any slot left at id 0 counts as empty in ClickCat.
    ''' </summary>
    Public Sub PopulateCategory()
        For Each btn In btnCatList
            btn.Tag = New ButtonTag("btnColorLightGray", 0, "", "")
            btn.Text = ""
        Next

        SQL = "SELECT cat_id, cat_name, slot, color, page, pos_image FROM menu_category"

        Dim catID As Integer

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            Do While myReader.Read()
                ' The index reduces to slot + (page - 1) * 16. For example, slot 5 on page 2 gives
                ' 21, which is btnCat22. A page outside 1 to 3, or a slot outside 0 to 15, falls
                ' outside the list.
                Dim btn = btnCatList(myReader.GetValue(2) + 1 + ((myReader.GetValue(4) - 1) * 16) - 1)

                catID = myReader.GetValue(0)
                btn.Text = myReader.GetString(1)
                btn.Visible = True
                btn.Tag = New ButtonTag("btnColor" & myReader.GetString(3), catID, "", "")

                If myReader.GetString(5) = "Y" Then
                    frmMain.GetCatImage(Application.StartupPath & "/images/custom/c_" & myReader.GetValue(0) & ".jpg", myReader.GetValue(0))

                    DirectCast(btn.Tag, ButtonTag).bgCustomImage = Application.StartupPath & "/images/custom/c_" & myReader.GetValue(0) & ".jpg"
                End If
            Loop
            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch ex As SqlException
            Dim fDialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & ex.Message)
            fDialog.Show()
            myConn.Dispose()
        End Try

        frmLogin.applyTheme(pnlCat.Controls)
    End Sub

    ''' <summary>
    ''' Positions are refreshed before the panel shows, so it never displays stale slots.
    ''' </summary>
    Private Sub btnEditCat_Click(sender As Object, e As EventArgs)
        PopulateCategory()
        pnlCat.Visible = True
    End Sub

    ''' <summary>
    ''' When movingCat is off, a click opens the category editor. When it is on, the first click on
    ''' an occupied button picks that category and a click on an empty one is ignored. The second
    ''' click swaps the two categories if the target is occupied, or moves the picked one if it is
    ''' empty.
    ''' </summary>
    Private Sub ClickCat(sender As Object, e As EventArgs)
        If movingCat Then

            If movingCatID = 0 Then
                ' A tag id of 0 marks an empty slot, as set by PopulateCategory.
                If CType(sender, Button).Tag <> 0 Then
                    movingCatID = CType(sender, Button).Tag
                End If
            Else
                If CType(sender, Button).Tag <> 0 Then
                    ' The clicked button's flat list index gives the target position.
                    Dim movingFromID As Integer = btnCatList.IndexOf(CType(sender, Button))

                    SQL = "SELECT slot, page FROM menu_category WHERE cat_id = '" & movingCatID & "'"

                    ' Runs the same query twice to read slot (column 0) and page (column 1), then
                    ' combines them into a flat index. For example, slot 2 on page 3 gives 34.
                    Dim oldSlot As Integer = mQuery.SelectInteger(SQL, 0) + ((mQuery.SelectInteger(SQL, 1) - 1) * 16)

                    Dim newSlot As Integer
                    Dim newPage As Integer

                    ' Splits the flat index back into slot and page. For example, 20 gives slot 4
                    ' on page 2.
                    If movingFromID >= 0 And movingFromID <= 15 Then
                        newSlot = movingFromID
                        newPage = 1
                    ElseIf movingFromID >= 16 And movingFromID <= 31 Then
                        newSlot = movingFromID - 16
                        newPage = 2
                    ElseIf movingFromID >= 32 And movingFromID <= 47 Then
                        newSlot = movingFromID - 32
                        newPage = 3
                    End If

                    Dim oldSlot2, oldPage As Integer

                    ' Reverses the earlier combination for the picked category, so 34 gives slot 2
                    ' on page 3 again.
                    If oldSlot >= 0 And oldSlot <= 15 Then
                        oldSlot2 = oldSlot
                        oldPage = 1
                    ElseIf oldSlot >= 16 And oldSlot <= 31 Then
                        oldSlot2 = oldSlot - 16
                        oldPage = 2
                    ElseIf oldSlot >= 32 And oldSlot <= 47 Then
                        oldSlot2 = oldSlot - 32
                        oldPage = 3
                    End If

                    ' These two updates perform the swap: the picked category takes the clicked
                    ' slot, and the clicked category takes the picked one's old slot. Clicking the
                    ' picked category itself writes its own slot back unchanged.
                    SQL = "UPDATE menu_category SET slot = '" & newSlot & "', page = '" & newPage & "' WHERE cat_id = '" & movingCatID & "'"
                    mQuery.NonQuery(SQL)
                    SQL = "UPDATE menu_category SET slot = '" & oldSlot2 & "', page = '" & oldPage & "' WHERE cat_id = '" & CType(sender, Button).Tag & "'"
                    mQuery.NonQuery(SQL)

                    PopulateCategory()

                    ' Clearing the id makes the next click start a new pick, while move mode
                    ' itself stays on.
                    movingCatID = 0
                Else
                    ' The target is empty, so only the picked category is updated and its former
                    ' slot becomes empty after the refresh.
                    Dim movingFromID As Integer = btnCatList.IndexOf(CType(sender, Button))

                    Dim newSlot As Integer
                    Dim newPage As Integer

                    If movingFromID >= 0 And movingFromID <= 15 Then
                        newSlot = movingFromID
                        newPage = 1
                    ElseIf movingFromID >= 16 And movingFromID <= 31 Then
                        newSlot = movingFromID - 16
                        newPage = 2
                    ElseIf movingFromID >= 32 And movingFromID <= 47 Then
                        newSlot = movingFromID - 32
                        newPage = 3
                    End If

                    SQL = "UPDATE menu_category SET slot = '" & newSlot & "', page = '" & newPage & "' WHERE cat_id = '" & movingCatID & "'"
                    mQuery.NonQuery(SQL)

                    PopulateCategory()

                    movingCatID = 0
                End If
            End If
        Else
            ' The dialog receives the tag and the flat index, and Using disposes it once the modal
            ' dialog closes. The grid reloads only on OK.
            Using fMenuCat As New frmMenu_Cat(CType(sender, Button).Tag, btnCatList.IndexOf(CType(sender, Button)))

                If fMenuCat.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    PopulateCategory()
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Hides the category panel without saving anything.
    ''' </summary>
    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        pnlCat.Visible = False
    End Sub

    Private Sub btnEditMenu_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Resets all 56 menu buttons to 71 by 71 blank gray tags, remembers the category in mCatID,
    ''' and then lays out that category's active menus.
    ''' </summary>
    Private Sub PopulateMenu(catID As Integer)
        For Each btn In btnMenuList
            btn.Width = 71
            btn.Height = 71
            btn.Tag = New ButtonTag("btnColorLightGray", 0, "", "")
            btn.Text = ""
        Next

        Dim menuID As Integer
        mCatID = catID

        SQL = "SELECT menu_id, menu_name, slot, color, sub_items, unavailable, btn_width, btn_height, pos_image FROM menu_menus WHERE cat_id = '" & catID & "' AND active = 'Y'"

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            Do While myReader.Read()
                ' The slot column indexes the button directly, with no range check.
                Dim btn = btnMenuList(myReader(2))

                ' Button width and height count grid cells, at 72 pixels per cell (71 plus 1). A
                ' width of 2 gives 144. BringToFront lets an enlarged button cover its neighbours.
                If myReader.GetValue(6) <> 1 Then
                    btn.Width = myReader.GetValue(6) * 71 + (1 * myReader.GetValue(6))
                    btn.BringToFront()
                Else
                    btn.Width = 71
                End If

                If myReader.GetValue(7) <> 1 Then
                    btn.Height = myReader.GetValue(7) * 71 + (1 * myReader.GetValue(7))
                    btn.BringToFront()
                Else
                    btn.Height = 71
                End If
                ' The text colour is reset because an earlier call may have left a reused button
                ' white.
                btn.ForeColor = Color.Black

                menuID = myReader.GetValue(0)
                btn.Text = myReader.GetString(1)
                btn.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)
                ' An unavailable item keeps its name and gains a bold second line.
                If myReader.GetString(5) = "Y" Then
                    btn.Text &= vbNewLine & "- Unavailable -"
                    btn.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
                End If
                btn.Visible = True
                btn.Tag = New ButtonTag("btnColor" & myReader.GetString(3), menuID, "", "")

                ' When sub_items is "O", the tag is replaced with sapphire and white text, so the
                ' stored colour is ignored for these items.
                If myReader.GetString(4) = "O" Then
                    btn.Tag = New ButtonTag("btnColorSapphire", menuID, "", "")
                    btn.ForeColor = Color.White
                End If

                ' The custom i_<id>.jpg path is set after the possible tag replacement, so it
                ' lands on the final tag.
                If myReader.GetString(8) = "Y" Then
                    frmMain.GetMenuImage(Application.StartupPath & "/images/custom/i_" & myReader.GetValue(0) & ".jpg", myReader.GetValue(0))

                    DirectCast(btn.Tag, ButtonTag).bgCustomImage = Application.StartupPath & "/images/custom/i_" & myReader.GetValue(0) & ".jpg"
                End If
            Loop
            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch ex As SqlException
            Dim fDialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & ex.Message)
            fDialog.Show()
            myConn.Dispose()
        End Try

        ' The theme runs after loading even if the query failed, so it paints the reset
        ' placeholders as well.
        frmLogin.applyTheme(pnlItems.Controls)
    End Sub
End Class
