' Edits one POS menu category held in the menu_category table. The constructor turns an absolute
' button slot into a page and an in-page slot. Load either reads the category's stored values into
' the controls or sets defaults for a new one. PopulateTimeset then lists the time sets and checks
' those already linked. Saving writes an UPDATE or an INSERT, and the time-set checklist and the
' image buttons write their changes straight away. mCatID is the shared state: 0 means the
' category is not saved yet, and SaveCat replaces it with the new row's id so later link and image
' writes have a key.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO
Imports MELRATRA

Public Class frmMenu_Cat
    Dim btnCatList As New List(Of Button)
    Dim SQL As String
    ''' <summary>
    ''' One connection string serves both the direct SqlConnection work in PopulateTimeset and
    ''' File2SqlBlob and the Query helper used for every other statement.
    ''' </summary>
    Dim myConnString As String = Security.returnConnStr("")
    Dim myConn As New SqlConnection(myConnString)
    Dim myCommand As SqlCommand
    Dim myReader As SqlDataReader
    Dim Query As New Query(myConnString)
    ''' <summary>
    ''' mSlot is 0 to 15 within a page and mPage is 1 to 3; both are only written to the row when a
    ''' new category is inserted.
    ''' </summary>
    Dim mSlot As Integer
    Dim mPage As Integer
    ''' <summary>
    ''' 0 means a category that has not been saved; any other value is the cat_id being edited.
    ''' </summary>
    Dim mCatID As Integer
    ''' <summary>
    ''' Set while PopulateTimeset fills the checklist, so lbxTimeSets_ItemCheck writes no links for
    ''' checks made in code.
    ''' </summary>
    Dim mLoadingTimesets As Boolean


    Sub New(ByVal catID As Integer, ByVal slot As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        frmLogin.setFormBackground(Me, False)
        frmLogin.applyTheme(Me.Controls)

        ' Sixteen slots per page, for example slot 20 gives page 2, slot 4. A slot outside 0 to 47
        ' leaves both fields at the Integer default of 0.
        If slot >= 0 And slot <= 15 Then
            'screen 1
            Me.mSlot = slot
            Me.mPage = 1
        ElseIf slot >= 16 And slot <= 31 Then
            'screen 2
            Me.mSlot = slot - 16
            Me.mPage = 2
        ElseIf slot >= 32 And slot <= 47 Then
            'screen 3
            Me.mSlot = slot - 32
            Me.mPage = 3
        End If

        If catID <> 0 Then
            btnDelete.Visible = True
        End If

        Me.mCatID = catID
    End Sub

    Private Sub frmMenu_Cat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateTimeset()

        If mCatID <> 0 Then
            Dim colorName As String
            ' Every Query call below passes this same SELECT plus a column index. 0 is the name, 1
            ' the description, 2 the colour, 3 to 8 the six service flags, 9 set_order, 10
            ' online_store and 11 pos_image.
            SQL = "SELECT cat_name, description, color, hasOnline, hasTakeout, hasDelivery, hasDineIn, hasTable, hasBar, set_order, online_store, pos_image FROM menu_category WHERE cat_id = '" & mCatID & "'"

            txtCatName.Text = Query.SelectString(SQL, 0)
            txtDesc.Text = Query.SelectString(SQL, 1)

            ' Flags are stored as "Y" or "N"; any value other than "Y", including an empty one,
            ' unchecks the box.
            If Query.SelectString(SQL, 3) = "Y" Then
                chkOnline.CheckState = CheckState.Checked
            Else
                chkOnline.CheckState = CheckState.Unchecked
            End If

            If Query.SelectString(SQL, 4) = "Y" Then
                chkTakeout.CheckState = CheckState.Checked
            Else
                chkTakeout.CheckState = CheckState.Unchecked
            End If

            If Query.SelectString(SQL, 5) = "Y" Then
                chkDelivery.CheckState = CheckState.Checked
            Else
                chkDelivery.CheckState = CheckState.Unchecked
            End If

            If Query.SelectString(SQL, 6) = "Y" Then
                chkDineIn.CheckState = CheckState.Checked
            Else
                chkDineIn.CheckState = CheckState.Unchecked
            End If

            If Query.SelectString(SQL, 7) = "Y" Then
                chkTable.CheckState = CheckState.Checked
            Else
                chkTable.CheckState = CheckState.Unchecked
            End If

            If Query.SelectString(SQL, 8) = "Y" Then
                chkBar.CheckState = CheckState.Checked
            Else
                chkBar.CheckState = CheckState.Unchecked
            End If

            colorName = Query.SelectString(SQL, 2)

            ' SaveCat stores the selected item's text with spaces removed, so the names here are
            ' in that form. Gray and Brown both select index 1, and an unknown name leaves the
            ' selection unchanged.
            If colorName = "Blue" Then
                txtColor.SelectedIndex = 0
            ElseIf colorName = "Gray" Or colorName = "Brown" Then
                txtColor.SelectedIndex = 1
            ElseIf colorName = "Green" Then
                txtColor.SelectedIndex = 2
            ElseIf colorName = "Orange" Then
                txtColor.SelectedIndex = 3
            ElseIf colorName = "Pink" Then
                txtColor.SelectedIndex = 4
            ElseIf colorName = "Red" Then
                txtColor.SelectedIndex = 5
            ElseIf colorName = "Cardinal" Then
                txtColor.SelectedIndex = 6
            ElseIf colorName = "DarkOrange" Then
                txtColor.SelectedIndex = 7
            ElseIf colorName = "Everglade" Then
                txtColor.SelectedIndex = 8
            ElseIf colorName = "Lima" Then
                txtColor.SelectedIndex = 9
            ElseIf colorName = "PacificBlue" Then
                txtColor.SelectedIndex = 10
            ElseIf colorName = "PaleGreen" Then
                txtColor.SelectedIndex = 11
            ElseIf colorName = "Punch" Then
                txtColor.SelectedIndex = 12
            ElseIf colorName = "Purple" Then
                txtColor.SelectedIndex = 13
            ElseIf colorName = "Teal" Then
                txtColor.SelectedIndex = 14
            ElseIf colorName = "Yellow" Then
                txtColor.SelectedIndex = 15
            End If

            txtPos.Text = Query.SelectDecimal(SQL, 9)

            ' There is no Else branch, so for any value other than "Y" the box keeps whatever
            ' state it had before.
            If Query.SelectString(SQL, 10) = "Y" Then
                chkOnlineStore.CheckState = CheckState.Checked
            End If

            ' With pos_image "Y", the button is pointed at images/custom/c_<cat_id>.jpg under the
            ' startup folder, the same path Button7_Click builds.
            If Query.SelectString(SQL, 11) = "Y" Then
                Me.btnImage.Tag = New ButtonTag("", "", "", Application.StartupPath & "/images/custom/c_" & mCatID & ".jpg")
                frmLogin.applyButtonTheme(Me.btnImage)
            End If

            Me.btnDelete.Visible = True

        Else
            ' A new category starts with the first colour and with every service flag on, which
            ' matches SaveCat's "Y" defaults.
            txtColor.SelectedIndex = 0
            chkOnline.CheckState = CheckState.Checked
            chkTakeout.CheckState = CheckState.Checked
            chkDelivery.CheckState = CheckState.Checked
            chkDineIn.CheckState = CheckState.Checked
            chkTable.CheckState = CheckState.Checked
            chkBar.CheckState = CheckState.Checked
        End If
    End Sub
    ''' <summary>
    ''' Fills the checklist with every time set sorted by name and checks each one that has a
    ''' menu_category2timeset row for mCatID. For a new category the lookups use cat_id 0.
    ''' </summary>
    Private Sub PopulateTimeset()
        Me.lbxTimeSets.Items.Clear()
        mLoadingTimesets = True

        SQL = "SELECT timeset_id, timeset_name FROM menu_timesets ORDER BY timeset_name"

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            While myReader.Read()

                ' Category items carry the timeset_id in the slot that lbxTimeSets_ItemCheck and
                ' SaveCat later read back as _CatID.
                Dim c As New Category(myReader.GetValue(0), myReader.GetString(1))
                lbxTimeSets.Items.Add(c)

                ' Reassigning SQL here does not disturb the open reader, because the command
                ' already holds its own text.
                SQL = "SELECT timeset_id FROM menu_category2timeset WHERE timeset_id = '" & myReader.GetValue(0) & "' AND cat_id = '" & mCatID & "'"
                ' A nonzero result means a link row exists for this time set and category.
                If Query.SelectInteger(SQL, 0) <> 0 Then
                    ' SetItemChecked raises ItemCheck, so lbxTimeSets_ItemCheck runs for every
                    ' time set that is already linked to this category and returns at once
                    ' while mLoadingTimesets is set.
                    lbxTimeSets.SetItemChecked(lbxTimeSets.Items.Count - 1, True)
                End If
            End While
            myReader.Close()
            myConn.Close()
            myConn.Dispose()

        Catch exp As SqlException
            ' The error dialog is shown without waiting, so the list may stay partly filled. The
            ' flag below is still cleared.
            Dim dlg As New frmDialog("An error has occured with the database connection." & vbCrLf & "Error: " & exp.Message)
            dlg.Show()
            myConn.Dispose()

        End Try
        ' Cleared only after loading, so from now on each check the user makes is written at once.
        mLoadingTimesets = False
    End Sub
    ''' <summary>
    ''' Closes with OK after saving so the caller can tell the category changed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SaveCat()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub SaveCat()
        ' The service flags default to "Y" and are turned off only by an Unchecked box, while
        ' online_store defaults to "N" and is turned on only by a Checked box.
        Dim hasOnline As String = "Y"
        Dim hasTakeout As String = "Y"
        Dim hasdelivery As String = "Y"
        Dim hasDineIn As String = "Y"
        Dim hasTable As String = "Y"
        Dim hasBar As String = "Y"
        Dim hasOnlineStore As String = "N"

        If chkOnline.CheckState = CheckState.Unchecked Then
            hasOnline = "N"
        End If

        If chkTakeout.CheckState = CheckState.Unchecked Then
            hasTakeout = "N"
        End If

        If chkDelivery.CheckState = CheckState.Unchecked Then
            hasdelivery = "N"
        End If

        If chkDineIn.CheckState = CheckState.Unchecked Then
            hasDineIn = "N"
        End If

        If chkTable.CheckState = CheckState.Unchecked Then
            hasTable = "N"
        End If

        If chkBar.CheckState = CheckState.Unchecked Then
            hasBar = "N"
        End If

        If chkOnlineStore.CheckState = CheckState.Checked Then
            hasOnlineStore = "Y"
        End If


        If mCatID <> 0 Then

            ' Free-text fields have single quotes doubled so they stay inside the SQL string
            ' literals.
            SQL = "UPDATE menu_category SET cat_name = '" & txtCatName.Text.Replace("'", "''") & "', description = '" & txtDesc.Text.Replace("'", "''") & "', color = '" & txtColor.SelectedItem.ToString.Replace(" ", "") & "', hasOnline = '" & hasOnline & "', hasTakeout = '" & hasTakeout & "', hasDelivery = '" & hasdelivery & "', hasDineIn = '" & hasDineIn _
                & "', hasTable = '" & hasTable & "', hasBar = '" & hasBar & "', set_order = '" & txtPos.Text.Replace("'", "''") & "', online_store = '" & hasOnlineStore & "' " _
                & "WHERE cat_id = '" & mCatID & "'"
            Query.NonQuery(SQL)

            ' The links are rewritten as a whole: every row for the category is deleted, then one
            ' row is inserted per checked time set.
            SQL = "DELETE FROM menu_category2timeset WHERE cat_id = '" & mCatID & "'"
            Query.NonQuery(SQL)

            For Each c As Category In lbxTimeSets.CheckedItems
                SQL = "INSERT INTO menu_category2timeset (timeset_id, cat_id) VALUES ('" & c._CatID & "','" & mCatID & "')"
                Query.NonQuery(SQL)
            Next

        Else

            ' Only the insert writes page and slot, taken from the constructor. No time-set links
            ' are written here because the ItemCheck handler adds them as boxes are checked.
            SQL = "INSERT INTO menu_category (cat_name, description, page, slot, color, hasOnline, hasTakeout, hasDelivery, hasDineIn, hasTable, hasBar, set_order, online_store) " _
                & "VALUES ('" & txtCatName.Text.Replace("'", "''") & "','" & Me.txtDesc.Text.Replace("'", "''") & "','" & mPage & "','" & mSlot & "','" & txtColor.SelectedItem.ToString.Replace(" ", "") & "','" & hasOnline & "','" & hasTakeout & "','" & hasdelivery & "','" & hasDineIn & "','" & hasTable & "','" & hasBar & "','" & txtPos.Text.Replace("'", "''") & "','" & hasOnlineStore & "')"


            Query.NonQuery(SQL)

            ' The new row's id is taken as the largest cat_id, and later saves on this form then
            ' take the UPDATE branch.
            SQL = "SELECT MAX(cat_id) AS cat_id FROM menu_category"
            mCatID = Query.SelectInteger(SQL, 0)

        End If

    End Sub
    ''' <summary>
    ''' Cancel does not undo time-set links or images already written by the handlers.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim dlg As New frmConfirm("Are you sure you want to remove this category and all items under it?", False, "", "")
        Using dlg

            ' Any answer other than Yes leaves the category untouched.
            If dlg.ShowDialog <> DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        SQL = "DELETE FROM menu_category WHERE cat_id = '" & Me.mCatID & "'"
        Query.NonQuery(SQL)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
    ''' <summary>
    ''' Replaces the category's picture with a file the user picks, then points the button at the
    ''' image path and marks pos_image "Y".
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        Dim im As System.Drawing.Image

        Me.imgDialog.InitialDirectory = "images"
        Me.imgDialog.Filter = _
            "All Files|*.*|Bitmaps|*.bmp|GIFs|*.gif|JPEGs|*.jpg"
        Me.imgDialog.FilterIndex = 0

        If Me.imgDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Loading and disposing the file makes a file that cannot be read as an image throw
            ' here, before the old picture is deleted.
            im = System.Drawing.Image.FromFile(Me.imgDialog.FileName)
            im.Dispose()

            ' Deleting first keeps a single menu_category_images row per category.
            SQL = "DELETE FROM menu_category_images WHERE cat_id = " & mCatID
            Query.NonQuery(SQL)

            File2SqlBlob(Me.imgDialog.FileName)

            ' frmMain.GetCatImage receives the same path and id that the button tag is then given.
            frmMain.GetCatImage(Application.StartupPath & "/images/custom/c_" & mCatID & ".jpg", mCatID)

            Me.btnImage.Tag = New ButtonTag("", "", "", Application.StartupPath & "/images/custom/c_" & mCatID & ".jpg")
            frmLogin.applyButtonTheme(Me.btnImage)

            SQL = "UPDATE menu_category SET pos_image = 'Y' WHERE cat_id = " & mCatID
            Query.NonQuery(SQL)

        End If
    End Sub
    ''' <summary>
    ''' Reads the whole file into a byte array sized from the stream length, so an empty file gives
    ''' a zero-length array. The bytes are inserted as a VarBinary parameter while cat_id is written
    ''' into the statement text.
    ''' </summary>
    Private Sub File2SqlBlob(ByVal SourceFilePath As String)
        Dim connStr As String = myConnString
        Dim Conn As New System.Data.SqlClient.SqlConnection(connStr)
        Dim SqlCmd As System.Data.SqlClient.SqlCommand
        SqlCmd = New System.Data.SqlClient.SqlCommand("INSERT INTO  menu_category_images (cat_id, picture) VALUES ('" & mCatID & "',@Picture)", Conn)

        Dim MyFile As New System.IO.FileStream(SourceFilePath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim MyData(CInt(MyFile.Length - 1)) As Byte
        MyFile.Read(MyData, 0, MyData.Length)
        MyFile.Close()

        Dim ParamData As New SqlParameter("@Picture", SqlDbType.VarBinary, MyData.Length, ParameterDirection.Input, False, Nothing, Nothing, Nothing, DataRowVersion.Current, MyData)
        SqlCmd.Parameters.Add(ParamData)
        Conn.Open()
        SqlCmd.ExecuteNonQuery()
        Conn.Close()
    End Sub
    ''' <summary>
    ''' Removes the stored picture, sets pos_image to "N" so Load no longer points the button at an
    ''' image, and clears the button at once.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        SQL = "DELETE FROM menu_category_images WHERE cat_id = " & mCatID
        Query.NonQuery(SQL)
        SQL = "UPDATE menu_category SET pos_image = 'N' WHERE cat_id = " & mCatID
        Query.NonQuery(SQL)

        Me.btnImage.BackgroundImage = Nothing
    End Sub
    ''' <summary>
    ''' Writes each check change straight to menu_category2timeset. ItemCheck fires before the state
    ''' changes, so e.NewValue is the state being applied and e.Index is the item.
    ''' </summary>
    Private Sub lbxTimeSets_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lbxTimeSets.ItemCheck
        If mLoadingTimesets Then
            Exit Sub
        End If
        ' A new category is saved first so that mCatID holds a real id before a link row refers to
        ' it.
        If mCatID = 0 Then
            SaveCat()
        End If

        Select Case e.NewValue
            Case CheckState.Checked
                ' _CatID of the list item holds the timeset_id loaded by PopulateTimeset.
                SQL = "INSERT INTO menu_category2timeset (timeset_id, cat_id) VALUES ('" & DirectCast(DirectCast(sender, ListBox).Items(e.Index), Category)._CatID & "','" & Me.mCatID & "')"
                Query.NonQuery(SQL)

            Case CheckState.Unchecked
                SQL = "DELETE FROM menu_category2timeset WHERE timeset_id = '" & DirectCast(DirectCast(sender, ListBox).Items(e.Index), Category)._CatID & "' AND cat_id = '" & Me.mCatID & "'"
                Query.NonQuery(SQL)

        End Select
    End Sub
End Class
