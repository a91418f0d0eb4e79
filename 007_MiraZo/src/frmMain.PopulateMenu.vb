' Fills the category's tile buttons with that category's menu entries from the SQL Server menu
' tables. The WHERE clause is built from the current order method and the show-all settings. Each
' returned row is drawn onto the button in btnMenuList at its slot index. The button gets text, a
' size, a colour tag, a click handler, and either an option-quantity icon or a custom picture. The
' method resets paging and hides every tile first, so only rows returned by this query end up
' visible. The theme is applied to pnlItems at the end.
Imports System.Data.OleDb
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports MELRATRA

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Tile Control Functions "
    Private Sub PopulateMenu(ByVal catID As Integer)
        Dim SelectTime As String
        Dim SelectUnavailable As String
        ' Opening a category always goes back to page one. The first page button is tagged
        ' sapphire as the current page and the other four are tagged orange.
        page = 1
        btnPage1.Tag = New ButtonTag("btnColorSapphire", btnPage1.Tag, "", "")
        btnPage2.Tag = New ButtonTag("btnColorOrange", btnPage2.Tag, "", "")
        btnPage3.Tag = New ButtonTag("btnColorOrange", btnPage3.Tag, "", "")
        btnPage4.Tag = New ButtonTag("btnColorOrange", btnPage4.Tag, "", "")
        btnPage5.Tag = New ButtonTag("btnColorOrange", btnPage5.Tag, "", "")

        ' Every tile is hidden and its picture is released before refilling, so tiles from the
        ' previous category cannot linger.
        For Each ctl As Button In btnMenuList
            ctl.Visible = False
            If ctl.Image IsNot Nothing Then ctl.Image.Dispose()
            ctl.Image = Nothing
        Next

        ' The order-type filter is skipped only when showAllItems is on and the showall_ordertype
        ' setting is "Y". If it is not skipped, an unmatched method code falls back to items sold
        ' for here or to go. When skipped, SelectTime stays Nothing and adds nothing to the SQL
        ' text.
        If Not (showAllItems And Query.GetSetting("showall_ordertype", "settings_pos", False, "") = "Y") Then
            Select Case method
                Case "T"
                    SelectTime = "AND hasTakeout = 'Y'"
                Case "V"
                    SelectTime = "AND hasDelivery = 'Y'"
                Case "D"
                    SelectTime = "AND hasDineIn = 'Y'"
                Case "L"
                    SelectTime = "AND hasTable = 'Y'"
                Case "B"
                    SelectTime = "AND hasBar = 'Y'"
                Case "F"
                    SelectTime = "AND hasForHere = 'Y'"
                Case "G"
                    SelectTime = "AND hasToGo = 'Y'"
                Case "U"
                    SelectTime = "AND hasDriveThru = 'Y'"
                Case Else
                    SelectTime = "AND (hasForHere = 'Y' OR hasToGo = 'Y')"
            End Select
        End If

        ' Unavailable entries are filtered out unless show-all mode is on and showall_unavailable
        ' is "Y". When they are kept, they are marked below instead.
        If Not (showAllItems And Query.GetSetting("showall_unavailable", "settings_pos", False, "") = "Y") Then
            SelectUnavailable = "AND unavailable = 'N'"
        End If

        ' catID is placed inside quotes, and both optional filters are appended after the fixed
        ' active = 'Y' condition.
        SQL = "SELECT menu_id, menu_name, slot, color, sub_items, pos_image, option_id, unavailable, btn_width, btn_height FROM menu_menus WHERE cat_id = '" & catID & "' AND active = 'Y' " & SelectTime & " " & SelectUnavailable

        Try
            myConn = New SqlClient.SqlConnection(myConnString)
            myConn.Open()

            myCommand = New SqlClient.SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            Dim id As Integer
            While myReader.Read()
                ' A row is drawn only if Cart.CheckMenuTime accepts its menu_id, or if show-all
                ' mode is on with showall_timeset set to "Y".
                If Cart.CheckMenuTime(myReader.GetValue(0)) Or (showAllItems And Query.GetSetting("showall_timeset", "settings_pos", False, "") = "Y") Then
                    ' The slot column picks which tile in btnMenuList shows this row.
                    With btnMenuList(myReader.GetValue(2))
                        ' All three click handlers are removed before ClickMenu is attached again.
                        ' This keeps a reused tile from firing a handler twice or keeping an
                        ' earlier handler.
                        RemoveHandler .Click, AddressOf ClickSpecial
                        RemoveHandler .Click, AddressOf ClickItem
                        RemoveHandler .Click, AddressOf ClickMenu
                        AddHandler .Click, AddressOf ClickMenu
                        id = myReader.GetValue(0)
                        ' Ampersands are doubled so the button shows them literally instead of
                        ' treating them as access-key markers.
                        .Text = myReader.GetString(1).Replace("&", "&&")

                        ' Each grid unit is 71 pixels plus 1 pixel of spacing. For example,
                        ' btn_width 2 gives 2*71 + 2 = 144 and btn_width 3 gives 216, while 1
                        ' gives exactly 71.
                        If Not myReader.GetValue(8) = 1 Then
                            .Width = (myReader.GetValue(8) * 71) + (1 * myReader.GetValue(8))
                        Else
                            .Width = 71
                        End If

                        If Not myReader.GetValue(9) = 1 Then
                            .Height = (myReader.GetValue(9) * 71) + (1 * myReader.GetValue(9))
                        Else
                            .Height = 71
                        End If

                        ' Price, stock count and the unavailable label are added only for rows
                        ' whose sub_items is "N".
                        If myReader.GetString(4) = "N" Then
                            If Query.GetSetting("show_price", "settings_pos", False, "") = "Y" Then
                                SQL = "SELECT item_price FROM menu_items WHERE menu_id = " & myReader.GetValue(0) & " AND active = 'Y'"
                                ' The price of the menu's active item is formatted as currency in
                                ' the current culture, with 0 passed as the SelectDecimal
                                ' fallback.
                                .Text += vbNewLine & Format(Query.SelectDecimal(SQL, 0), "c")
                            End If

                            SQL = "SELECT null FROM menu_item2counter WHERE item_id IN (SELECT item_id FROM menu_items WHERE menu_id = " & myReader.GetValue(0) & ") AND counter_id IN (SELECT id FROM menu_counters WHERE active = 'Y')"
                            ' The stock line appears only when an item of this menu is linked to
                            ' at least one active counter. It then shows the smallest quantity
                            ' across those counters. For example, counters holding 5 and 2 give "-
                            ' 2 left -".
                            If Query.NumRows(SQL) > 0 Then
                                SQL = "SELECT MIN(quantity) FROM menu_counters WHERE active = 'Y' AND id IN (SELECT counter_id FROM menu_item2counter WHERE item_id IN (SELECT item_id FROM menu_items WHERE menu_id = " & myReader.GetValue(0) & "))"
                                .Text += vbNewLine & "- " & Query.SelectInteger(SQL, 0) & " left -"
                                .Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
                            End If

                            If (myReader.GetString(7) = "Y") Then
                                .Text += vbNewLine & "- Unavailable -"
                                .Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
                            End If
                        End If
                        ' The colour comes from the color column appended to "btnColor", and the
                        ' menu_id is kept in the tag for the click handler.
                        .Visible = True
                        .ForeColor = Color.Black
                        .Tag = New ButtonTag("btnColor" & myReader.GetString(3), id, "", "")
                        .ForeColor = Color.Black

                        If myReader.GetString(4) = "O" Then ' option
                            .ForeColor = Color.White
                            .Tag = New ButtonTag("btnColorSapphire", id, "", "")
                            ' An option tile gets a quantity icon only when there is a current
                            ' cart line (lastUnique not 0) and cartOptions has a row for this
                            ' option_id on that line.
                            If lastUnique <> 0 Then
                                Dim dr() As DataRow = cartOptions.Select("optionID = " & myReader.GetValue(6) & " AND unique_id = " & lastUnique)
                                If dr.Length <> 0 Then
                                    ' qty_mod 0 and 1 both show the check icon, and 2 to 10 show
                                    ' the matching numbered icon. Any other value leaves the tile
                                    ' without a picture, because it was cleared at the top.
                                    Select Case dr(0).Item("qty_mod")
                                        Case 0
                                            .Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOptionCheck.png")
                                        Case 1
                                            .Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOptionCheck.png")
                                        Case 2
                                            .Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption2.png")
                                        Case 3
                                            .Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption3.png")
                                        Case 4
                                            .Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption4.png")
                                        Case 5
                                            .Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption5.png")
                                        Case 6
                                            .Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption6.png")
                                        Case 7
                                            .Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption7.png")
                                        Case 8
                                            .Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption8.png")
                                        Case 9
                                            .Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption9.png")
                                        Case 10
                                            .Image = Image.FromFile(frmLogin.Theme.themePath & "icons/iconOption10.png")
                                    End Select

                                    .ImageAlign = ContentAlignment.TopLeft
                                    .BackgroundImage.Tag = "Checked"
                                Else
                                    .Image = Nothing
                                End If
                            Else
                                .Image = Nothing
                            End If
                        ElseIf myReader.GetString(5) = "Y" Then
                            ' Non-option rows flagged with pos_image "Y" use the picture
                            ' i_<menu_id>.jpg under images/custom. That path is also stored in the
                            ' tag's bgCustomImage.
                            GetMenuImage(Application.StartupPath & "/images/custom/i_" & myReader.GetValue(0) & ".jpg", myReader.GetValue(0))
                            CType(.Tag, ButtonTag).bgCustomImage = Application.StartupPath & "/images/custom/i_" & myReader.GetValue(0) & ".jpg"
                        End If
                    End With
                End If
            End While

            ' The reader, command and connection are closed here only on the success path. The
            ' catch blocks dispose the connection themselves.
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()

        Catch ex As SqlClient.SqlException
            ' Database errors are shown to the user and logged without the query text. Any other
            ' exception is only logged, together with the SQL that was last built.
            Dim popup As frmDialog = New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & ex.Message)
            popup.Show()
            ErrorLog.AppEventLog(ex, "")
            myConn.Dispose()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, SQL)
            myConn.Dispose()
        End Try

        ' The theme is applied to the item panel whether or not loading succeeded.
        frmLogin.applyTheme(Me.pnlItems.Controls)
    End Sub

#End Region

End Class
