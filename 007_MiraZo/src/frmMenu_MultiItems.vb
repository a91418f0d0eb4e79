Imports System.Data.SqlClient
Imports Microsoft.SqlServer
Imports System.Environment

Public Class frmMenu_MultiItems
    ''' <summary>
    ''' Every connection and the Query helper in this form are built from this one string, so all
    ''' reads and writes go to the same database.
    ''' </summary>
    Dim myConnString As String = MELRATRA.Security.returnConnStr("")
    ''' <summary>
    ''' The connection created here is replaced by a new SqlConnection at the start of every reader
    ''' block. Each lookup therefore opens, reads and disposes its own connection rather than
    ''' holding one for the life of the form.
    ''' </summary>
    Dim myConn As New SqlConnection(myConnString)
    ''' <summary>
    ''' myCommand and myReader are shared fields that every reader block reassigns. Each block
    ''' closes its reader before the next block starts, so only one reader is open at a time.
    ''' </summary>
    Dim myCommand As SqlCommand
    Dim myReader As SqlDataReader

    ''' <summary>
    ''' SQL is a single field shared by every method. Event handlers raised in the middle of a
    ''' method, such as the category change that PopulateCategory triggers, overwrite it. Each block
    ''' therefore assigns SQL just before running it, and new code must keep that order.
    ''' </summary>
    Dim SQL As String
    ''' <summary>
    ''' The helper runs single-value reads, where the second argument picks the result column, and
    ''' write statements through NonQuery. Every bulk update handler uses it except the price
    ''' update, which opens its own connection.
    ''' </summary>
    Dim Query As New MELRATRA.Query(myConnString)

    ''' <summary>
    ''' Builds the form, then styles it through frmLogin, which supplies both the background and the
    ''' control theme.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Theming runs after InitializeComponent because it walks Me.Controls, which is only
        ' filled there.
        My.Forms.frmLogin.setFormBackground(Me, False)
        My.Forms.frmLogin.applyTheme(Me.Controls)
    End Sub

    ''' <summary>
    ''' Every list is filled before any default is chosen, because setting SelectedIndex on a combo
    ''' with no entries throws. The order is: item type with categories and items, then the four set
    ''' lists, then report categories, tax codes, printers, KDS stations and timesets, and finally
    ''' the default selections.
    ''' </summary>
    Private Sub frmMenu_MultiItems_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Setting index 0 raises cmbType_SelectedIndexChanged, which already runs
        ' PopulateCategory. That call selects the "All" entry, which in turn loads the items. So
        ' the two calls below repeat work that has already happened by this point.
        cmbType.SelectedIndex = 0
        PopulateCategory()
        PopulateItems(0)
        ' PopulateSets is called only here. It never clears its lists, so a second call would show
        ' each set twice.
        PopulateSets()

        ' One "-- NONE --" entry with ID 0 is shared by the report, tax, printer, KDS and timeset
        ' lists. When it is selected, its update handler writes 0 to the matching column.
        Dim TempCat As Category

        'Populate Menu Report Cats
        TempCat = New Category(0, "-- NONE --")
        ' The none entry goes into txtTax here, before any tax code is read. It therefore stays at
        ' index 0 even though the tax query runs further down.
        txtTax.Items.Add(TempCat)
        txtReport.Items.Add(TempCat)
        ' Report categories are listed by name. If this query fails, txtReport still holds the
        ' none entry, so the index 0 selection at the end of Load still works.
        SQL = "SELECT category_id, category_name FROM menu_report_category ORDER BY category_name"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read
                ' GetValue(0) passes the ID as read from the column, while GetString(1) needs a
                ' non-NULL name. Only SqlException is caught below, so any other exception raised
                ' while reading leaves Load.
                Dim ReportCat As New Category(myReader.GetValue(0), myReader.GetString(1))
                txtReport.Items.Add(ReportCat)
            End While
            ' The reader is closed before the connection is closed and disposed. A SqlException
            ' raised earlier skips these lines, and the catch disposes the connection instead.
            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch myerror As SqlException
            ' Show is non-modal, so Load carries on with the next list. A failed lookup only
            ' leaves that combo with fewer entries.
            Dim dialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & myerror.Message)
            dialog.Show()
            ' The catch disposes the connection too, so a SqlException after Open does not leave
            ' it open.
            myConn.Dispose()
        End Try

        'Populate Taxcodes
        SQL = "SELECT taxcode_id, taxcode_name + ' (' + CONVERT(VARCHAR(255), taxrate) + ')' AS tax FROM menu_taxcodes"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read
                Dim TaxCat As New Category(myReader.GetValue(0), myReader.GetString(1))
                txtTax.Items.Add(TaxCat)
            End While
            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch myerror As SqlException
            Dim dialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & myerror.Message)
            dialog.Show()
            myConn.Dispose()
        End Try

        'Populate Printers
        SQL = "SELECT station1, station2, station3, station4, station5, station6, station7, station8, station9, station10 FROM settings_pos"
        ' The same SQL is passed for each station, and only the column index changes. The ID given
        ' to each Category is always that index plus one.
        Dim tempprinter1 As New Category(1, Query.SelectString(SQL, 0))
        Dim tempprinter2 As New Category(2, Query.SelectString(SQL, 1))
        Dim tempprinter3 As New Category(3, Query.SelectString(SQL, 2))
        Dim tempprinter4 As New Category(4, Query.SelectString(SQL, 3))
        Dim tempprinter5 As New Category(5, Query.SelectString(SQL, 4))
        Dim tempprinter6 As New Category(6, Query.SelectString(SQL, 5))
        Dim tempprinter7 As New Category(7, Query.SelectString(SQL, 6))
        Dim tempprinter8 As New Category(8, Query.SelectString(SQL, 7))
        Dim tempprinter9 As New Category(9, Query.SelectString(SQL, 8))
        Dim tempprinter10 As New Category(10, Query.SelectString(SQL, 9))
        ' 99 is the ID written to the printer columns when "Closest Bar" is chosen. It sits
        ' outside the 1–10 station range.
        Dim tempprinter11 As New Category(99, "Closest Bar")
        ' All three printer lists hold the same entries in the same order. Index 0 is "-- NONE --"
        ' (ID 0), indexes 1–10 are stations and index 11 is ID 99.
        With txtPrinter1
            ' TempCat goes first so that none sits at index 0, matching the default selection made
            ' at the end of Load.
            .Items.Add(TempCat)
            .Items.Add(tempprinter1)
            .Items.Add(tempprinter2)
            .Items.Add(tempprinter3)
            .Items.Add(tempprinter4)
            .Items.Add(tempprinter5)
            .Items.Add(tempprinter6)
            .Items.Add(tempprinter7)
            .Items.Add(tempprinter8)
            .Items.Add(tempprinter9)
            .Items.Add(tempprinter10)
            .Items.Add(tempprinter11)
        End With
        With txtPrinter2
            .Items.Add(TempCat)
            .Items.Add(tempprinter1)
            .Items.Add(tempprinter2)
            .Items.Add(tempprinter3)
            .Items.Add(tempprinter4)
            .Items.Add(tempprinter5)
            .Items.Add(tempprinter6)
            .Items.Add(tempprinter7)
            .Items.Add(tempprinter8)
            .Items.Add(tempprinter9)
            .Items.Add(tempprinter10)
            .Items.Add(tempprinter11)
        End With
        With txtPrinter3
            .Items.Add(TempCat)
            .Items.Add(tempprinter1)
            .Items.Add(tempprinter2)
            .Items.Add(tempprinter3)
            .Items.Add(tempprinter4)
            .Items.Add(tempprinter5)
            .Items.Add(tempprinter6)
            .Items.Add(tempprinter7)
            .Items.Add(tempprinter8)
            .Items.Add(tempprinter9)
            .Items.Add(tempprinter10)
            .Items.Add(tempprinter11)
        End With

        'Populate KDS stations
        SQL = "SELECT kds_station1, kds_station2, kds_station3, kds_station4, kds_station5, kds_station6 FROM settings_pos"
        Dim tempKDS1 As New Category(1, Query.SelectString(SQL, 0))
        Dim tempKDS2 As New Category(2, Query.SelectString(SQL, 1))
        Dim tempKDS3 As New Category(3, Query.SelectString(SQL, 2))
        Dim tempKDS4 As New Category(4, Query.SelectString(SQL, 3))
        Dim tempKDS5 As New Category(5, Query.SelectString(SQL, 4))
        Dim tempKDS6 As New Category(6, Query.SelectString(SQL, 5))
        ' Both KDS lists receive the none entry first and then the same six stations, so index 0
        ' is none in each.
        With txtKDS1
            .Items.Add(TempCat)
            .Items.Add(tempKDS1)
            .Items.Add(tempKDS2)
            .Items.Add(tempKDS3)
            .Items.Add(tempKDS4)
            .Items.Add(tempKDS5)
            .Items.Add(tempKDS6)
        End With
        With txtKDS2
            .Items.Add(TempCat)
            .Items.Add(tempKDS1)
            .Items.Add(tempKDS2)
            .Items.Add(tempKDS3)
            .Items.Add(tempKDS4)
            .Items.Add(tempKDS5)
            .Items.Add(tempKDS6)
        End With

        'Populate Timesets
        cmbTimeset.Items.Add(TempCat)
        ' Timesets are listed by name. The value later stored for a menu is the timeset_id carried
        ' by the selected entry.
        SQL = "SELECT timeset_id, timeset_name FROM menu_timesets ORDER BY timeset_name"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read
                ' Each row gets its own Category, so the combo holds one distinct entry per
                ' timeset.
                Dim TimesetCat As New Category(myReader.GetValue(0), myReader.GetString(1))
                cmbTimeset.Items.Add(TimesetCat)
            End While
            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch myerror As SqlException
            Dim dialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & myerror.Message)
            dialog.Show()
            myConn.Dispose()
        End Try

        ' Index 0 of txtColor is "Blue" from the designer list, not a none entry. Colour therefore
        ' defaults to a real value.
        txtColor.SelectedIndex = 0
        ' Each of these lists starts with a none entry added earlier in Load, so index 0 exists
        ' even when the list's own query failed.
        txtReport.SelectedIndex = 0
        txtTax.SelectedIndex = 0
        txtPrinter1.SelectedIndex = 0
        txtPrinter2.SelectedIndex = 0
        txtPrinter3.SelectedIndex = 0
        cmbTimeset.SelectedIndex = 0
        ' The availability lists are ordered "No", "Yes", so index 1 defaults every channel to
        ' Yes.
        hasDineIn.SelectedIndex = 1
        hasTakeout.SelectedIndex = 1
        hasDelivery.SelectedIndex = 1
        hasBar.SelectedIndex = 1
        hasTable.SelectedIndex = 1
        hasOnline.SelectedIndex = 1
        txtKDS1.SelectedIndex = 0
        txtKDS2.SelectedIndex = 0
        ' Option and type set lists have no none entry and may be empty, so they are only
        ' preselected when rows exist. Counter, recommended, discount and item type lists get no
        ' default selection here.
        If txtSetOption.Items.Count > 0 Then txtSetOption.SelectedIndex = 0
        If txtSetType.Items.Count > 0 Then txtSetType.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Rebuilds cmbCategory for the type shown in cmbType. It puts an ID 0 "All" entry first, adds
    ''' rows from the matching table, then selects that first entry so the item list follows the
    ''' change.
    ''' </summary>
    Private Sub PopulateCategory()
        ' Clearing first keeps entries from the previous type out of the rebuilt list.
        cmbCategory.Items.Clear()
        Dim TempCat As Category

        ' Index 0 is "Menu Categories" and anything else is "Inventory Departments". The ID read
        ' back in PopulateItems is filtered against a different table for each.
        If cmbType.SelectedIndex = 0 Then
            ' ID 0 is the value PopulateItems treats as no filter, so this entry shows every
            ' active item.
            TempCat = New Category(0, "All Categories")
            cmbCategory.Items.Add(TempCat)
            SQL = "SELECT cat_id, cat_name FROM menu_category ORDER BY cat_name"
            Try
                myConn = New SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myReader = myCommand.ExecuteReader()
                While myReader.Read
                    ' TempCat is reused as a variable, but each New builds a separate entry, so
                    ' the list holds one object per category row.
                    TempCat = New Category(myReader.GetValue(0), myReader.GetString(1))
                    cmbCategory.Items.Add(TempCat)
                End While
                myReader.Close()
                myConn.Close()
                myConn.Dispose()
            Catch myerror As SqlException
                Dim dialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & myerror.Message)
                dialog.Show()
                myConn.Dispose()
            End Try
            ' This raises cmbCategory_SelectedIndexChanged, which reloads items for ID 0.
            ' Switching type therefore always shows all items of the new type.
            cmbCategory.SelectedIndex = 0

        Else
            TempCat = New Category(0, "All Departments")
            cmbCategory.Items.Add(TempCat)
            ' Departments are identified by department_id. PopulateItems matches that ID against
            ' inventory_items.department_id.
            SQL = "SELECT department_id, name FROM inventory_departments ORDER BY name"
            Try
                myConn = New SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myReader = myCommand.ExecuteReader()
                While myReader.Read
                    TempCat = New Category(myReader.GetValue(0), myReader.GetString(1))
                    cmbCategory.Items.Add(TempCat)
                End While
                myReader.Close()
                myConn.Close()
                myConn.Dispose()
            Catch myerror As SqlException
                Dim dialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & myerror.Message)
                dialog.Show()
                myConn.Dispose()
            End Try
            ' As in the category branch, selecting the "All Departments" entry raises the category
            ' change and reloads every item of the new type.
            cmbCategory.SelectedIndex = 0


        End If


    End Sub

    ''' <summary>
    ''' catID 0 means no filter. Any other value limits items by menu_menus.cat_id for categories,
    ''' or by inventory_items.department_id for departments, matched through inventory_id. Only
    ''' active = 'Y' rows are listed, and item_id 0 is excluded.
    ''' </summary>
    Private Sub PopulateItems(ByVal catID As Integer)
        ' Clearing the list drops all check marks, so changing category or type un-checks
        ' everything.
        lbxItems.Items.Clear()
        ' CatCheck stays empty when catID is 0, which leaves the item query unfiltered.
        Dim CatCheck As String = ""

        ' The branch reads cmbType again, so catID is interpreted by the type selected now.
        ' PopulateCategory fills cmbCategory using the same test, which keeps the ID and the
        ' filter table in step.
        If cmbType.SelectedIndex = 0 Then
            ' For catID 5 this produces "AND menu_id IN (SELECT menu_id FROM menu_menus WHERE
            ' cat_id = '5')", so items are matched to a category through their menu row.
            If catID <> 0 Then CatCheck = "AND menu_id IN (SELECT menu_id FROM menu_menus WHERE cat_id = '" & catID & "')"
        Else
            ' Here the link runs from menu_items.inventory_id to inventory_items.item_id. An item
            ' whose inventory_id matches no inventory row never appears under a department.
            If catID <> 0 Then CatCheck = "AND inventory_id IN (SELECT item_id FROM inventory_items WHERE department_id = '" & catID & "')"
        End If

        ' With catID 0 the statement reduces to active items with a non-zero item_id, ordered by
        ' name. With a filter, CatCheck sits between the item_id test and the active test.
        SQL = "SELECT item_id, item_name, item_price FROM menu_items WHERE item_id <> 0 " & CatCheck & " AND active = 'Y' ORDER BY item_name"
        Dim TempCat As Category
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read
                ' The entry ID is item_id, which every update handler reads back as _CatID. The
                ' text shows the price in the current culture's currency format, e.g. "Burger
                ' ($9.50)". GetDecimal needs a non-NULL decimal or money value.
                TempCat = New Category(myReader.GetValue(0), myReader.GetString(1) & " (" & Format(myReader.GetDecimal(2), "c") & ")")
                lbxItems.Items.Add(TempCat)
            End While
            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch myerror As SqlException
            Dim dialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & myerror.Message)
            dialog.Show()
            myConn.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Fills the option, type, recommended and counter lists in four separate reader blocks. No
    ''' list is cleared and none gets a none entry, so an empty table leaves its list empty and with
    ''' no selection.
    ''' </summary>
    Private Sub PopulateSets()
        'Option Sets
        SQL = "SELECT optionset_id, optionset_name FROM menu_optionsets WHERE type = 'O' ORDER BY optionset_name"
        Dim TempCat As Category
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read
                TempCat = New Category(myReader.GetValue(0), myReader.GetString(1))
                txtSetOption.Items.Add(TempCat)
            End While
            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch myerror As SqlException
            Dim dialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & myerror.Message)
            dialog.Show()
            myConn.Dispose()
        End Try

        'Type Sets
        SQL = "SELECT optionset_id, optionset_name FROM menu_optionsets WHERE type = 'S' OR type = 'W' ORDER BY optionset_name"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read
                TempCat = New Category(myReader.GetValue(0), myReader.GetString(1))
                txtSetType.Items.Add(TempCat)
            End While
            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch myerror As SqlException
            Dim dialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & myerror.Message)
            dialog.Show()
            myConn.Dispose()
        End Try

        'Recommended Item Sets
        SQL = "SELECT set_id, set_name FROM menu_recommended_set ORDER BY set_name"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read
                TempCat = New Category(myReader.GetValue(0), myReader.GetString(1))
                txtSetRecommended.Items.Add(TempCat)
            End While
            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch myerror As SqlException
            Dim dialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & myerror.Message)
            dialog.Show()
            myConn.Dispose()
        End Try

        'Counter Sets
        SQL = "SELECT id, counter_name FROM menu_counters ORDER BY counter_name"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read
                TempCat = New Category(myReader.GetValue(0), myReader.GetString(1))
                txtSetCounter.Items.Add(TempCat)
            End While
            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch myerror As SqlException
            Dim dialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & myerror.Message)
            dialog.Show()
            myConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Checks every row currently listed. After a category or type change, that is only the
    ''' filtered items.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim x As Integer

        ' SetItemChecked raises ItemCheck once per row. For x runs zero times on an empty list.
        For x = 0 To lbxItems.Items.Count - 1
            lbxItems.SetItemChecked(x, True)
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every listed row. Like Button2, it acts only on the current list.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim x As Integer

        For x = 0 To lbxItems.Items.Count - 1
            lbxItems.SetItemChecked(x, False)
        Next
    End Sub

    ''' <summary>
    ''' Raised both when the user picks a category and when PopulateCategory selects the "All"
    ''' entry, so the item list is reloaded after every category rebuild.
    ''' </summary>
    Private Sub cmbCategory_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbCategory.SelectedIndexChanged
        ' Every entry in cmbCategory is a Category, so this cast holds once an entry is selected.
        PopulateItems(CType(cmbCategory.SelectedItem, Category)._CatID)
    End Sub

    ''' <summary>
    ''' Each button writes its change to the database as soon as it is confirmed, so closing the
    ''' form leaves nothing pending.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets item_price on every checked item to the typed value, after validation and a
    ''' confirmation.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        ' Empty, non-numeric and negative prices are refused. Zero is accepted.
        If txtPrice.Text = "" Then
            Using dialog As New frmDialog("You must enter a price.")
                dialog.ShowDialog()
            End Using
        ElseIf Not IsNumeric(txtPrice.Text) Then
            Using dialog As New frmDialog("You must enter a price.")
                dialog.ShowDialog()
            End Using
        ElseIf CDbl(txtPrice.Text) < 0 Then
            Using dialog As New frmDialog("You must enter a positive price.")
                dialog.ShowDialog()
            End Using
        Else
            ' Cancelling here leaves every item unchanged.
            Using confirm As New frmConfirm("This will change all checked items to $" & txtPrice.Text & "." & vbCrLf & "Continue?", False, "", "")
                ' The confirmation text always shows a dollar sign followed by the raw typed text,
                ' whatever currency format the item list uses.
                If confirm.ShowDialog() <> DialogResult.Yes Then
                    Exit Sub
                End If
            End Using

            Dim Cat As Category
            ' The price update binds its values as parameters, and each item in the loop gets a
            ' fresh command with its own pair.
            SQL = "UPDATE menu_items SET item_price = @price WHERE item_id = @itemID"
            Try
                ' One connection serves the whole loop with no transaction. If a statement fails,
                ' rows already updated stay changed and the remaining items are skipped.
                Using priceConn As New SqlConnection(myConnString)
                    priceConn.Open()
                    ' Each checked entry is cast to Category to get its item_id. With nothing
                    ' checked the loop does no work, yet "Update complete." is still shown.
                    For Each Cat In lbxItems.CheckedItems
                        Using priceCommand As New SqlCommand(SQL, priceConn)
                            ' The value is passed as the raw text, so SQL Server converts it to
                            ' the item_price type.
                            priceCommand.Parameters.AddWithValue("@price", txtPrice.Text)
                            priceCommand.Parameters.AddWithValue("@itemID", Cat._CatID)
                            priceCommand.ExecuteNonQuery()
                        End Using
                    Next
                End Using
            Catch myerror As SqlException
                ' Exit Sub skips the completion message, so after a failure only the error dialog
                ' appears.
                Dim dialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & myerror.Message)
                dialog.Show()
                Exit Sub
            End Try
            ' The list is not reloaded, so prices shown in lbxItems keep their old amounts until
            ' the type or category changes.
            Using dialog As New frmDialog("Update complete.")
                dialog.ShowDialog()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Writes the selected colour to the menu row of every checked item. txtColor is preselected in
    ''' Load, so there is always a value to write.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Using confirm As New frmConfirm("This will change all checked items to the selected color." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            ' Colour lives on menu_menus, not menu_items, so it is reached through the item's
            ' menu_id. Every item sharing that menu_id changes with it.
            SQL = "SELECT menu_id FROM menu_items WHERE item_id = '" & Cat._CatID & "'"
            ' If two checked items share menu_id 4, menu 4 is updated once for each of them with
            ' the same colour. The end result is the same.
            Dim tempID As Integer = Query.SelectInteger(SQL, 0)

            ' SelectedItem here is one of the designer strings "Blue" to "Red", stored as text.
            SQL = "UPDATE menu_menus SET color = '" & txtColor.SelectedItem & "' WHERE menu_id = '" & tempID & "'"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Writes the report category ID chosen in txtReport to each checked item. txtReport always has
    ''' a selection, because Load selects its none entry.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        Using confirm As New frmConfirm("This will change all checked items to the selected report category." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            ' report_category stores the report category ID, or 0 for "-- NONE --".
            SQL = "UPDATE menu_items SET report_category = '" & CType(txtReport.SelectedItem, Category)._CatID & "' WHERE item_id = '" & Cat._CatID & "'"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Replaces the timeset of each checked item's menu with the one chosen in cmbTimeset, which
    ''' Load preselects on none.
    ''' </summary>
    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        Using confirm As New frmConfirm("This will change all checked items to the selected timeset." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            ' Timesets belong to the menu row, reached through the item's menu_id.
            SQL = "SELECT menu_id FROM menu_items WHERE item_id = '" & Cat._CatID & "'"
            ' If two checked items belong to the same menu, the delete and insert run twice for
            ' it. The second delete removes the first insert, so the menu still ends with one row.
            Dim tempID As Integer = Query.SelectInteger(SQL, 0)

            ' The delete must run before the insert so each menu ends with exactly one timeset
            ' row. Reversed, it would remove the new row. Choosing "-- NONE --" inserts a row with
            ' timeset_id 0 rather than leaving none.
            SQL = "DELETE FROM menu_menu2timeset WHERE menu_id = '" & tempID & "'"
            Query.NonQuery(SQL)
            SQL = "INSERT INTO menu_menu2timeset (menu_id, timeset_id) VALUES ('" & tempID & "','" & CType(cmbTimeset.SelectedItem, Category)._CatID & "')"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Writes the chosen tax code to each checked item. The list is preselected on the none entry
    ''' in Load, so untouched it writes 0.
    ''' </summary>
    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        Using confirm As New frmConfirm("This will change all checked items to the selected taxcode." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            ' taxable holds the taxcode_id from the combo, or 0 for "-- NONE --".
            SQL = "UPDATE menu_items SET taxable = '" & CType(txtTax.SelectedItem, Category)._CatID & "' WHERE item_id = '" & Cat._CatID & "'"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Sets the first printer column of each checked item from txtPrinter1.
    ''' </summary>
    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        Using confirm As New frmConfirm("This will change all checked items to the selected printer." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            ' printer stores the station ID: 1–10, 99 for "Closest Bar", or 0 for none. printer2
            ' and printer3 below use the same values.
            SQL = "UPDATE menu_items SET printer = '" & CType(txtPrinter1.SelectedItem, Category)._CatID & "' WHERE item_id = '" & Cat._CatID & "'"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Sets printer2 from txtPrinter2, in the same way Button9 sets printer.
    ''' </summary>
    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        Using confirm As New frmConfirm("This will change all checked items to the selected printer." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            SQL = "UPDATE menu_items SET printer2 = '" & CType(txtPrinter2.SelectedItem, Category)._CatID & "' WHERE item_id = '" & Cat._CatID & "'"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' The flag is worked out inside the loop from the same combo each time, so every checked
    ''' item's menu receives the same value.
    ''' </summary>
    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles Button11.Click
        Using confirm As New frmConfirm("This will change all checked items to the selected Dine In availability." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        Dim tempID As Integer
        Dim tempAvail As String
        For Each Cat In lbxItems.CheckedItems
            ' Availability flags live on menu_menus, so items sharing a menu_id change together.
            SQL = "SELECT menu_id FROM menu_items WHERE item_id = '" & Cat._CatID & "'"
            tempID = Query.SelectInteger(SQL, 0)

            ' Index 0 is "No" and gives 'N'. Any other index gives 'Y'. The other channel handlers
            ' follow the same rule.
            If hasDineIn.SelectedIndex = 0 Then
                tempAvail = "N"
            Else
                tempAvail = "Y"
            End If

            SQL = "UPDATE menu_menus SET hasDineIn = '" & tempAvail & "' WHERE menu_id = '" & tempID & "'"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Same pattern as the Dine In handler, applied to hasTakeout: find the menu row, map the
    ''' No/Yes choice to 'N' or 'Y', then update that menu.
    ''' </summary>
    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles Button12.Click
        Using confirm As New frmConfirm("This will change all checked items to the selected Takeout availability." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        Dim tempID As Integer
        Dim tempAvail As String
        For Each Cat In lbxItems.CheckedItems
            SQL = "SELECT menu_id FROM menu_items WHERE item_id = '" & Cat._CatID & "'"
            tempID = Query.SelectInteger(SQL, 0)

            If hasTakeout.SelectedIndex = 0 Then
                tempAvail = "N"
            Else
                tempAvail = "Y"
            End If

            SQL = "UPDATE menu_menus SET hasTakeout = '" & tempAvail & "' WHERE menu_id = '" & tempID & "'"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Same pattern again for hasDelivery, reading the choice from hasDelivery.
    ''' </summary>
    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs) Handles Button13.Click
        Using confirm As New frmConfirm("This will change all checked items to the selected Delivery availability." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        Dim tempID As Integer
        Dim tempAvail As String
        For Each Cat In lbxItems.CheckedItems
            SQL = "SELECT menu_id FROM menu_items WHERE item_id = '" & Cat._CatID & "'"
            tempID = Query.SelectInteger(SQL, 0)

            If hasDelivery.SelectedIndex = 0 Then
                tempAvail = "N"
            Else
                tempAvail = "Y"
            End If

            SQL = "UPDATE menu_menus SET hasDelivery = '" & tempAvail & "' WHERE menu_id = '" & tempID & "'"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Table Service availability is stored in the hasTable column of the menu row.
    ''' </summary>
    Private Sub Button14_Click(sender As System.Object, e As System.EventArgs) Handles Button14.Click
        Using confirm As New frmConfirm("This will change all checked items to the selected Table Service availability." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        Dim tempID As Integer
        Dim tempAvail As String
        For Each Cat In lbxItems.CheckedItems
            SQL = "SELECT menu_id FROM menu_items WHERE item_id = '" & Cat._CatID & "'"
            tempID = Query.SelectInteger(SQL, 0)

            If hasTable.SelectedIndex = 0 Then
                tempAvail = "N"
            Else
                tempAvail = "Y"
            End If

            SQL = "UPDATE menu_menus SET hasTable = '" & tempAvail & "' WHERE menu_id = '" & tempID & "'"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Bar availability follows the same lookup and mapping, written to hasBar.
    ''' </summary>
    Private Sub Button15_Click(sender As System.Object, e As System.EventArgs) Handles Button15.Click
        Using confirm As New frmConfirm("This will change all checked items to the selected Bar availability." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        Dim tempID As Integer
        Dim tempAvail As String
        For Each Cat In lbxItems.CheckedItems
            SQL = "SELECT menu_id FROM menu_items WHERE item_id = '" & Cat._CatID & "'"
            tempID = Query.SelectInteger(SQL, 0)

            If hasBar.SelectedIndex = 0 Then
                tempAvail = "N"
            Else
                tempAvail = "Y"
            End If

            SQL = "UPDATE menu_menus SET hasBar = '" & tempAvail & "' WHERE menu_id = '" & tempID & "'"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Online availability follows the same lookup and mapping, written to hasOnline.
    ''' </summary>
    Private Sub Button16_Click(sender As System.Object, e As System.EventArgs) Handles Button16.Click
        Using confirm As New frmConfirm("This will change all checked items to the selected Online availability." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        Dim tempID As Integer
        Dim tempAvail As String
        For Each Cat In lbxItems.CheckedItems
            SQL = "SELECT menu_id FROM menu_items WHERE item_id = '" & Cat._CatID & "'"
            tempID = Query.SelectInteger(SQL, 0)

            If hasOnline.SelectedIndex = 0 Then
                tempAvail = "N"
            Else
                tempAvail = "Y"
            End If

            SQL = "UPDATE menu_menus SET hasOnline = '" & tempAvail & "' WHERE menu_id = '" & tempID & "'"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Links the selected option set to each checked item. A selection must exist before this runs,
    ''' and Load selects index 0 whenever the option list has rows.
    ''' </summary>
    Private Sub Button19_Click(sender As System.Object, e As System.EventArgs) Handles Button19.Click
        Using confirm As New frmConfirm("This will add the selected OptionSet to all of the checked items." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            ' A result of 0 is taken as no existing link, so the insert only runs once per item
            ' and set, and repeated clicks add no duplicates.
            SQL = "SELECT item_id FROM menu_item2optionset WHERE item_id = '" & Cat._CatID & "' AND optionset_id = '" & CType(txtSetOption.SelectedItem, Category)._CatID & "'"
            ' Because item_id 0 never appears in the item list, an existing link can never read
            ' back as 0. Item 12 already linked reads back 12, so its insert is skipped.
            If Query.SelectInteger(SQL, 0) = 0 Then
                SQL = "INSERT INTO menu_item2optionset (item_id, optionset_id) VALUES ('" & Cat._CatID & "','" & CType(txtSetOption.SelectedItem, Category)._CatID & "')"
                Query.NonQuery(SQL)
            End If
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Links the selected type set in the same way. Load preselects txtSetType only when that list
    ''' has rows.
    ''' </summary>
    Private Sub Button20_Click(sender As System.Object, e As System.EventArgs) Handles Button20.Click
        Using confirm As New frmConfirm("This will add the selected TypeSet to all of the checked items." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            ' Type sets share menu_item2optionset with option sets. This check and the remove
            ' below match on optionset_id alone.
            SQL = "SELECT item_id FROM menu_item2optionset WHERE item_id = '" & Cat._CatID & "' AND optionset_id = '" & CType(txtSetType.SelectedItem, Category)._CatID & "'"
            If Query.SelectInteger(SQL, 0) = 0 Then
                SQL = "INSERT INTO menu_item2optionset (item_id, optionset_id) VALUES ('" & Cat._CatID & "','" & CType(txtSetType.SelectedItem, Category)._CatID & "')"
                Query.NonQuery(SQL)
            End If
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Removes the selected option set's link from each checked item. Items without that link are
    ''' left as they are.
    ''' </summary>
    Private Sub Button17_Click(sender As System.Object, e As System.EventArgs) Handles Button17.Click
        Using confirm As New frmConfirm("This will remove the selected OptionSet from all of the checked items." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            ' Only the link to the selected set is deleted. Other sets on the item stay.
            SQL = "DELETE FROM menu_item2optionset WHERE item_id = '" & Cat._CatID & "' AND optionset_id = '" & CType(txtSetOption.SelectedItem, Category)._CatID & "'"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    Private Sub Button18_Click(sender As System.Object, e As System.EventArgs) Handles Button18.Click
        Using confirm As New frmConfirm("This will remove the selected TypeSet from all of the checked items." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            ' Type set removal uses the same table and key as option set removal. Only the combo
            ' that supplies the ID differs.
            SQL = "DELETE FROM menu_item2optionset WHERE item_id = '" & Cat._CatID & "' AND optionset_id = '" & CType(txtSetType.SelectedItem, Category)._CatID & "'"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Sets kds1 for each checked item from txtKDS1, which Load preselects on the none entry.
    ''' </summary>
    Private Sub Button24_Click(sender As System.Object, e As System.EventArgs) Handles Button24.Click
        Using confirm As New frmConfirm("This will change all checked items to the selected KDS station." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            ' The KDS 1 button writes kds1, and the KDS 2 button below writes kds2. Both take IDs
            ' 0–6.
            SQL = "UPDATE menu_items SET kds1 = '" & CType(txtKDS1.SelectedItem, Category)._CatID & "' WHERE item_id = '" & Cat._CatID & "'"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' txtKDS2 is preselected on none in Load, so this writes 0 unless a station has been chosen.
    ''' </summary>
    Private Sub Button23_Click(sender As System.Object, e As System.EventArgs) Handles Button23.Click
        Using confirm As New frmConfirm("This will change all checked items to the selected KDS stations." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            SQL = "UPDATE menu_items SET kds2 = '" & CType(txtKDS2.SelectedItem, Category)._CatID & "' WHERE item_id = '" & Cat._CatID & "'"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    Private Sub Button26_Click(sender As System.Object, e As System.EventArgs) Handles Button26.Click
        ' Counter sets have no default selection, so with none chosen the handler returns quietly,
        ' before asking for confirmation.
        If txtSetCounter.SelectedItem Is Nothing Then Exit Sub
        Using confirm As New frmConfirm("This will add the selected Counter Set to all of the checked items." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            ' The same existence check as the option sets, here against menu_item2counter.
            SQL = "SELECT item_id FROM menu_item2counter WHERE item_id = '" & Cat._CatID & "' AND counter_id = '" & CType(txtSetCounter.SelectedItem, Category)._CatID & "'"
            If Query.SelectInteger(SQL, 0) = 0 Then
                ' The link row pairs item_id with the counter's id from menu_counters.
                SQL = "INSERT INTO menu_item2counter (item_id, counter_id) VALUES ('" & Cat._CatID & "','" & CType(txtSetCounter.SelectedItem, Category)._CatID & "')"
                Query.NonQuery(SQL)
            End If
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    Private Sub Button28_Click(sender As System.Object, e As System.EventArgs) Handles Button28.Click
        ' Recommended sets have no default selection either, so nothing happens until one is
        ' picked.
        If txtSetRecommended.SelectedItem Is Nothing Then Exit Sub
        Using confirm As New frmConfirm("This will add the selected Recommended Item Set to all of the checked items." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            ' The same existence check, against menu_item2recommended keyed by set_id.
            SQL = "SELECT item_id FROM menu_item2recommended WHERE item_id = '" & Cat._CatID & "' AND set_id = '" & CType(txtSetRecommended.SelectedItem, Category)._CatID & "'"
            If Query.SelectInteger(SQL, 0) = 0 Then
                SQL = "INSERT INTO menu_item2recommended (item_id, set_id) VALUES ('" & Cat._CatID & "','" & CType(txtSetRecommended.SelectedItem, Category)._CatID & "')"
                Query.NonQuery(SQL)
            End If
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    Private Sub Button25_Click(sender As System.Object, e As System.EventArgs) Handles Button25.Click
        ' Same guard as the counter add handler: with no counter set chosen, nothing is asked and
        ' nothing is deleted.
        If txtSetCounter.SelectedItem Is Nothing Then Exit Sub
        Using confirm As New frmConfirm("This will remove the selected Counter Set from all of the checked items." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            SQL = "DELETE FROM menu_item2counter WHERE item_id = '" & Cat._CatID & "' AND counter_id = '" & CType(txtSetCounter.SelectedItem, Category)._CatID & "'"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    Private Sub Button27_Click(sender As System.Object, e As System.EventArgs) Handles Button27.Click
        ' With no recommended set chosen, the handler returns before confirmation.
        If txtSetRecommended.SelectedItem Is Nothing Then Exit Sub
        Using confirm As New frmConfirm("This will remove the selected Recommended Item Set from all of the checked items." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            SQL = "DELETE FROM menu_item2recommended WHERE item_id = '" & Cat._CatID & "' AND set_id = '" & CType(txtSetRecommended.SelectedItem, Category)._CatID & "'"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    Private Sub Button29_Click(sender As System.Object, e As System.EventArgs) Handles Button29.Click
        Using confirm As New frmConfirm("This will change all checked items to the selected discountable value." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        ' cmbDiscount is ordered "Yes", "No", the reverse of the availability lists. Only index 1
        ' gives 'N', so an untouched combo (index -1) writes 'Y'.
        Dim tempValue As String = "Y"
        If cmbDiscount.SelectedIndex = 1 Then tempValue = "N"

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            ' tempValue is fixed before the loop, so every checked item receives the same flag.
            SQL = "UPDATE menu_items SET discountable = '" & tempValue & "' WHERE item_id = '" & Cat._CatID & "'"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Reloading categories also reloads the item list through the category change event.
    ''' </summary>
    Private Sub cmbType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        PopulateCategory()
    End Sub

    ''' <summary>
    ''' cmbItemType index 0 maps to isDrink and index 1 to isApp. Other items' flags are untouched.
    ''' </summary>
    Private Sub Button31_Click(sender As System.Object, e As System.EventArgs) Handles Button31.Click
        Using confirm As New frmConfirm("This will add the selected Item Type to all of the checked items." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            ' Each click sets only the chosen flag, so isDrink and isApp are independent. With
            ' nothing selected (index -1), no row changes.
            If cmbItemType.SelectedIndex = 0 Then
                SQL = "UPDATE menu_items SET isDrink = 'Y' WHERE item_id = '" & Cat._CatID & "'"
                Query.NonQuery(SQL)
            ElseIf cmbItemType.SelectedIndex = 1 Then
                SQL = "UPDATE menu_items SET isApp = 'Y' WHERE item_id = '" & Cat._CatID & "'"
                Query.NonQuery(SQL)
            End If
        Next
        ' The completion message appears even when no item type was selected and nothing changed.
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Clears isDrink or isApp on each checked item, according to the type selected in cmbItemType.
    ''' </summary>
    Private Sub Button30_Click(sender As System.Object, e As System.EventArgs) Handles Button30.Click
        Using confirm As New frmConfirm("This will remove Item Type to all of the checked items." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            ' Removal clears only the flag matching the selected type, mirroring the add handler.
            If cmbItemType.SelectedIndex = 0 Then
                SQL = "UPDATE menu_items SET isDrink = 'N' WHERE item_id = '" & Cat._CatID & "'"
                Query.NonQuery(SQL)
            ElseIf cmbItemType.SelectedIndex = 1 Then
                SQL = "UPDATE menu_items SET isApp = 'N' WHERE item_id = '" & Cat._CatID & "'"
                Query.NonQuery(SQL)
            End If
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Sets printer3 from txtPrinter3, which Load preselects on the none entry, so untouched it
    ''' writes 0.
    ''' </summary>
    Private Sub Button32_Click(sender As System.Object, e As System.EventArgs) Handles Button32.Click
        Using confirm As New frmConfirm("This will change all checked items to the selected printer." & vbCrLf & "Continue?", False, "", "")
            If confirm.ShowDialog() <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        Dim Cat As Category
        For Each Cat In lbxItems.CheckedItems
            ' printer3 takes the same station IDs as printer and printer2.
            SQL = "UPDATE menu_items SET printer3 = '" & CType(txtPrinter3.SelectedItem, Category)._CatID & "' WHERE item_id = '" & Cat._CatID & "'"
            Query.NonQuery(SQL)
        Next
        Using dialog As New frmDialog("Update complete.")
            dialog.ShowDialog()
        End Using
    End Sub
End Class
