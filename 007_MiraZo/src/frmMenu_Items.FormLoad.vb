' Loads the menu item editor when the form opens. It first fills every lookup control from the
' database: price level labels, report categories, tax codes, inventory departments and types, and
' printer and KDS station names. When mItemID is non-zero it then reads the saved menu row and its
' menu_items row into the controls, and the sub_items code decides which panels show. The
' class-level SQL, myConn, myCommand and myReader are reused by each query in turn, and
' reportList, taxList, invDeptList and invTypeList keep the same Category objects as their combos.
' Lookups must load first because saved ids are matched back against them. Gift card items are
' handed to a separate form, which closes this one.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Partial Public Class frmMenu_Items
    Inherits System.Windows.Forms.Form

    '*****************************************************************
    '**  Name: frmMenu_Items_Load
    '**  Desc: Loads data needed to use the form
    '**
    '**  Parameters:
    '**      sender (object) - The object this sub was called from
    '**      e (EventArgs) - Any arguments passed to this sub
    '*****************************************************************
    Private Sub frmMenu_Items_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Time sets are loaded before anything else on the form.
        Call PopulateTimesets()

        '----------------------------------------
        'Fill Price Level info
        '----------------------------------------
        SQL = "SELECT level_id, level_name, auto_pricing, pricing_type FROM menu_price_levels"

        ' Each lookup block opens its own connection and closes it before the next block, so the
        ' shared myConn and myReader are never in use by two blocks at once.
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlClient.SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            'Populate price inputs
            Do While myReader.Read()
                ' The level_id picks which of the ten fixed label and textbox pairs receives the
                ' row, and ids outside 1 to 10 are skipped. The label shows level_name, the label
                ' Tag keeps pricing_type as a string, and the textbox Tag keeps auto_pricing as a
                ' Decimal. GetString and GetDecimal need non-NULL values in those columns.
                Select Case myReader.GetValue(0)
                    Case 1
                        lblPrice1.Text = myReader.GetString(1)
                        lblPrice1.Tag = myReader.GetString(3)
                        txtPrice1.Tag = myReader.GetDecimal(2)
                    Case 2
                        lblPrice2.Text = myReader.GetString(1)
                        lblPrice2.Tag = myReader.GetString(3)
                        txtPrice2.Tag = myReader.GetDecimal(2)
                    Case 3
                        lblPrice3.Text = myReader.GetString(1)
                        lblPrice3.Tag = myReader.GetString(3)
                        txtPrice3.Tag = myReader.GetDecimal(2)
                    Case 4
                        lblPrice4.Text = myReader.GetString(1)
                        lblPrice4.Tag = myReader.GetString(3)
                        txtPrice4.Tag = myReader.GetDecimal(2)
                    Case 5
                        lblPrice5.Text = myReader.GetString(1)
                        lblPrice5.Tag = myReader.GetString(3)
                        txtPrice5.Tag = myReader.GetDecimal(2)
                    Case 6
                        lblPrice6.Text = myReader.GetString(1)
                        lblPrice6.Tag = myReader.GetString(3)
                        txtPrice6.Tag = myReader.GetDecimal(2)
                    Case 7
                        lblPrice7.Text = myReader.GetString(1)
                        lblPrice7.Tag = myReader.GetString(3)
                        txtPrice7.Tag = myReader.GetDecimal(2)
                    Case 8
                        lblPrice8.Text = myReader.GetString(1)
                        lblPrice8.Tag = myReader.GetString(3)
                        txtPrice8.Tag = myReader.GetDecimal(2)
                    Case 9
                        lblPrice9.Text = myReader.GetString(1)
                        lblPrice9.Tag = myReader.GetString(3)
                        txtPrice9.Tag = myReader.GetDecimal(2)
                    Case 10
                        lblPrice10.Text = myReader.GetString(1)
                        lblPrice10.Tag = myReader.GetString(3)
                        txtPrice10.Tag = myReader.GetDecimal(2)
                End Select
            Loop

            ' The reader is closed before its connection, because a SqlDataReader holds the
            ' connection until it is closed.
            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch ex As SqlException
            ' The error dialog is shown modelessly with Show, so loading carries on and the
            ' affected control is left without entries.
            Dim frmDialog As New frmDialog("An error has occured with the database connection." + vbCrLf + _
                                           "Error: " + ex.Message)
            frmDialog.Show()
            myConn.Dispose()
        End Try

        '----------------------------------------
        'Fill Category Name
        '----------------------------------------
        SQL = "SELECT cat_name FROM menu_category WHERE cat_id = '" & mCatID & "'"
        ' Reads the name of the category the item is being edited under, looked up by mCatID.
        txtCat.Text = Query.SelectString(SQL, 0)

        ' This single id-0 entry goes first in the tax and report combos, and later in every
        ' printer and KDS combo, so index 0 and id 0 both mean no selection.
        Dim noneCat As New Category(0, "-- NONE --")
        txtTax.Items.Add(noneCat)
        txtReport.Items.Add(noneCat)

        '----------------------------------------
        'Fill Report Categories and Tax Info
        '----------------------------------------
        SQL = "SELECT category_id, category_name FROM menu_report_category ORDER BY category_name"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlClient.SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            'Populate categories
            Do While myReader.Read()
                ' Report categories come sorted by name. Each Category object goes into both the
                ' combo and reportList, so a saved id found in the list can set SelectedItem to
                ' the very object the combo holds.
                Dim cat As New Category(myReader.GetValue(0), myReader.GetString(1))
                txtReport.Items.Add(cat)
                reportList.Add(cat)
            Loop

            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch ex As SqlException
            Dim frmDialog As New frmDialog("An error has occured with the database connection." + vbCrLf + _
                              "Error: " + ex.Message)
            frmDialog.Show()
            myConn.Dispose()
        End Try

        '-----------------------------------------------
        'Fill Tax Codes
        '---------------------------------------------------------
        SQL = "SELECT taxcode_id, taxcode_name, taxrate FROM menu_taxcodes"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlClient.SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            'Create options
            Do While myReader.Read()
                ' The shown text joins the code name with its rate in parentheses. For example,
                ' name Food with rate 7.5 displays as Food(7.5). The id stays in the Category for
                ' matching against the saved taxable value.
                Dim cat As New Category(myReader.GetValue(0), myReader.GetString(1) + "(" & myReader.GetDecimal(2) & ")")
                txtTax.Items.Add(cat)
                taxList.Add(cat)
            Loop

            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch ex As SqlException
            Dim frmDialog As New frmDialog("An error has occured with the database connection." + vbCrLf + _
                                           "Error: " + ex.Message)
            frmDialog.Show()
            myConn.Dispose()
        End Try

        '----------------------------------------
        'Fill Inventory Departments
        '----------------------------------------
        SQL = "SELECT department_id, name FROM inventory_departments"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlClient.SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            'Populate departments
            Do While myReader.Read()
                ' Departments are kept in invDeptList so a linked inventory item's department_id
                ' can be matched back to the combo entry.
                Dim cat As New Category(myReader.GetValue(0), myReader.GetString(1))
                cmbInvDept.Items.Add(cat)
                invDeptList.Add(cat)
            Loop

            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch ex As SqlException
            Dim frmDialog As New frmDialog("An error has occured with the database connection." + vbCrLf + _
                              "Error: " + ex.Message)
            frmDialog.Show()
            myConn.Dispose()
        End Try

        '----------------------------------------
        'Fill Inventory Types
        '----------------------------------------
        SQL = "SELECT type_id, name FROM inventory_types"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlClient.SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            'Populate types
            Do While myReader.Read()
                ' Types are kept in invTypeList for the same id matching as departments.
                Dim cat As New Category(myReader.GetValue(0), myReader.GetString(1))
                cmbInvType.Items.Add(cat)

                invTypeList.Add(cat)
            Loop

            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch ex As SqlException
            Dim frmDialog As New frmDialog("An error has occured with the database connection." + vbCrLf + _
                              "Error: " + ex.Message)
            frmDialog.Show()
            myConn.Dispose()
        End Try

        'Get station name
        SQL = "SELECT station1, station2, station3, station4, station5, station6, station7, station8, station9, station10 FROM settings_pos"
        ' Station names come from columns station1 to station10 of settings_pos and are given ids
        ' 1 to 10. The extra Closest Bar entry uses id 99.
        Dim printer1 = New Category(1, Query.SelectString(SQL, 0))
        Dim printer2 = New Category(2, Query.SelectString(SQL, 1))
        Dim printer3 = New Category(3, Query.SelectString(SQL, 2))
        Dim printer4 = New Category(4, Query.SelectString(SQL, 3))
        Dim printer5 = New Category(5, Query.SelectString(SQL, 4))
        Dim printer6 = New Category(6, Query.SelectString(SQL, 5))
        Dim printer7 = New Category(7, Query.SelectString(SQL, 6))
        Dim printer8 = New Category(8, Query.SelectString(SQL, 7))
        Dim printer9 = New Category(9, Query.SelectString(SQL, 8))
        Dim printer10 = New Category(10, Query.SelectString(SQL, 9))
        Dim printerB = New Category(99, "Closest Bar")
        ' All three printer combos get the same entries in the same order. That makes the combo
        ' index equal the station number for 0 to 10, while Closest Bar sits at index 11. The
        ' saved-value code further down depends on this layout.
        With txtPrinter1
            .Items.Add(noneCat)
            .Items.Add(printer1)
            .Items.Add(printer2)
            .Items.Add(printer3)
            .Items.Add(printer4)
            .Items.Add(printer5)
            .Items.Add(printer6)
            .Items.Add(printer7)
            .Items.Add(printer8)
            .Items.Add(printer9)
            .Items.Add(printer10)
            .Items.Add(printerB)
        End With
        With txtPrinter2
            .Items.Add(noneCat)
            .Items.Add(printer1)
            .Items.Add(printer2)
            .Items.Add(printer3)
            .Items.Add(printer4)
            .Items.Add(printer5)
            .Items.Add(printer6)
            .Items.Add(printer7)
            .Items.Add(printer8)
            .Items.Add(printer9)
            .Items.Add(printer10)
            .Items.Add(printerB)
        End With
        With txtPrinter3
            .Items.Add(noneCat)
            .Items.Add(printer1)
            .Items.Add(printer2)
            .Items.Add(printer3)
            .Items.Add(printer4)
            .Items.Add(printer5)
            .Items.Add(printer6)
            .Items.Add(printer7)
            .Items.Add(printer8)
            .Items.Add(printer9)
            .Items.Add(printer10)
            .Items.Add(printerB)
        End With

        'Get KDS station name
        SQL = "SELECT kds_station1, kds_station2, kds_station3, kds_station4, kds_station5, kds_station6 FROM settings_pos"
        ' The six KDS stations get ids 1 to 6. With the none entry first, the index of each KDS
        ' combo equals the stored KDS number.
        Dim kds1 = New Category(1, Query.SelectString(SQL, 0))
        Dim kds2 = New Category(2, Query.SelectString(SQL, 1))
        Dim kds3 = New Category(3, Query.SelectString(SQL, 2))
        Dim kds4 = New Category(4, Query.SelectString(SQL, 3))
        Dim kds5 = New Category(5, Query.SelectString(SQL, 4))
        Dim kds6 = New Category(6, Query.SelectString(SQL, 5))
        ' Both KDS combos share the same entry objects and order, so one stored number means the
        ' same station in either.
        With txtKDS1
            .Items.Add(noneCat)
            .Items.Add(kds1)
            .Items.Add(kds2)
            .Items.Add(kds3)
            .Items.Add(kds4)
            .Items.Add(kds5)
            .Items.Add(kds6)
        End With
        With txtKDS2
            .Items.Add(noneCat)
            .Items.Add(kds1)
            .Items.Add(kds2)
            .Items.Add(kds3)
            .Items.Add(kds4)
            .Items.Add(kds5)
            .Items.Add(kds6)
        End With

        ' These defaults apply to new items and stay in place for any field that an existing
        ' item's saved data does not overwrite. Discount starts checked and is only cleared when
        ' the saved row says N.
        txtColor.SelectedIndex = 0
        txtReport.SelectedIndex = 0
        txtTax.SelectedIndex = 0
        txtPrinter1.SelectedIndex = 0
        txtPrinter2.SelectedIndex = 0
        txtPrinter3.SelectedIndex = 0
        txtKDS1.SelectedIndex = 0
        txtKDS2.SelectedIndex = 0
        chkDiscount.CheckState = CheckState.Checked

        '--------------------------------------------------------------------
        'If item selected is not a new item, repopulate values from database
        '--------------------------------------------------------------------
        If mItemID <> 0 Then
            ' A non-zero mItemID means an existing menu row is being edited. Every field below is
            ' read from this query by its column position, where 3 is sub_items, 4 to 9 and 13 to
            ' 15 are the service flags, 10 is set_order, 11 is unavailable and 12 is pos_image.
            SQL = "SELECT menu_name, menu_abb, color, sub_items, hasOnline, hasTakeout, hasDelivery, " & _
                  "hasDineIn, hasTable, hasBar, set_order, unavailable, pos_image, hasForHere, hasToGo, hasDriveThru " & _
                  "FROM menu_menus WHERE menu_id = '" & mItemID & "'"

            txtName.Text = Query.SelectString(SQL, 0)
            txtAbb.Text = Query.SelectString(SQL, 1)
            Dim color As String = Query.SelectString(SQL, 2)
            ' Each saved color name maps to a fixed position in txtColor, and both Gray and Brown
            ' map to index 1. An unrecognised name leaves the index 0 default.
            If color = "Blue" Then
                txtColor.SelectedIndex = 0
            ElseIf color = "Gray" Or color = "Brown" Then
                txtColor.SelectedIndex = 1
            ElseIf color = "Green" Then
                txtColor.SelectedIndex = 2
            ElseIf color = "Orange" Then
                txtColor.SelectedIndex = 3
            ElseIf color = "Pink" Then
                txtColor.SelectedIndex = 4
            ElseIf color = "Red" Then
                txtColor.SelectedIndex = 5
            ElseIf color = "Cardinal" Then
                txtColor.SelectedIndex = 6
            ElseIf color = "DarkOrange" Then
                txtColor.SelectedIndex = 7
            ElseIf color = "Everglade" Then
                txtColor.SelectedIndex = 8
            ElseIf color = "Lima" Then
                txtColor.SelectedIndex = 9
            ElseIf color = "PacificBlue" Then
                txtColor.SelectedIndex = 10
            ElseIf color = "PaleGreen" Then
                txtColor.SelectedIndex = 11
            ElseIf color = "Punch" Then
                txtColor.SelectedIndex = 12
            ElseIf color = "Purple" Then
                txtColor.SelectedIndex = 13
            ElseIf color = "Teal" Then
                txtColor.SelectedIndex = 14
            ElseIf color = "Yellow" Then
                txtColor.SelectedIndex = 15
            End If

            ' Only Y sets the box checked, and any other value, including an empty one, unchecks
            ' it.
            If Query.SelectString(SQL, 11) = "Y" Then
                chkUnavailable.CheckState = CheckState.Checked
            Else
                chkUnavailable.CheckState = CheckState.Unchecked
            End If

            ' The six service flags from Online to Bar each follow the same rule, so a non-Y value
            ' always clears the box.
            If Query.SelectString(SQL, 4) = "Y" Then
                chkOnline.CheckState = CheckState.Checked
            Else
                chkOnline.CheckState = CheckState.Unchecked
            End If

            If Query.SelectString(SQL, 5) = "Y" Then
                chkTakeout.CheckState = CheckState.Checked
            Else
                chkTakeout.CheckState = CheckState.Unchecked
            End If

            If Query.SelectString(SQL, 6) = "Y" Then
                chkDelivery.CheckState = CheckState.Checked
            Else
                chkDelivery.CheckState = CheckState.Unchecked
            End If

            If Query.SelectString(SQL, 7) = "Y" Then
                chkDineIn.CheckState = CheckState.Checked
            Else
                chkDineIn.CheckState = CheckState.Unchecked
            End If

            If Query.SelectString(SQL, 8) = "Y" Then
                chkTable.CheckState = CheckState.Checked
            Else
                chkTable.CheckState = CheckState.Unchecked
            End If

            If Query.SelectString(SQL, 9) = "Y" Then
                chkBar.CheckState = CheckState.Checked
            Else
                chkBar.CheckState = CheckState.Unchecked
            End If

            If Query.SelectString(SQL, 12) = "Y" Then
                ' When pos_image is Y, the button tag points to a custom image named after the
                ' item id under the application's start folder. For example, id 42 gives
                ' images/custom/i_42.jpg. The button is then re-themed so the image applies.
                btnImage.Tag =  New MELRATRA.ButtonTag( _
                    "", "", "", Application.StartupPath + "/images/custom/i_" & mItemID & ".jpg")
                frmLogin.applyButtonTheme(btnImage)
            End If

            ' Unlike the earlier service flags, the For Here, To Go and Drive Thru boxes are only
            ' ever set checked. A non-Y value leaves each box as the form started.
            If Query.SelectString(SQL, 13) = "Y" Then
                chkForHere.CheckState = CheckState.Checked
            End If

            If Query.SelectString(SQL, 14) = "Y" Then
                chkToGo.CheckState = CheckState.Checked
            End If

            If Query.SelectString(SQL, 15) = "Y" Then
                chkDriveThru.CheckState = CheckState.Checked
            End If

            ' set_order is read as an integer and shown as text in the position box.
            txtPos.Text = Query.SelectInteger(SQL, 10)

            'If item has subs, it is a parent. Populate parent info
            If Query.SelectString(SQL, 3) = "Y" Then

                'Retrieve first item
                SQL = "SELECT printer, printer2, taxable, item_price, barcode, kds1, kds2, isApp, isDrink, " & _
                      "discountable, allow_option FROM menu_items WHERE menu_id = '" & mItemID & "' AND active = 'Y'"

                'Populate into form
                If Query.SelectString(SQL, 7) = "Y" Then
                    ' For a parent item, the query reads the item's active menu_items row. Only
                    ' the App, Drink, Discount and Option flags are taken from it, and printers
                    ' and prices are not.
                    chkApp.CheckState = CheckState.Checked
                End If

                If Query.SelectString(SQL, 8) = "Y" Then
                    chkDrink.CheckState = CheckState.Checked
                End If

                ' The parent case is the only one that checks chkSubItems.
                chkSubItems.CheckState = CheckState.Checked

                ' Discountable works inversely to the default, so only an explicit N clears the
                ' box that starts checked.
                If Query.SelectString(SQL, 9) = "N" Then
                    chkDiscount.CheckState = CheckState.Unchecked
                End If

                ' allow_option N checks chkOptions, so a checked box corresponds to options being
                ' disallowed.
                If Query.SelectString(SQL, 10) = "N" Then
                    chkOptions.CheckState = CheckState.Checked
                End If

                ' A parent item shows the sub-item panel and hides the single-item and price-level
                ' panels.
                pnlPriceLevels.Visible = False
                pnlNoSub.Visible = False
                pnlSub.Visible = True
            ElseIf Query.SelectString(SQL, 3) = "S" Then
                pnlNoSub.Visible = False
                pnlSub.Visible = False
                pnlSpecial.Visible = True
                pnlPriceLevels.Visible = False
                chkSpecial.CheckState = CheckState.Checked
                ' For code S, the special items are loaded and the form shows the special panel.
                ' max_free and max_total from menu_specials fill the two option count boxes.
                PopulateSpecialItems()

                SQL = "SELECT max_free, max_total FROM menu_specials WHERE menu_id = '" & mItemID & "'"
                txtFreeOptions.Text = Query.SelectInteger(SQL, 0)
                txtTotalOptions.Text = Query.SelectInteger(SQL, 1)
            ElseIf Query.SelectString(SQL, 3) = "C" Then
                ' Code C marks an open item. All four panels are hidden, and chkOpenOption is
                ' cleared so the two open modes never both show as set.
                chkOpenItem.Checked = True
                pnlSub.Visible = False
                pnlSpecial.Visible = False
                pnlNoSub.Visible = False
                pnlPriceLevels.Visible = False
                chkOpenOption.Checked = False
            ElseIf Query.SelectString(SQL, 3) = "P" Then
                ' Code P is the reverse of C, with the open option checked and the open item
                ' cleared, and all panels hidden.
                chkOpenItem.Checked = False
                pnlSub.Visible = False
                pnlSpecial.Visible = False
                pnlNoSub.Visible = False
                pnlPriceLevels.Visible = False
                chkOpenOption.Checked = True
            Else 'If the item has no subs populate regular item
                ' Any other sub_items value is treated as a regular single item, showing the
                ' single-item and price-level panels.
                chkSubItems.CheckState = CheckState.Unchecked
                chkOpenOption.Checked = False
                chkOpenItem.Checked = False
                pnlNoSub.Visible = True
                pnlPriceLevels.Visible = True
                pnlSub.Visible = False

                ' Column positions used below are 0, 1 and 23 for the three printers, 2 for the
                ' tax code, 3 for the base price, 4 for the barcode, 5 and 6 for KDS, 7 to 10 for
                ' flags, 11 for item_id, 12 to 21 for price levels 1 to 10, and 22 for
                ' inventory_id.
                SQL = "SELECT printer, printer2, taxable, item_price, barcode, kds1, kds2, isApp, isDrink, " & _
                    "discountable, allow_option, item_id, price1, price2, price3, price4, price5, price6, " & _
                    "price7, price8, price9, price10, inventory_id, printer3 FROM menu_items WHERE " & _
                    "menu_id = '" & mItemID & "' AND active = 'Y'"

                ' The item_id is kept for the counter lookup further down, since SQL is reassigned
                ' before then.
                Dim itemId As Integer = Query.SelectInteger(SQL, 11)

                'Populate into form
                If Query.SelectInteger(SQL, 0) = "99" Then
                    txtPrinter1.SelectedIndex = 11
                Else
                    txtPrinter1.SelectedIndex = Query.SelectInteger(SQL, 0)
                End If
                If Query.SelectInteger(SQL, 1) = "99" Then
                    txtPrinter2.SelectedIndex = 11
                Else
                    txtPrinter2.SelectedIndex = Query.SelectInteger(SQL, 1)
                End If
                If Query.SelectInteger(SQL, 23) = "99" Then
                    txtPrinter3.SelectedIndex = 11
                Else
                    txtPrinter3.SelectedIndex = Query.SelectInteger(SQL, 23)
                End If

                ' The ten saved price levels fill the text boxes that sit beside the level labels
                ' filled from menu_price_levels.
                txtPrice1.Text = Query.SelectDecimal(SQL, 12)
                txtPrice2.Text = Query.SelectDecimal(SQL, 13)
                txtPrice3.Text = Query.SelectDecimal(SQL, 14)
                txtPrice4.Text = Query.SelectDecimal(SQL, 15)
                txtPrice5.Text = Query.SelectDecimal(SQL, 16)
                txtPrice6.Text = Query.SelectDecimal(SQL, 17)
                txtPrice7.Text = Query.SelectDecimal(SQL, 18)
                txtPrice8.Text = Query.SelectDecimal(SQL, 19)
                txtPrice9.Text = Query.SelectDecimal(SQL, 20)
                txtPrice10.Text = Query.SelectDecimal(SQL, 21)

                ' The stored KDS numbers 0 to 6 are used directly as indexes, with 0 selecting
                ' none.
                txtKDS1.SelectedIndex = Query.SelectInteger(SQL, 5)
                txtKDS2.SelectedIndex = Query.SelectInteger(SQL, 6)

                ' The taxable column holds a tax code id. The loop selects the matching Category
                ' object in txtTax, and if no code matches the none entry stays selected.
                For Each taxCode As Category In taxList
                    If Query.SelectInteger(SQL, 2) = taxCode._CatID Then
                        txtTax.SelectedItem = taxCode
                    End If
                Next


                txtBarcode.Text = Query.SelectString(SQL, 4)
                ' item_price fills the single base price box, separate from the ten level prices.
                txtPrice.Text = Query.SelectDecimal(SQL, 3)
                If Query.SelectString(SQL, 7) = "Y" Then
                    chkApp.CheckState = CheckState.Checked
                End If

                If Query.SelectString(SQL, 8) = "Y" Then
                    chkDrink.CheckState = CheckState.Checked
                End If

                If Query.SelectString(SQL, 9) = "N" Then
                    chkDiscount.CheckState = CheckState.Unchecked
                End If

                If Query.SelectString(SQL, 10) = "N" Then
                    chkOptions.CheckState = CheckState.Checked
                End If

                ' A non-zero inventory_id links the item to stock. The id is kept in
                ' inventory_item and used to read the linked inventory record.
                If Query.SelectInteger(SQL, 22) <> 0 Then
                    inventory_item = Query.SelectInteger(SQL, 22)
                    chkInventory.CheckState = CheckState.Checked
                    SQL = "SELECT item_name, stock_num, type_id, department_id, unit_type, unit_id, cost " & _
                          "FROM inventory_items WHERE item_id = " & inventory_item
                    txtInvName.Text = Query.SelectString(SQL, 0)
                    txtInvStock.Text = Query.SelectString(SQL, 1)
                    txtInvCost.Text = Query.SelectDecimal(SQL, 6)

                    ' Department and type are chosen by matching their stored ids against the
                    ' lists kept at load time, just as the tax code is.
                    For Each invDept As Category In invDeptList
                        If Query.SelectInteger(SQL, 3) = invDept._CatID Then
                            cmbInvDept.SelectedItem = invDept
                        End If
                    Next

                    For Each invType As Category In invTypeList
                        If Query.SelectInteger(SQL, 2) = invType._CatID Then
                            cmbInvType.SelectedItem = invType
                        End If
                    Next


                    ' The unit type letter maps to a combo position, with L giving 0, D giving 1
                    ' and Q giving 2, and any other letter leaves the selection alone. The combo
                    ' is then locked so a linked item's unit type cannot be changed here.
                    Dim unitTypeChar As String = Query.SelectString(SQL, 4)
                    If unitTypeChar = "L" Then
                        cmbInvUnitType.SelectedIndex = 0
                    ElseIf unitTypeChar = "D" Then
                        cmbInvUnitType.SelectedIndex = 1
                    ElseIf unitTypeChar = "Q" Then
                        cmbInvUnitType.SelectedIndex = 2
                    End If
                    cmbInvUnitType.Enabled = false
                    grpInventory.Visible = true
                End If

                ' Counters are keyed by the menu_items item_id read earlier. A counter id of 0 is
                ' treated as no counter, so the box and quantity stay at their defaults.
                SQL = "SELECT id, quantity FROM menu_counters WHERE item_id = " & itemId
                Dim counterId As Integer = Query.SelectInteger(SQL, 0)
                If counterId <> 0 Then
                    chkCounter.CheckState = CheckState.Checked
                    txtCounter.Text = Query.SelectInteger(SQL, 1)
                End If
            End If

            ' These reads run for every existing item whatever its sub_items code. They look at
            ' menu_items by menu_id with no active filter.
            SQL = "SELECT report_category, item_desc FROM menu_items WHERE menu_id = '" & mItemID & "'"

            ' The report category id is matched against reportList, and if nothing matches the
            ' none entry selected earlier stays.
            For Each reportCode As Category In reportList
                If Query.SelectInteger(SQL, 0) = reportCode._CatID Then
                    txtReport.SelectedItem = reportCode
                End If
            Next

            txtDesc.Text = Query.SelectString(SQL, 1)

            SQL = "SELECT item_desc, qty, unit FROM menu_items WHERE menu_id = '" & mItemID & "'"

            ' The description is set a second time from this query, and this value is the one that
            ' remains.
            txtDesc.Text = Query.SelectString(SQL, 0)

            ' Only Y in the qty column checks the quantity box.
            If Query.SelectString(SQL, 1) = "Y" Then
                chkQty.CheckState = CheckState.Checked
            End If

            ' The reference item tied to this sold item is stored in mItemRef before the reference
            ' items are populated.
            SQL = "SELECT item_ref FROM menu_item_ref WHERE item_sold = '" & mItemID & "'"
            mItemRef = Query.SelectInteger(SQL, 0)

        Else 'New item, set defaults
            ' A new item starts available for every service type.
            chkOnline.CheckState = CheckState.Checked
            chkTakeout.CheckState = CheckState.Checked
            chkDelivery.CheckState = CheckState.Checked
            chkDineIn.CheckState = CheckState.Checked
            chkTable.CheckState = CheckState.Checked
            chkBar.CheckState = CheckState.Checked
        End If

        ' Reference items are loaded for both new and existing items, after mItemRef has been
        ' read.
        Call PopulateReferenceItems()

        '--------------------------------------------
        ' Special Handling for Gift Cards
        '--------------------------------------------
        SQL = "SELECT item_type FROM menu_items WHERE menu_id = " & mItemID
        ' An item of type G is edited in the gift card form instead. That form is shown modally
        ' with the same item, slot and category, and it is disposed even if it throws. This form
        ' then returns OK and closes.
        If Query.SelectString(SQL, 0) = "G" Then
            Dim frmGiftMenu As New frmMenu_Items_Giftcard(mItemID, mSlot, mCatID)
            Try
                frmGiftMenu.ShowDialog()
            Finally
                frmGiftMenu.Dispose()
            End Try
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If

        ' The name box receives focus once loading has finished.
        txtName.Focus()
    End Sub

End Class
