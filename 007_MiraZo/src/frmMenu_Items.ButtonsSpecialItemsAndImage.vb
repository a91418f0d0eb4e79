' Handles the menu-item editor's buttons and check boxes. Child dialogs for sub-items, specials
' groups and gift cards receive mItemID, and sub-items, specials groups and images call SaveItem
' before their dialog opens. Deleting flags rows inactive rather than removing them. The four type
' check boxes keep one panel layout at a time. A chosen picture is stored as a blob and the image
' button is re-themed. Ten price levels are derived from the base price. The form-level SQL,
' myConn, myCommand and myReader variables are shared and overwritten by each query here.
Imports System.Data.SqlClient

Partial Public Class frmMenu_Items
    Inherits System.Windows.Forms.Form

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        SaveItem()
        ' The sub-items dialog opens modally whatever SaveItem did, and its result is not
        ' examined.
        Using f As New frmMenu_Items_Sub(mItemID)
            f.ShowDialog()
        End Using
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim msg As String = "Are you sure you want to delete this item and all sub-items?"
        Using f As New frmConfirm(msg, False, "", "")
            ' Only an explicit Yes from the confirmation form runs the updates; any other result
            ' leaves the data untouched.
            If f.ShowDialog() = DialogResult.Yes Then
                ' Rows are flagged with active = 'N' rather than deleted, so they remain in both
                ' tables.
                SQL = "UPDATE menu_menus SET active = 'N' WHERE menu_id = " & mItemID
                Query.NonQuery(SQL)

                ' Marks every menu_items row whose menu_id is this item, which covers the
                ' sub-items named in the prompt.
                SQL = "UPDATE menu_items SET active = 'N' WHERE menu_id = " & mItemID
                Query.NonQuery(SQL)

                ' Returning OK tells the caller that the item changed.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End Using
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        SaveItem()
        ' Group id 0 is passed here, while Button5 passes the selected group's _CatID; the list
        ' reloads only when the dialog returns OK.
        Using f As New frmMenu_Specials_Group(0, mItemID)
            If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                PopulateSpecialItems()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Fills lbxSpeialItems with one Category per specials group of this item, built from group_id
    ''' and group_name.
    ''' </summary>
    Private Sub PopulateSpecialItems()
        Dim CurrentItem As Category

        lbxSpeialItems.Items.Clear()

        ' When mItemID is 0 the list is left empty and no query runs.
        If mItemID <> 0 Then
            SQL = "SELECT group_id, group_name FROM menu_specials_groups WHERE menu_id = '" & mItemID & "'"
            Try
                myConn = New SqlClient.SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlClient.SqlCommand(SQL, myConn)
                myReader = myCommand.ExecuteReader

                Do While myReader.Read = True
                    CurrentItem = New Category(myReader.GetValue(0), myReader.GetString(1))
                    lbxSpeialItems.Items.Add(CurrentItem)
                Loop

                myReader.Close()
                myConn.Close()

                myConn.Dispose()
            Catch exp As SqlClient.SqlException
                Dim msg As New frmDialog("An error has occured with the database connection." & vbCrLf & _
                            "Error: " & exp.Message)
                msg.Show()
                myConn.Dispose()

            End Try
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim CurrentItem As Category
        CurrentItem = lbxSpeialItems.SelectedItem
        If CurrentItem Is Nothing Then Exit Sub
        Using f As New frmMenu_Specials_Group(CurrentItem._CatID, mItemID)
            If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                PopulateSpecialItems()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The Click event is raised by user clicks, not by setting CheckState in code, so clearing the
    ''' other boxes here does not run their handlers.
    ''' </summary>
    Private Sub chkSpecial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSpecial.Click
        If chkSpecial.CheckState = CheckState.Checked Then
            pnlNoSub.Visible = False
            pnlPriceLevels.Visible = False
            pnlSub.Visible = False
            pnlSpecial.Visible = True

            chkSubItems.CheckState = CheckState.Unchecked
            chkOpenItem.Checked = False
            chkOpenOption.Checked = False
        Else
            pnlNoSub.Visible = True
            pnlPriceLevels.Visible = True
            pnlSpecial.Visible = False
        End If
    End Sub

    Private Sub chkSubItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSubItems.Click
        If chkSubItems.CheckState = CheckState.Checked Then
            pnlSub.Visible = True
            pnlNoSub.Visible = False
            pnlPriceLevels.Visible = False
            pnlSpecial.Visible = False

            chkSpecial.CheckState = CheckState.Unchecked
            chkOpenItem.Checked = False
            chkOpenOption.Checked = False
        Else
            pnlNoSub.Visible = True
            pnlPriceLevels.Visible = True
            pnlSub.Visible = False
            pnlSpecial.Visible = False
            chkSpecial.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Open item and open option both hide every pricing panel, because neither layout shows a
    ''' fixed price.
    ''' </summary>
    Private Sub chkOpenItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOpenItem.Click
        If chkOpenItem.CheckState = CheckState.Checked Then
            pnlSub.Visible = False
            pnlNoSub.Visible = False
            pnlPriceLevels.Visible = False
            pnlSpecial.Visible = False

            chkSpecial.CheckState = CheckState.Unchecked
            chkOpenItem.Checked = True
            chkSubItems.CheckState = CheckState.Unchecked
            chkOpenOption.Checked = False

        Else
            pnlNoSub.Visible = True
            pnlPriceLevels.Visible = True
            pnlSub.Visible = False
            pnlSpecial.Visible = False
            chkOpenItem.CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub chkOpenOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOpenOption.Click
        If chkOpenOption.CheckState = CheckState.Checked Then
            pnlSub.Visible = False
            pnlNoSub.Visible = False
            pnlPriceLevels.Visible = False
            pnlSpecial.Visible = False

            chkSpecial.CheckState = CheckState.Unchecked
            chkOpenOption.Checked = True
            chkSubItems.CheckState = CheckState.Unchecked
            chkOpenItem.Checked = False
        Else
            pnlNoSub.Visible = True
            pnlPriceLevels.Visible = True
            pnlSub.Visible = False
            pnlSpecial.Visible = False
            chkOpenItem.CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling first makes the timer fire only once, so focus moves to txtName a single time.
        Timer1.Enabled = False
        txtName.Focus()
    End Sub


    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, including changes made in code. In
    ''' either case the gift-card form opens and this form then closes with OK, whatever that dialog
    ''' returned.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Using f As New frmMenu_Items_Giftcard(mItemID, mSlot, mCatID)
            f.ShowDialog()
        End Using
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        'save any pending changes
        SaveItem()

        Dim img As Image
        Dim btnTag As MELRATRA.ButtonTag

        With ImgDialog
            .InitialDirectory = "images"
            .Filter = "All Files|*.*|Bitmaps|*.bmp|GIFs|*.gif|JPEGs|*.jpg"
            .FilterIndex = 0
        End With


        If ImgDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Image.FromFile throws if the file is not a readable image. The old database row is
            ' therefore removed only after the file has loaded, and the image is disposed at once
            ' so the file is not held open.
            img = Image.FromFile(ImgDialog.FileName)
            img.Dispose()
            ' Deleting before inserting keeps at most one picture row per item_id.
            SQL = "DELETE FROM menu_items_images WHERE item_id = " & mItemID
            Query.NonQuery(SQL)

            File2SqlBlob(ImgDialog.FileName)
            ' The path is built from the startup folder and the item id; for example, mItemID 42
            ' gives <startup>/images/custom/i_42.jpg. The same path is stored in the button tag
            ' for the theme call.
            frmMain.GetMenuImage(Application.StartupPath & "/images/custom/i_" & mItemID & ".jpg", mItemID)

            btnTag = New MELRATRA.ButtonTag("", "", "", Application.StartupPath & "/images/custom/i_" & mItemID & ".jpg")
            btnImage.Tag = btnTag

            frmLogin.applyButtonTheme(btnImage)

            ' pos_image = 'Y' marks the item as having a picture; Button8 resets it to 'N'.
            SQL = "UPDATE menu_menus SET pos_image = 'Y' WHERE menu_id = " & mItemID
            Query.NonQuery(SQL)
        End If
    End Sub

    ''' <summary>
    ''' The mItemID parameter shadows the form field, so the caller chooses which item's picture is
    ''' written to DestFilePath.
    ''' </summary>
    Private Sub SqlBlob2File(ByVal DestFilePath As String, ByVal mItemID As Integer)
        Try
            Dim BinaryArray() As Byte

            ' Your SQL, connection and command
            Dim strSQL As String = "SELECT picture FROM menu_items_images WHERE item_id='" & mItemID & "'"
            Using conn As New SqlConnection(myConnString)
            Dim cmd As New SqlCommand(strSQL, conn)

            ' Column ID (should be "0"!)
            Dim columnIndex As Integer = 0

            conn.Open()
            Dim dr As SqlDataReader = cmd.ExecuteReader
            ' Only the first row is read. If none exists, GetBytes throws and the catch block
            ' shows the message with the path.
            dr.Read()

            ' Create an array of bytes to store image
            ReDim BinaryArray(CInt(dr.GetBytes(columnIndex, 0, Nothing, 0, Integer.MaxValue) - 1))

            ' Reads bytestream into your Binary Array
            dr.GetBytes(columnIndex, 0, BinaryArray, 0, BinaryArray.Length)

            dr.Close()
            conn.Close()
            End Using

            ' File.Delete does nothing when the file is absent, and FileMode.Create would
            ' overwrite an existing file anyway.
            System.IO.File.Delete(DestFilePath)
            ' Write the bytes from your Binary Array to create
            ' a new file
            Dim NewFile As New System.IO.FileStream(DestFilePath, IO.FileMode.Create _
                  , IO.FileAccess.Write)
            NewFile.Write(BinaryArray, 0, BinaryArray.Length)
            NewFile.Close()
        Catch ex As Exception
            ' Any failure during the read or the write is reported with the destination path, and
            ' nothing is rethrown.
            MessageBox.Show(ex.Message & vbCrLf & DestFilePath)
        End Try
    End Sub

    Private Sub File2SqlBlob(ByVal SourceFilePath As String)
        Dim conn As New SqlConnection(myConnString)
        Dim cmd As New SqlCommand("INSERT INTO  menu_items_images (item_id, picture) VALUES ('" & mItemID & "',@Picture)", conn)

        ' The picture travels as a parameter holding the whole file read into memory, while
        ' item_id is concatenated into the text.
        Dim param As New SqlParameter("@Picture", System.IO.File.ReadAllBytes(SourceFilePath))

        cmd.Parameters.Add(param)

        conn.Open()
        cmd.ExecuteNonQuery()
        conn.Close()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Removes the stored picture and clears the flag. The button's background is emptied, but
        ' its Tag path is left as it is.
        SQL = "DELETE FROM menu_items_images WHERE item_id = " & mItemID
        Query.NonQuery(SQL)

        SQL = "UPDATE menu_menus SET pos_image = 'N' WHERE menu_id = " & mItemID
        Query.NonQuery(SQL)

        btnImage.BackgroundImage = Nothing
    End Sub


    ''' <summary>
    ''' Each level i uses lblPriceI.Tag to choose the rule and txtPriceI.Tag as its amount. With "P"
    ''' the amount is a percentage of the base: base 10 with Tag 150 gives 15.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If lblPrice1.Tag = "P" Then
            txtPrice1.Text = txtPrice.Text * (txtPrice1.Tag / 100)
        Else
            ' The + is resolved at run time, so it adds numerically only when the Tag holds a
            ' number; a string Tag would be concatenated to the text.
            txtPrice1.Text = txtPrice.Text + txtPrice1.Tag
        End If

        If lblPrice2.Tag = "P" Then
            txtPrice2.Text = txtPrice.Text * (txtPrice2.Tag / 100)
        Else
            txtPrice2.Text = txtPrice.Text + txtPrice2.Tag
        End If

        If lblPrice3.Tag = "P" Then
            txtPrice3.Text = txtPrice.Text * (txtPrice3.Tag / 100)
        Else
            txtPrice3.Text = txtPrice.Text + txtPrice3.Tag
        End If

        If lblPrice4.Tag = "P" Then
            txtPrice4.Text = txtPrice.Text * (txtPrice4.Tag / 100)
        Else
            txtPrice4.Text = txtPrice.Text + txtPrice4.Tag
        End If

        If lblPrice5.Tag = "P" Then
            txtPrice5.Text = txtPrice.Text * (txtPrice5.Tag / 100)
        Else
            txtPrice5.Text = txtPrice.Text + txtPrice5.Tag
        End If

        If lblPrice6.Tag = "P" Then
            txtPrice6.Text = txtPrice.Text * (txtPrice6.Tag / 100)
        Else
            txtPrice6.Text = txtPrice.Text + txtPrice6.Tag
        End If

        If lblPrice7.Tag = "P" Then
            txtPrice7.Text = txtPrice.Text * (txtPrice7.Tag / 100)
        Else
            txtPrice7.Text = txtPrice.Text + txtPrice7.Tag
        End If

        If lblPrice8.Tag = "P" Then
            txtPrice8.Text = txtPrice.Text * (txtPrice8.Tag / 100)
        Else
            txtPrice8.Text = txtPrice.Text + txtPrice8.Tag
        End If

        If lblPrice9.Tag = "P" Then
            txtPrice9.Text = txtPrice.Text * (txtPrice9.Tag / 100)
        Else
            txtPrice9.Text = txtPrice.Text + txtPrice9.Tag
        End If

        If lblPrice10.Tag = "P" Then
            txtPrice10.Text = txtPrice.Text * (txtPrice10.Tag / 100)
        Else
            txtPrice10.Text = txtPrice.Text + txtPrice10.Tag
        End If
    End Sub

    Private Sub chkInventory_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInventory.CheckedChanged
        ' Unchecking does nothing here, so grpInventory stays visible once shown. A blank
        ' inventory name defaults to the item name.
        If chkInventory.CheckState = CheckState.Checked Then
            If txtInvName.Text = "" Then
                txtInvName.Text = txtName.Text
            End If
            grpInventory.Visible = True
        End If
    End Sub

    Private Sub cmbInvUnitType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbInvUnitType.SelectedIndexChanged
        ' The unit list depends on the selected unit type, so it is rebuilt on every selection
        ' change.
        PopulateUnits()
    End Sub
End Class
