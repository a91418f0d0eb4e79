' Edits one specials group of a menu: its name, its item count and the list of items in it with
' their special prices. A nonzero group id loads the stored group and its items, while zero starts
' a new group. Save either updates or inserts the group, and Delete removes the group and its item
' rows. Adding an item to an unsaved group inserts the group first to get its id. After a child
' dialog returns OK, the item list is rebuilt.
Imports System.Data.SqlClient

Public Class frmMenu_Specials_Group
    ''' <summary>
    ''' Zero means the group is not stored yet; each handler branches on this, and Button6_Click
    ''' sets it after inserting, so a later Save updates rather than inserts again.
    ''' </summary>
    Private mGroupID As Integer
    Private mMenuID As Integer
    Private SQL As String
    Private myConn As New SqlConnection(CStr(MELRATRA.Security.returnConnStr(""))) '- SQL CONNECTION STRING
    Private myCommand As SqlCommand
    Private myReader As SqlDataReader
    Private Query As New MELRATRA.Query(CStr(MELRATRA.Security.returnConnStr(""))) '- QUERY CLASS USED FOR EXCUTING SQL STATEMENTS

    ''' <summary>
    ''' Delete is made visible here only when an existing group is opened.
    ''' </summary>
    Public Sub New(ByVal groupID As Integer, ByVal menuID As Integer)
        InitializeComponent()
        Call frmLogin.setFormBackground(Me, False)
        Call frmLogin.applyTheme(Me.Controls)

        mGroupID = groupID
        mMenuID = menuID
        If mGroupID <> 0 Then
            Call PopulateSpecialItems()

            ' The same statement runs twice, once to read column 0 (name) and once to read column
            ' 1 (item count).
            SQL = "SELECT group_name, num_items FROM menu_specials_groups WHERE group_id = " & mGroupID
            txtName.Text = Query.SelectString(SQL, 0)
            txtItems.Text = CStr(Query.SelectInteger(SQL, 1))
            btnDelete.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch, then looks up each item's name with a separate query per
    ''' row, giving entries such as "Soup - $4.50" for a price of 4.5 under a US culture, since "c"
    ''' formats the price as currency.
    ''' </summary>
    Private Sub PopulateSpecialItems()
        lbxSpeialItems.Items.Clear()

        SQL = "SELECT item_id, special_price FROM menu_specials_items WHERE group_id = '" & mGroupID & "'"
        Try
            ' A fresh connection is made on each call because the Finally block disposes the
            ' previous one.
            myConn = New SqlConnection(CStr(MELRATRA.Security.returnConnStr("")))
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            While (myReader.Read() = True)
                SQL = "SELECT item_name FROM menu_items WHERE item_id = '" & myReader.GetValue(0) & "'"
                ' The item id stored here is read back through _CatID when Button5 opens the
                ' selected item.
                Dim c As Category = New Category(CInt(myReader.GetValue(0)), Query.SelectString(SQL, 0) & " - " & Format(myReader.GetDecimal(1), "c"))
                lbxSpeialItems.Items.Add(c)
            End While

            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch sqlEx As Exception
            Dim d As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & sqlEx.Message)
            d.Show()
            myConn.Dispose()
        Finally
            ' Runs on both success and error, so the reader and connection are released even after
            ' the error dialog is shown.
            If myReader IsNot Nothing Then myReader.Close()
            myConn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Saves the group; the item count goes into the SQL as quoted text taken straight from the
    ''' text box.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If mGroupID <> 0 Then
            SQL = "UPDATE menu_specials_groups SET group_name = '" & Query.EscapeString(txtName.Text) & "', num_items = '" & Query.EscapeString(txtItems.Text) & "' WHERE group_id = " & mGroupID
            Call Query.NonQuery(SQL)
        Else
            SQL = "INSERT INTO menu_specials_groups (menu_id, group_name, num_items) VALUES (" & mMenuID & ",'" & Query.EscapeString(txtName.Text) & "','" & Query.EscapeString(txtItems.Text) & "')"
            Call Query.NonQuery(SQL)
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Anything other than Yes leaves the group untouched.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Using frm As New frmConfirm("Are you sure you wish to delete this item group?", False, "", "")
            If frm.ShowDialog() <> Windows.Forms.DialogResult.Yes Then Exit Sub
        End Using

        SQL = "DELETE FROM menu_specials_groups WHERE group_id = " & mGroupID
        Call Query.NonQuery(SQL)

        SQL = "DELETE FROM menu_specials_items WHERE group_id = " & mGroupID
        Call Query.NonQuery(SQL)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If mGroupID <> 0 Then
            Using frmSpecial As New frmMenu_Specials(0, mGroupID)
                If frmSpecial.ShowDialog() = DialogResult.OK Then
                    Call PopulateSpecialItems()
                End If
            End Using
        Else
            ' Create New Group First
            SQL = "INSERT INTO menu_specials_groups (menu_id, group_name, num_items) VALUES (" & mMenuID & ",'" & Query.EscapeString(txtName.Text) & "','" & Query.EscapeString(txtItems.Text) & "')"
            Using conn As New SqlConnection(CStr(MELRATRA.Security.returnConnStr("")))
                conn.Open()
                ' SCOPE_IDENTITY in the same batch returns the id generated by the insert, cast to
                ' INT so CInt can convert the scalar.
                Using cmd As New SqlCommand(SQL & "; SELECT CAST(SCOPE_IDENTITY() AS INT)", conn)
                    mGroupID = CInt(cmd.ExecuteScalar())
                End Using
            End Using

            ' Passes 0 as the first argument, where Button5 passes the selected item's id.
            Using frmSpecial As New frmMenu_Specials(0, mGroupID)
                If frmSpecial.ShowDialog() = DialogResult.OK Then
                    Call PopulateSpecialItems()
                End If
            End Using
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If lbxSpeialItems.SelectedItem Is Nothing Then Exit Sub

        Using frmSpecial As New frmMenu_Specials(CInt(CType(lbxSpeialItems.SelectedItem, Category)._CatID), mGroupID)
            If frmSpecial.ShowDialog() = DialogResult.OK Then
                Call PopulateSpecialItems()
            End If
        End Using
    End Sub
End Class
