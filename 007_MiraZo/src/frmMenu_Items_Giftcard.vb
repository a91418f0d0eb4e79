Imports System.Data.SqlClient
Public Class frmMenu_Items_Giftcard

    ''' <summary>
    ''' This is a menu_menus menu_id, not an item_id. Zero means a new item, and after the insert it
    ''' holds the new menu_id.
    ''' </summary>
    Private mItemID As Integer

    Private SQL As String
    Dim myConn As SqlConnection
    Dim myCommand As SqlCommand
    Dim myReader As SqlDataReader

    Dim Query As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))

    ''' <summary>
    ''' Slot and category are used only when a new menu_menus row is inserted.
    ''' </summary>
    Dim mSlot As Integer
    Dim mCatID As Integer

    ''' <summary>
    ''' InitializeComponent must come first, because the background and theme calls work on controls
    ''' it creates.
    ''' </summary>
    Public Sub New(ByVal menuID As Integer, ByVal slot As Integer, ByVal catID As Integer)
        'We need to initialize the components of the designed form before we can do anything
        InitializeComponent()

        'Setting the background color
        frmLogin.setFormBackground(Me, False)

        'Applying the current theme to all the controls that should be effected
        frmLogin.applyTheme(Me.Controls)

        mItemID = menuID
        mSlot = slot
        mCatID = catID

        'If there is an ITEM ID, we are editing an existing item and load its data
        If mItemID <> 0 Then
            btnDelete.Visible = True

            SQL = "SELECT item_name, item_price, giftcard_value, vip_points FROM menu_items WHERE menu_id = " & mItemID

            txtName.Text = Query.SelectString(SQL, 0)
            txtPrice.Text = Query.SelectDecimal(SQL, 1)
            txtValue.Text = Query.SelectDecimal(SQL, 2)
            txtVIPPoints.Text = Query.SelectInteger(SQL, 3)

            SQL = "SELECT color FROM menu_menus WHERE menu_id = " & mItemID

            Dim mColor As String = Query.SelectString(SQL, 0)
            ' These indexes must follow the order of the colour list in the designer. A stored
            ' colour matching none leaves no selection, and Save would then write an empty colour.
            If mColor = "Blue" Then
                txtColor.SelectedIndex = 0
            ElseIf mColor = "Brown" Then
                txtColor.SelectedIndex = 1
            ElseIf mColor = "Green" Then
                txtColor.SelectedIndex = 2
            ElseIf mColor = "Orange" Then
                txtColor.SelectedIndex = 3
            ElseIf mColor = "Pink" Then
                txtColor.SelectedIndex = 4
            ElseIf mColor = "Red" Then
                txtColor.SelectedIndex = 5
            End If

        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' All entry errors are collected and shown together, and the form stays open. Otherwise the
    ''' menu and item rows are written and the form returns OK.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'This is the data for the error message popup
        Dim mDialogText As String = ""

        ' A blank modifier becomes 0 before validation, so the text box shows 0 even when the save
        ' is refused.
        If txtVIPPoints.Text = "" Then
            txtVIPPoints.Text = "0"
        End If

        'Checking to see if the text boxes contain acceptable data.  If they are not, then you are told what errors you have
        If txtName.Text = "" Then
            mDialogText &= "You must enter a name for the item." & vbNewLine
        End If

        If txtPrice.Text = "" Then
            mDialogText &= "You must enter a price for this item." & vbNewLine
        End If

        ' IsNumeric is False for an empty string, so a blank price produces both price messages.
        If IsNumeric(txtPrice.Text) = False Then
            mDialogText &= "Price must be a positive number."
        End If

        'Is the dialog text an indication that there is data entry mistakes
        If mDialogText <> "" Then
            'If so we show the error message
            Using TextMessage As New frmDialog(mDialogText)
                TextMessage.ShowDialog()
            End Using
        Else


            'Removing any specials entry for this item
            SQL = "DELETE FROM menu_specials WHERE menu_id = '" & mItemID & "'"
            Query.NonQuery(SQL)

            'Does the menu have an ITEM ID already - this is only used in the situation where we are editing an item
            If mItemID <> 0 Then
                'We are updateing an existing menu entry (with the ITEM ID)
                SQL = "UPDATE menu_menus SET menu_name = '" & txtName.Text.Replace("'", "''") & "', menu_abb = '', color = '" & txtColor.SelectedItem & "', sub_items = 'N', hasOnline = 'N', hasTakeout = 'Y', hasDelivery = 'Y', hasDineIn = 'Y', hasTable = 'Y', hasBar = 'Y' WHERE menu_id = '" & mItemID & "'"
                ' Every save resets the abbreviation and the sub-item and order-type flags to the
                ' same fixed values.
                Query.NonQuery(SQL)

                'See if the current group does not have exactly one active item yet.
                SQL = "SELECT COUNT(*) AS total FROM menu_items WHERE menu_id = '" & mItemID & "' AND active = 'Y'"

                ' Unless exactly one active row exists for this menu (none after a deactivation,
                ' or several), every row for it is set inactive and a new row with the entered
                ' values is added.
                If Query.SelectInteger(SQL, 0) <> 1 Then
                    'Updating any inactive items in the group before adding another to the group.  If there are no items 
                    'left in the group when an item is deleted then we must set the item to active again when saving
                    SQL = "UPDATE menu_items SET active = 'N' WHERE menu_id = '" & mItemID & "'"
                    Query.NonQuery(SQL)

                    ' item_type is always 'G' and the printer, KDS, tax and report fields are
                    ' always zero on every save path.
                    SQL = "INSERT INTO menu_items (menu_id, item_name, item_abb, item_desc, item_price, printer, printer2, kds1, kds2, taxable, report_category, barcode, isApp, isDrink, item_type, giftcard_value, vip_points) VALUES ('" & mItemID & "','" & txtName.Text.Replace("'", "''") & "','','','" & txtPrice.Text.Replace("'", "''") & "','0','0','0','0','0','0','','N','N','G','" & txtValue.Text.Replace("'", "''") & "','" & txtVIPPoints.Text.Replace("'", "''") & "')"
                    Query.NonQuery(SQL)

                    SQL = "SELECT MAX(item_id) AS itemID FROM menu_items"

                Else
                    'We are only updating the existing item in the group
                    SQL = "UPDATE menu_items SET item_name = '" & txtName.Text.Replace("'", "''") & "', item_abb = '', item_desc = '', item_price = '" & txtPrice.Text.Replace("'", "''") & "', printer = '0', printer2 = '0', kds1 = '0', kds2 = '0', taxable = '0', report_category = '0', barcode = '', isApp = 'N', isDrink = 'N', item_type = 'G', giftcard_value = '" & txtValue.Text.Replace("'", "''") & "', vip_points = '" & txtVIPPoints.Text.Replace("'", "''") & "' WHERE menu_id = '" & mItemID & "'"
                    ' The WHERE clause matches every row with this menu_id, inactive ones
                    ' included.
                    Query.NonQuery(SQL)

                End If
            Else
                'We are adding a new item
                SQL = "INSERT INTO menu_menus (menu_name, menu_abb, cat_id, slot, color, sub_items, hasOnline, hasTakeout, hasDelivery, hasDineIn, hasTable, hasBar) VALUES ('" & txtName.Text.Replace("'", "''") & "','','" & mCatID & "','" & mSlot & "','" & txtColor.SelectedItem & "','N','N','Y','Y','Y','Y','Y')"
                Query.NonQuery(SQL)

                'We have to get the menu id for the newly added group
                SQL = "SELECT MAX(menu_id) AS menu_id FROM menu_menus"
                ' The menu_items row inserted next is linked to this menu_id.
                mItemID = Query.SelectInteger(SQL, 0)

                'Adding the new data to the menu_items table for specials overview
                SQL = "INSERT INTO menu_items (menu_id, item_name, item_abb, item_desc, item_price, printer, printer2, kds1, kds2, taxable, report_category, barcode, isApp, isDrink, item_type, giftcard_value, vip_points) VALUES ('" & mItemID & "','" & txtName.Text.Replace("'", "''") & "','','','" & txtPrice.Text.Replace("'", "''") & "','0','0','0','0','0','0','','N','N','G','" & txtValue.Text.Replace("'", "''") & "','" & txtVIPPoints.Text.Replace("'", "''") & "')"
                Query.NonQuery(SQL)

                'We get the ITEM ID of the current menu_item as it would be different from the menu_id
                SQL = "SELECT MAX(item_id) AS itemID FROM menu_items WHERE menu_id = '" & mItemID & "'"
                Dim newItemID As Integer = Query.SelectInteger(SQL, 0)

            End If

            'finished updating data
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Rows are deactivated rather than removed, after a confirmation that names the recommended
    ''' sets and specials using this menu.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        'Security or human error procedure - are you sure you want to delete the item
        'This is the data for the confirnation popup
        Dim mTxt As String = "Are you sure you want to delete this item and all sub-items?"

        'We need to check if this items is attached to any of the recommended sets menus
        SQL = "SELECT set_name FROM menu_recommended_set WHERE item_id IN (SELECT item_id FROM menu_items WHERE menu_id = " & mItemID & ")"

        Try
            myConn = New SqlConnection(MELRATRA.Security.returnConnStr(""))
            myConn.Open()

            ''Creating the C-style command
            myCommand = New SqlCommand(SQL, myConn)

            ''Creating the pointer used to read all the columns entered
            myReader = myCommand.ExecuteReader()

            ' Each name is followed by ", ", so the list keeps a trailing separator. For example,
            ' sets A and B give "...Specials - A, B, ".
            If myReader.HasRows Then
                mTxt = "Deleting this item will affect the following Recommended Sets and Specials - "
            End If

            Do While myReader.Read()

                mTxt &= myReader.GetString(0) & ", "

            Loop
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()
        Catch ex As Exception
            ' A failed lookup is only logged. The confirmation is still shown with whatever text
            ' was built so far.
            ErrorLog.AppEventLog(ex, SQL)
            myConn.Dispose()
        End Try

        SQL = "SELECT menu_name FROM menu_menus WHERE menu_id IN (SELECT menu_id FROM menu_specials_groups WHERE group_id IN (SELECT group_id FROM menu_specials_items WHERE item_id IN (SELECT item_id FROM menu_items WHERE menu_id = " & mItemID & ")))"

        Try
            myConn = New SqlConnection(MELRATRA.Security.returnConnStr(""))
            myConn.Open()

            ''Creating the C-style command
            myCommand = New SqlCommand(SQL, myConn)

            ''Creating the pointer used to read all the columns entered
            myReader = myCommand.ExecuteReader()

            ' The specials header replaces the text only while it still equals the opening
            ' question, meaning no recommended sets were found. Otherwise special names are
            ' appended to the same list. This literal must stay identical to the one set at the
            ' top of the method.
            If myReader.HasRows And mTxt = "Are you sure you want to delete this item and all sub-items?" Then
                mTxt = "Deleting this item will affect the following Specials - "
            End If

            Do While myReader.Read()

                mTxt &= myReader.GetString(0) & ", "

            Loop
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, SQL)
            myConn.Dispose()
        End Try

        Using ConfirmDialog As New frmConfirm(mTxt, False, "", "")
            ' Any answer other than Yes leaves the form open with nothing changed.
            If ConfirmDialog.ShowDialog = Windows.Forms.DialogResult.Yes Then
                'We need to inactivate the menu menu item
                SQL = "UPDATE menu_menus SET active = 'N' WHERE menu_id = " & mItemID
                ' Both tables are keyed by menu_id, so every item row of this menu is deactivated
                ' as well.
                Query.NonQuery(SQL)
                'We need to inactivate the menu item
                SQL = "UPDATE menu_items SET active = 'N' WHERE menu_id = " & mItemID
                Query.NonQuery(SQL)

                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End Using

    End Sub

End Class
