' Edits one sub item of a menu in a dialog. The constructor takes the item id (0 means a new
' item), the menu id, the page and the slot. The Load handler fills the price-level labels and the
' tax, printer, KDS and color lists, and for an existing item it reads the saved values back into
' the controls. PopulateReferenceItems runs last in Load because it needs mItemRef, which Load
' reads from menu_item_ref. SaveItem checks the form and then either updates the menu_items row or
' inserts a new one, and in both cases it rewrites the item reference and the item-specific
' counter rows. The mSaved and mDbError flags carry the outcome back to the buttons that call it.
Imports System.Data.SqlClient
Imports System.IO
Imports MELRATRA.Security

Public Class frmMenu_SubItems_Edit
    ''' <summary>
    ''' Zero stands for an item not yet saved; SaveItem replaces it with the new row's id after an
    ''' insert, so any later save updates that row instead of inserting another.
    ''' </summary>
    Dim mItemID As Integer 'Item ID
    Dim mMenuID As Integer 'Refers to the menuID in order for new items to be inserted properly
    Dim SQL As String 'SQL Statement String
    ''' <summary>
    ''' Every query in the form uses this connection string; the connection below is replaced with a
    ''' fresh SqlConnection before each reader is opened.
    ''' </summary>
    Dim myConnString As String = returnConnStr("") 'Connection string
    Dim myConn As New SqlConnection(myConnString) 'SQL connection
    Dim myCommand As SqlCommand 'SQL Command
    Dim myReader As SqlDataReader 'SQL Reader
    Dim Query As New MELRATRA.Query(myConnString) 'Query object
    ''' <summary>
    ''' Holds the tax entries loaded from menu_taxcodes so Load can match a saved tax id to its
    ''' entry, since list positions need not equal tax ids.
    ''' </summary>
    Dim taxList As New List(Of Category)
    ''' <summary>
    ''' Filled by Load from menu_item_ref for an existing item and read by PopulateReferenceItems to
    ''' preselect the matching reference entry.
    ''' </summary>
    Dim mItemRef As Integer 'Ref ID
    ''' <summary>
    ''' Page and slot are only written when a new item is inserted; updates leave the stored values
    ''' unchanged.
    ''' </summary>
    Dim mPage As Integer
    Dim mSlot As Integer
    ''' <summary>
    ''' Reset to False at the start of every SaveItem, so a failed check leaves it False and Button1
    ''' keeps the form open.
    ''' </summary>
    Dim mSaved As Boolean 'True when the last SaveItem wrote the item
    ''' <summary>
    ''' Only the new-item branch of SaveItem clears this before its insert and checks it afterwards.
    ''' </summary>
    Dim mDbError As Boolean 'Set when RunNonQuery met a database error

    'When form loads, the itemID is passed, to do a lookup for that itemID and populate all the textboxes
    'if this subitem already exists
    Sub New(ByVal itemID As Integer, ByVal menuID As Integer, ByVal page As Integer, ByVal slot As Integer)
        ' This call is required by the designer.
        InitializeComponent()
        frmLogin.setFormBackground(Me, False)
        frmLogin.applyTheme(Me.Controls)
        ' Add any initialization after the InitializeComponent() call.
        mItemID = itemID
        mMenuID = menuID
        mPage = page
        mSlot = slot

        'Set Delete invisible if item is new, otherwise make it visible
        If itemID <> 0 Then
            ' For a new item (id 0) the button keeps its designer visibility, because nothing
            ' exists yet to deactivate.
            btnDelete.Visible = True
        End If
    End Sub

    Private Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCounter.Click
        ' The number pad is bound to the clicked text box through its textBox property, and
        ' Finally disposes it even if the dialog throws.
        If My.Settings.onscreen_keyboard = True Then
            Dim frm As New frmNumPad("", False, False)
            frm.textBox = sender
            Try
                frm.ShowDialog()
            Finally
                frm.Dispose()
            End Try
        End If
    End Sub

    Private Sub PopulateReferenceItems()
        'Exception No.0
        Dim no0Item As New Category(0, "-- NO ITEM REFERENCE --")
        cmbItemRef.Items.Add(no0Item)

        'Populate the reference dropdown from the database
        SQL = "SELECT item_id, item_name FROM menu_items WHERE active = 'Y' ORDER BY menu_id"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader

            Dim thisItem As Category
            Do While myReader.Read
                thisItem = New Category(myReader.GetValue(0), myReader.GetString(1))
                cmbItemRef.Items.Add(thisItem)
                ' Compares the stored reference id with each row's id; when they match, that entry
                ' is selected while the list is still being built.
                If mItemRef = myReader.GetValue(0) Then 'If this is the item_ref, then select it
                    cmbItemRef.SelectedItem = thisItem
                End If
            Loop
            myReader.Close()
            myConn.Close()
            myConn.Dispose()
            myCommand.Dispose()
        Catch myerror As SqlException
            Dim dialog As New frmDialog("An error has occured with the database connection." + ControlChars.NewLine + _
                                        "Error: " + myerror.Message)
            dialog.Show()
            myConn.Dispose()
        End Try

        ' With no stored reference (mItemRef 0) the placeholder entry is selected.
        If mItemRef = 0 Then cmbItemRef.SelectedIndex = 0
    End Sub

    Private Sub frmMenu_SubItems_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Exception No.0
        Dim no0Item As New Category(0, "-- NONE --")
        ' The same id-0 entry is shared by the tax, printer and KDS lists as their first item, so
        ' index 0 means "none" in each list.
        txtTax.Items.Add(no0Item)

        'Populate Price Levels
        SQL = "SELECT level_id, level_name, auto_pricing, pricing_type FROM menu_price_levels"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader

            Dim myID As Object
            Do While myReader.Read
                ' Levels 1 to 10 fill the matching label and text box, and other level ids are
                ' ignored. The label Tag keeps pricing_type and the text box Tag keeps the
                ' auto_pricing amount, and Button9 reads both.
                myID = myReader.GetValue(0)
                If myID = 1 Then
                    lblPrice1.Text = myReader.GetString(1)
                    lblPrice1.Tag = myReader.GetString(3)
                    txtPrice1.Tag = myReader.GetDecimal(2)
                ElseIf myID = 2 Then
                    lblPrice2.Text = myReader.GetString(1)
                    lblPrice2.Tag = myReader.GetString(3)
                    txtPrice2.Tag = myReader.GetDecimal(2)
                ElseIf myID = 3 Then
                    lblPrice3.Text = myReader.GetString(1)
                    lblPrice3.Tag = myReader.GetString(3)
                    txtPrice3.Tag = myReader.GetDecimal(2)
                ElseIf myID = 4 Then
                    lblPrice4.Text = myReader.GetString(1)
                    lblPrice4.Tag = myReader.GetString(3)
                    txtPrice4.Tag = myReader.GetDecimal(2)
                ElseIf myID = 5 Then
                    lblPrice5.Text = myReader.GetString(1)
                    lblPrice5.Tag = myReader.GetString(3)
                    txtPrice5.Tag = myReader.GetDecimal(2)
                ElseIf myID = 6 Then
                    lblPrice6.Text = myReader.GetString(1)
                    lblPrice6.Tag = myReader.GetString(3)
                    txtPrice6.Tag = myReader.GetDecimal(2)
                ElseIf myID = 7 Then
                    lblPrice7.Text = myReader.GetString(1)
                    lblPrice7.Tag = myReader.GetString(3)
                    txtPrice7.Tag = myReader.GetDecimal(2)
                ElseIf myID = 8 Then
                    lblPrice8.Text = myReader.GetString(1)
                    lblPrice8.Tag = myReader.GetString(3)
                    txtPrice8.Tag = myReader.GetDecimal(2)
                ElseIf myID = 9 Then
                    lblPrice9.Text = myReader.GetString(1)
                    lblPrice9.Tag = myReader.GetString(3)
                    txtPrice9.Tag = myReader.GetDecimal(2)
                ElseIf myID = 10 Then
                    lblPrice10.Text = myReader.GetString(1)
                    lblPrice10.Tag = myReader.GetString(3)
                    txtPrice10.Tag = myReader.GetDecimal(2)
                End If
            Loop
            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch myerror As SqlException
            Dim dialog As New frmDialog("An error has occured with the database connection." + ControlChars.NewLine + _
                                        "Error: " + myerror.Message)
            dialog.Show()
            myConn.Dispose()
        End Try

        'Populate Taxcodes
        SQL = "SELECT taxcode_id, taxcode_name,taxrate FROM menu_taxcodes"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader

            Dim tax As Category
            Do While myReader.Read
                ' Display text joins the name and rate, e.g. a code named Food with rate 5 shows
                ' as "Food (5)", while the id stays in the entry for saving.
                tax = New Category(myReader.GetValue(0), myReader.GetString(1) & " (" & myReader.GetDecimal(2) & ")")
                txtTax.Items.Add(tax)
                taxList.Add(tax)
            Loop
            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch myerror As SqlException
            Dim dialog As New frmDialog("An error has occured with the database connection." + ControlChars.NewLine + _
                                        "Error: " + myerror.Message)
            dialog.Show()
            myConn.Dispose()
        End Try

        'Populate Printer Dropdowns
        'First populate the categories
        SQL = "SELECT station1, station2, station3, station4, station5, station6, station7, station8, station9, station10 FROM settings_pos"
        ' Each station name comes from one column of the same settings_pos query. The entries get
        ' ids 1 to 10 in column order, and "Closest Bar" gets 99. This gives list index n for
        ' printer n and index 11 for 99, which Load relies on when it restores a saved printer.
        Dim printer1 As New Category(1, Query.SelectString(SQL, 0))
        Dim printer2 As New Category(2, Query.SelectString(SQL, 1))
        Dim printer3 As New Category(3, Query.SelectString(SQL, 2))
        Dim printer4 As New Category(4, Query.SelectString(SQL, 3))
        Dim printer5 As New Category(5, Query.SelectString(SQL, 4))
        Dim printer6 As New Category(6, Query.SelectString(SQL, 5))
        Dim printer7 As New Category(7, Query.SelectString(SQL, 6))
        Dim printer8 As New Category(8, Query.SelectString(SQL, 7))
        Dim printer9 As New Category(9, Query.SelectString(SQL, 8))
        Dim printer10 As New Category(10, Query.SelectString(SQL, 9))
        Dim closestBar As New Category(99, "Closest Bar")

        'Populate each printer dropdown.
        With txtPrinter1
            .Items.Add(no0Item)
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
            .Items.Add(closestBar)
        End With

        With txtPrinter2
            .Items.Add(no0Item)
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
            .Items.Add(closestBar)
        End With

        With txtPrinter3
            .Items.Add(no0Item)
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
            .Items.Add(closestBar)
        End With

        'Populate KDS Dropdowns
        SQL = "SELECT kds_station1, kds_station2, kds_station3, kds_station4, kds_station5, kds_station6 FROM settings_pos"
        ' KDS entries get ids 1 to 6 after the shared "none" entry, so a stored kds value equals
        ' its list index.
        Dim KDS1 As New Category(1, Query.SelectString(SQL, 0))
        Dim KDS2 As New Category(2, Query.SelectString(SQL, 1))
        Dim KDS3 As New Category(3, Query.SelectString(SQL, 2))
        Dim KDS4 As New Category(4, Query.SelectString(SQL, 3))
        Dim KDS5 As New Category(5, Query.SelectString(SQL, 4))
        Dim KDS6 As New Category(6, Query.SelectString(SQL, 5))

        With txtKDS1
            .Items.Add(no0Item)
            .Items.Add(KDS1)
            .Items.Add(KDS2)
            .Items.Add(KDS3)
            .Items.Add(KDS4)
            .Items.Add(KDS5)
            .Items.Add(KDS6)
        End With

        With txtKDS2
            .Items.Add(no0Item)
            .Items.Add(KDS1)
            .Items.Add(KDS2)
            .Items.Add(KDS3)
            .Items.Add(KDS4)
            .Items.Add(KDS5)
            .Items.Add(KDS6)
        End With

        'SELECT DEFAULTS
        txtTax.SelectedIndex = 0
        txtPrinter1.SelectedIndex = 0
        txtPrinter2.SelectedIndex = 0
        txtPrinter3.SelectedIndex = 0
        txtKDS1.SelectedIndex = 0
        txtKDS2.SelectedIndex = 0
        txtColor.SelectedIndex = 0

        If mItemID <> 0 Then 'If we're editing an item:
            'Now select the item information and populate the form with it.
            SQL = "SELECT item_name, item_abb, item_price, printer, printer2, taxable, barcode, kds1, kds2, unavailable, tap_date, price1, price2, price3, price4, price5, price6, price7, price8, price9, price10, printer3, color, pos_image FROM menu_items WHERE item_id = '" & mItemID & "'"
            txtName.Text = Query.SelectString(SQL, 0)
            txtAbb.Text = Query.SelectString(SQL, 1)
            txtPrice.Text = Query.SelectDecimal(SQL, 2)
            ' A stored 99 selects index 11 ("Closest Bar"); any other value is used directly as
            ' the list index, e.g. printer 3 selects index 3.
            If Query.SelectInteger(SQL, 3) = "99" Then
                txtPrinter1.SelectedIndex = 11
            Else
                txtPrinter1.SelectedIndex = Query.SelectInteger(SQL, 3)
            End If

            If Query.SelectInteger(SQL, 4) = "99" Then
                txtPrinter2.SelectedIndex = 11
            Else
                txtPrinter2.SelectedIndex = Query.SelectInteger(SQL, 4)
            End If

            If Query.SelectInteger(SQL, 21) = "99" Then
                txtPrinter3.SelectedIndex = 11
            Else
                txtPrinter3.SelectedIndex = Query.SelectInteger(SQL, 21)
            End If
            txtKDS1.SelectedIndex = Query.SelectInteger(SQL, 7)
            txtKDS2.SelectedIndex = Query.SelectInteger(SQL, 8)

            ' The saved taxable value is matched against each loaded tax id rather than used as an
            ' index; with no match the "none" default stays selected.
            For Each tax As Category In taxList
                If Query.SelectInteger(SQL, 5) = tax._CatID Then txtTax.SelectedItem = tax
            Next

            txtBarcode.Text = Query.SelectString(SQL, 6)

            If Query.SelectString(SQL, 9) = "Y" Then
                chkUnavailable.CheckState = CheckState.Checked
            Else
                chkUnavailable.CheckState = CheckState.Unchecked
            End If

            ' An empty tap_date leaves the picker at its current value; otherwise the stored text
            ' is converted to a date.
            If Not Query.SelectString(SQL, 10) = "" Then
                DateTimePicker1.Value = Query.SelectString(SQL, 10)
            End If

            txtPrice1.Text = Query.SelectDecimal(SQL, 11)
            txtPrice2.Text = Query.SelectDecimal(SQL, 12)
            txtPrice3.Text = Query.SelectDecimal(SQL, 13)
            txtPrice4.Text = Query.SelectDecimal(SQL, 14)
            txtPrice5.Text = Query.SelectDecimal(SQL, 15)
            txtPrice6.Text = Query.SelectDecimal(SQL, 16)
            txtPrice7.Text = Query.SelectDecimal(SQL, 17)
            txtPrice8.Text = Query.SelectDecimal(SQL, 18)
            txtPrice9.Text = Query.SelectDecimal(SQL, 19)
            txtPrice10.Text = Query.SelectDecimal(SQL, 20)

            Dim itemColor As String = Query.SelectString(SQL, 22)
            ' Maps the stored color name back to a list position. Gray and Brown both select index
            ' 1, and an unknown name keeps the default index 0.
            If itemColor = "Blue" Then
                txtColor.SelectedIndex = 0
            ElseIf itemColor = "Gray" Or itemColor = "Brown" Then
                txtColor.SelectedIndex = 1
            ElseIf itemColor = "Green" Then
                txtColor.SelectedIndex = 2
            ElseIf itemColor = "Orange" Then
                txtColor.SelectedIndex = 3
            ElseIf itemColor = "Pink" Then
                txtColor.SelectedIndex = 4
            ElseIf itemColor = "Red" Then
                txtColor.SelectedIndex = 5
            ElseIf itemColor = "Cardinal" Then
                txtColor.SelectedIndex = 6
            ElseIf itemColor = "DarkOrange" Then
                txtColor.SelectedIndex = 7
            ElseIf itemColor = "Everglade" Then
                txtColor.SelectedIndex = 8
            ElseIf itemColor = "Lima" Then
                txtColor.SelectedIndex = 9
            ElseIf itemColor = "PacificBlue" Then
                txtColor.SelectedIndex = 10
            ElseIf itemColor = "PaleGreen" Then
                txtColor.SelectedIndex = 11
            ElseIf itemColor = "Punch" Then
                txtColor.SelectedIndex = 12
            ElseIf itemColor = "Purple" Then
                txtColor.SelectedIndex = 13
            ElseIf itemColor = "Teal" Then
                txtColor.SelectedIndex = 14
            ElseIf itemColor = "Yellow" Then
                txtColor.SelectedIndex = 15
            End If

            ' When the item is flagged as having an image, the button is themed from the file
            ' s_<item id>.jpg under images/custom in the startup folder.
            If Query.SelectString(SQL, 23) = "Y" Then
                btnImage.Tag = New MELRATRA.ButtonTag("", "", "", Application.StartupPath + "/images/custom/s_" & mItemID & ".jpg")
                frmLogin.applyButtonTheme(btnImage)
            End If

            'Get the Item Reference
            SQL = "SELECT item_ref FROM menu_item_ref WHERE item_sold = '" & mItemID & "'"
            mItemRef = Query.SelectInteger(SQL, 0)

            'Populate counter
            SQL = "SELECT id, quantity FROM menu_counters WHERE item_id = " & mItemID
            ' A returned id of 0 is taken to mean the item has no item-specific counter, so the
            ' check box and quantity keep their defaults.
            Dim counterID As Integer = Query.SelectInteger(SQL, 0)

            If Not counterID = 0 Then
                chkCounter.CheckState = CheckState.Checked
                txtCounter.Text = Query.SelectInteger(SQL, 1)
            End If
        End If

        'populate dropdown
        PopulateReferenceItems()
    End Sub

    ''' <summary>
    ''' The form closes with OK only when SaveItem finished; on a failed check it stays open so the
    ''' user can correct the fields.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SaveItem()
        If Not mSaved Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    'Runs a statement whose values are passed as parameters @p0, @p1, ...
    Private Sub RunNonQuery(ByVal commandText As String, ByVal ParamArray values() As Object)
        ' Values are bound in order as @p0, @p1 and so on, so the callers' argument order must
        ' match the placeholders in the statement. A value of Nothing is sent as DBNull. A
        ' SqlException is shown in a dialog and sets mDbError instead of propagating.
        Try
            Using conn As New SqlConnection(myConnString)
                Using cmd As New SqlCommand(commandText, conn)
                    For i As Integer = 0 To values.Length - 1
                        cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
                    Next
                    conn.Open()
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch myerror As SqlException
            Dim dialog As New frmDialog("An error has occured with the database connection." + ControlChars.NewLine + _
                                        "Error: " + myerror.Message)
            dialog.Show()
            mDbError = True
        End Try
    End Sub

    Private Sub SaveItem()
        'Check some form aspects before you save
        Dim messageStr As String = ""
        ' Checks add their messages to messageStr, and any message blocks the save; e.g. an empty
        ' name and a price of -2 give two messages and nothing is written.
        mSaved = False
        If txtName.Text = "" Then
            messageStr = messageStr & "You must enter a name for this sub item."
        End If
        If txtPrice.Text = "" Then
            messageStr = messageStr & "You must enter a price for this sub item."
        ElseIf IsNumeric(txtPrice.Text) Then
            If CDbl(txtPrice.Text) < 0 Then messageStr = messageStr & "Price can not be negative."
        Else
            messageStr = messageStr & "Price can must be a number."
        End If

        ' Blank level prices become 0 before the check result is known, so they read 0 even when
        ' the save is then refused.
        If txtPrice1.Text = "" Then txtPrice1.Text = 0
        If txtPrice2.Text = "" Then txtPrice2.Text = 0
        If txtPrice3.Text = "" Then txtPrice3.Text = 0
        If txtPrice4.Text = "" Then txtPrice4.Text = 0
        If txtPrice5.Text = "" Then txtPrice5.Text = 0
        If txtPrice6.Text = "" Then txtPrice6.Text = 0
        If txtPrice7.Text = "" Then txtPrice7.Text = 0
        If txtPrice8.Text = "" Then txtPrice8.Text = 0
        If txtPrice9.Text = "" Then txtPrice9.Text = 0
        If txtPrice10.Text = "" Then txtPrice10.Text = 0

        If messageStr <> "" Then
            Dim dialog As New frmDialog(messageStr)
            dialog.ShowDialog()
        Else
            Dim Unavail As String = "N"
            If chkUnavailable.CheckState = CheckState.Checked Then Unavail = "Y"

            If Not mItemID = 0 Then 'If we're editing an item:

                ' The item id is placed in the WHERE clause, and all other values go through
                ' RunNonQuery parameters. For example @p2 receives the color text and @p3 the base
                ' price, following the argument order below.
                SQL = "UPDATE menu_items SET item_name = @p0, item_abb = @p1, color = @p2" & _
                ", item_price = @p3" & _
                 ", printer = @p4, printer2 = @p5, printer3 = @p6, kds1 = @p7" & _
                  ", kds2 = @p8, taxable = @p9, barcode = @p10" & _
                  ", unavailable = @p11, tap_date = @p12, price1 = @p13" & _
                 ", price2 = @p14, price3 = @p15, price4 = @p16" & _
                 ", price5 = @p17, price6 = @p18, price7 = @p19" & _
                 ", price8 = @p20, price9 = @p21, price10 = @p22" & _
                 " WHERE item_id = '" & mItemID & "'"
                ' Spaces are removed from the color entry's text, so an entry shown as "Pacific
                ' Blue" would be stored as "PacificBlue", one of the names the Load mapping
                ' recognises.
                RunNonQuery(SQL, txtName.Text, txtAbb.Text, txtColor.SelectedItem.ToString.Replace(" ", ""), txtPrice.Text, _
                    CType(txtPrinter1.SelectedItem, Category)._CatID, CType(txtPrinter2.SelectedItem, Category)._CatID, CType(txtPrinter3.SelectedItem, Category)._CatID, CType(txtKDS1.SelectedItem, Category)._CatID, _
                    CType(txtKDS2.SelectedItem, Category)._CatID, CType(txtTax.SelectedItem, Category)._CatID, txtBarcode.Text, _
                    Unavail, CStr(DateTimePicker1.Value), txtPrice1.Text, _
                    txtPrice2.Text, txtPrice3.Text, txtPrice4.Text, _
                    txtPrice5.Text, txtPrice6.Text, txtPrice7.Text, _
                    txtPrice8.Text, txtPrice9.Text, txtPrice10.Text)

                'Delete old Item Reference
                SQL = "DELETE FROM menu_item_ref WHERE item_sold = '" & mItemID & "'"
                ' The old reference row is always removed; a new one is added only when an entry
                ' other than the placeholder at index 0 is selected.
                Query.NonQuery(SQL)

                'Set Item Reference
                If cmbItemRef.SelectedIndex > 0 Then
                    SQL = "INSERT INTO menu_item_ref (item_sold, item_ref) VALUES ('" & mItemID & "','" & CType(cmbItemRef.SelectedItem, Category)._CatID & "')"
                    Query.NonQuery(SQL)
                End If

                'Counters----
                'Delete old counter
                SQL = "DELETE FROM menu_counters WHERE item_id = " & mItemID
                ' The item's counter is deleted first, and the next statement then removes this
                ' item's links whose counter no longer exists in menu_counters.
                Query.NonQuery(SQL)

                'Delete old item2counter
                SQL = "DELETE FROM menu_item2counter WHERE item_id = " & mItemID & " AND counter_id NOT IN (SELECT id FROM menu_counters)"
                Query.NonQuery(SQL)

                If chkCounter.CheckState = CheckState.Checked Then
                    'Insert new counter
                    SQL = "INSERT INTO menu_counters (counter_name, quantity, active, item_id) VALUES ('Item Specific',@p0,'Y'," & mItemID & ")"
                    ' The quantity comes from txtCounter as a parameter. The highest counter id is
                    ' then taken as the counter just inserted and linked to the item.
                    RunNonQuery(SQL, txtCounter.Text)

                    'Get counter ID
                    SQL = "SELECT MAX(id) FROM menu_counters"
                    Dim counterID As Integer = Query.SelectInteger(SQL, 0)

                    'Insert new item2counter
                    SQL = "INSERT INTO menu_item2counter (item_id, counter_id) VALUES (" & mItemID & "," & counterID & ")"
                    Query.NonQuery(SQL)
                End If
            Else 'If we're adding an item
                'Insert the item
                SQL = "INSERT INTO menu_items (menu_id, item_name, item_abb, item_price, printer, printer2, kds1, kds2, taxable, barcode, unavailable, tap_date, price1, price2, price3, price4, price5, price6, price7, price8, price9, price10, slot, page, printer3, color) VALUES ('" & mMenuID & "',@p0,@p1,@p2" & _
                 ",@p3,@p4,@p5,@p6" & _
                 ",@p7,@p8,@p9" & _
                 ",@p10,@p11,@p12" & _
                 ",@p13,@p14,@p15,@p16" & _
                 ",@p17,@p18,@p19,@p20," & mSlot & "," & mPage & ",@p21,@p22)"
                ' Cleared here so that only an error from this insert stops the steps that follow,
                ' which need the new row to exist.
                mDbError = False
                ' Here the argument order differs from the update: price is @p2 and color is @p22,
                ' matching the placeholder positions in this insert statement.
                RunNonQuery(SQL, txtName.Text, txtAbb.Text, txtPrice.Text, _
                    CType(txtPrinter1.SelectedItem, Category)._CatID, CType(txtPrinter2.SelectedItem, Category)._CatID, CType(txtKDS1.SelectedItem, Category)._CatID, CType(txtKDS2.SelectedItem, Category)._CatID, _
                    CType(txtTax.SelectedItem, Category)._CatID, txtBarcode.Text, Unavail, _
                    CStr(DateTimePicker1.Value), txtPrice1.Text, txtPrice2.Text, _
                    txtPrice3.Text, txtPrice4.Text, txtPrice5.Text, txtPrice6.Text, _
                    txtPrice7.Text, txtPrice8.Text, txtPrice9.Text, txtPrice10.Text, CType(txtPrinter3.SelectedItem, Category)._CatID, txtColor.SelectedItem.ToString.Replace(" ", ""))

                If mDbError Then Exit Sub

                'Then get the item id we just created:
                SQL = "SELECT MAX(item_id) AS itemID FROM menu_items"
                ' The highest item_id is taken as the row just inserted. From here on mItemID is
                ' non-zero, so the reference, the counter and any later save or image step use
                ' this row.
                mItemID = Query.SelectInteger(SQL, 0)

                'Set Item Reference
                If cmbItemRef.SelectedIndex > 0 Then
                    SQL = "INSERT INTO menu_item_ref (item_sold, item_ref) VALUES ('" & mItemID & "','" & CType(cmbItemRef.SelectedItem, Category)._CatID & "')"
                    Query.NonQuery(SQL)
                End If

                'Counters----
                'Delete old counter
                SQL = "DELETE FROM menu_counters WHERE item_id = " & mItemID
                ' On a new item these deletes normally find nothing; they keep the counter steps
                ' identical to the edit branch.
                Query.NonQuery(SQL)

                'Delete old item2counter
                SQL = "DELETE FROM menu_item2counter WHERE item_id = " & mItemID & " AND counter_id NOT IN (SELECT id FROM menu_counters)"
                Query.NonQuery(SQL)

                If chkCounter.CheckState = CheckState.Checked Then
                    'Insert new counter
                    SQL = "INSERT INTO menu_counters (counter_name, quantity, active, item_id) VALUES ('Item Specific',@p0,'Y'," & mItemID & ")"
                    RunNonQuery(SQL, txtCounter.Text)

                    'Get counter ID
                    SQL = "SELECT MAX(id) FROM menu_counters"
                    Dim counterID As Integer = Query.SelectInteger(SQL, 0)

                    'Insert new item2counter
                    SQL = "INSERT INTO menu_item2counter (item_id, counter_id) VALUES (" & mItemID & "," & counterID & ")"
                    Query.NonQuery(SQL)
                End If
            End If
            ' Only reached after the checks passed and both branches ran without leaving early.
            mSaved = True
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim frm As New frmConfirm("Are you sure you want to delete this sub item?", False, "", "")
        frm.ShowDialog()

        If frm.DialogResult = Windows.Forms.DialogResult.Yes Then
            ' Deleting only marks the row inactive, so it drops out of the active-only reference
            ' list but stays in menu_items.
            SQL = "UPDATE menu_items SET active = 'N' WHERE item_id = '" & mItemID & "'"
            Query.NonQuery(SQL)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        'Auto Generate Prices
        If lblPrice1.Tag = "P" Then
            txtPrice1.Text = CStr(txtPrice.Text * (txtPrice1.Tag / 100))
        Else
            txtPrice1.Text = CStr(txtPrice.Text + txtPrice1.Tag)
        End If

        If lblPrice2.Tag = "P" Then
            txtPrice2.Text = CStr(txtPrice.Text * (txtPrice2.Tag / 100))
        Else
            txtPrice2.Text = CStr(txtPrice.Text + txtPrice2.Tag)
        End If

        If lblPrice3.Tag = "P" Then
            txtPrice3.Text = CStr(txtPrice.Text * (txtPrice3.Tag / 100))
        Else
            txtPrice3.Text = CStr(txtPrice.Text + txtPrice3.Tag)
        End If

        If lblPrice4.Tag = "P" Then
            txtPrice4.Text = CStr(txtPrice.Text * (txtPrice4.Tag / 100))
        Else
            txtPrice4.Text = CStr(txtPrice.Text + txtPrice4.Tag)
        End If

        If lblPrice5.Tag = "P" Then
            txtPrice5.Text = CStr(txtPrice.Text * (txtPrice5.Tag / 100))
        Else
            txtPrice5.Text = CStr(txtPrice.Text + txtPrice5.Tag)
        End If

        If lblPrice6.Tag = "P" Then
            txtPrice6.Text = CStr(txtPrice.Text * (txtPrice6.Tag / 100))
        Else
            txtPrice6.Text = CStr(txtPrice.Text + txtPrice6.Tag)
        End If

        If lblPrice7.Tag = "P" Then
            txtPrice7.Text = CStr(txtPrice.Text * (txtPrice7.Tag / 100))
        Else
            txtPrice7.Text = CStr(txtPrice.Text + txtPrice7.Tag)
        End If

        If lblPrice8.Tag = "P" Then
            txtPrice8.Text = CStr(txtPrice.Text * (txtPrice8.Tag / 100))
        Else
            txtPrice8.Text = CStr(txtPrice.Text + txtPrice8.Tag)
        End If

        If lblPrice9.Tag = "P" Then
            txtPrice9.Text = CStr(txtPrice.Text * (txtPrice9.Tag / 100))
        Else
            txtPrice9.Text = CStr(txtPrice.Text + txtPrice9.Tag)
        End If

        If lblPrice10.Tag = "P" Then
            txtPrice10.Text = CStr(txtPrice.Text * (txtPrice10.Tag / 100))
        Else
            txtPrice10.Text = CStr(txtPrice.Text + txtPrice10.Tag)
        End If
    End Sub

    'Add An Image
    Private Sub File2SqlBlob(ByVal SourceFilePath As String)
        ' Reads the whole file into memory and stores it as one row for the current item id. The
        ' caller deletes the item's previous row first, so each item keeps a single image row.
        Using conn As SqlConnection = New SqlConnection(myConnString)
        Using cmd As SqlCommand = New SqlCommand("INSERT INTO  menu_subitems_images (item_id, picture) VALUES ('" & mItemID & "',@Picture)", conn)

        ' Read the file and convert it to Byte Array
        Dim fileName As String = SourceFilePath
        Dim contents() As Byte = File.ReadAllBytes(fileName)

        ' Add the image file in image table
        Dim picture As SqlParameter = New SqlParameter("@Picture", contents)
        cmd.Parameters.Add(picture)
        conn.Open()
        cmd.ExecuteNonQuery()
        conn.Close()
        End Using
        End Using
    End Sub

    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        'Add An Image
        SaveItem() '---Save The Item Before Adding The Image
        If mItemID = 0 Then Exit Sub
        Dim img As Image

        With imgDialog
            .InitialDirectory = "images"
            .Filter = "All Files|*.*|Bitmaps|*.bmp|GIFs|*.gif|JPEGs|*.jpg"
            .FilterIndex = 0
        End With

        If imgDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The file is opened as an image only as a check and then released; a file that cannot
            ' be read as an image makes FromFile throw before any database change.
            img = Image.FromFile(imgDialog.FileName)
            img.Dispose()

            'Delete Current Image
            SQL = "DELETE FROM menu_subitems_images WHERE item_id = " & mItemID
            Query.NonQuery(SQL)

            Call File2SqlBlob(imgDialog.FileName)

            ' Load Image: This has to be added after File2SqlBlob Function
            frmMain.GetItemImage(Application.StartupPath + "/images/custom/s_" & mItemID & ".jpg", mItemID)

            ' The button is re-themed from the same custom path that Load uses, so the new image
            ' shows without reopening the form.
            btnImage.Tag = New MELRATRA.ButtonTag("", "", "", Application.StartupPath + "/images/custom/s_" & mItemID & ".jpg")
            frmLogin.applyButtonTheme(btnImage)

            'Update Image On/Off
            SQL = "UPDATE menu_items SET pos_image = 'Y' WHERE item_id = " & mItemID
            Query.NonQuery(SQL)
        End If
    End Sub

    'Remove An Image
    Private Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        'Delete Current Remove the Image from the Database
        SQL = "DELETE FROM menu_subitems_images WHERE item_id = " & mItemID
        ' The image row and the pos_image flag are cleared together, so Load no longer themes the
        ' button when the item is reopened.
        Query.NonQuery(SQL)

        'Update Image On/Off
        SQL = "UPDATE menu_items SET pos_image = 'N' WHERE item_id = " & mItemID
        Query.NonQuery(SQL)

        ' Clears only the picture shown on this form; the button's Tag still holds the last image
        ' path.
        btnImage.BackgroundImage = Nothing
    End Sub
End Class
