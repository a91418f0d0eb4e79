' Manages recommended menu sets. Sets come from menu_recommended_set. Selecting a set lists every
' active menu item and checks those linked to that set in menu_recommended_items. Checking or
' unchecking an item writes or deletes its link row at once. The flags okToPopulate and okToInsert
' keep the events raised while the lists are being filled from reloading items or writing rows.
' Adding a set reloads the list with the new set selected, and deleting a set removes its item
' links first and then the set itself.
Imports System.Data.SqlClient

Public Class frmMenu_Recommended
    Private SQL As String
    Private myConnString As String = MELRATRA.Security.returnConnStr("")
    Private myConn As New SqlConnection(myConnString)
    Private myCommand As SqlCommand
    Private myReader As SqlDataReader
    Private Query As New MELRATRA.Query(myConnString)
    ''' <summary>
    ''' Stays False while PopulateSets fills lbxSets. Setting SelectedIndex there raises
    ''' SelectedIndexChanged, and this flag makes that PopulateItems call do nothing, so items load
    ''' once after the sets are in.
    ''' </summary>
    Private okToPopulate As Boolean = True
    ''' <summary>
    ''' Stays False while PopulateItems loads, so its own SetItemChecked calls don't raise ItemCheck
    ''' writes for links that already exist.
    ''' </summary>
    Private okToInsert As Boolean = True

    Public Sub New()
        InitializeComponent()
        frmLogin.setFormBackground(Me, False)
        frmLogin.applyTheme(Me.Controls)
    End Sub

    ''' <summary>
    ''' selectID picks which set ends up selected. For example, after adding a set whose set_id is
    ''' 7, passing 7 selects that row. With the default 0, no set is selected unless one has set_id
    ''' 0.
    ''' </summary>
    Private Sub PopulateSets(Optional selectID As Integer = 0)
        lbxSets.Items.Clear()
        okToPopulate = False

        SQL = "SELECT set_id, set_name FROM menu_recommended_set ORDER BY set_name"

        Try
            myConn = New SqlConnection(MELRATRA.Security.returnConnStr(""))
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            Dim tempCat As Category

            While myReader.Read
                tempCat = New Category(myReader.GetValue(0), myReader.GetString(1))
                lbxSets.Items.Add(tempCat)

                'If a selectID was passed previously, set the selectedIndex to that category
                If (myReader.GetValue(0) = selectID) Then
                    lbxSets.SelectedIndex = lbxSets.Items.Count - 1
                End If
            End While

            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch ex As SqlException
            Dim dialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & ex.Message)
            dialog.Show()
            myConn.Dispose()
        End Try
        ' The items load here because the SelectedIndexChanged raised during the loop found
        ' okToPopulate False.
        okToPopulate = True
        If lbxSets.SelectedIndex >= 0 Then
            PopulateItems(CType(lbxSets.SelectedItem, Category)._CatID)
        End If
    End Sub

    Private Sub frmMenu_Recommended_Load(sender As Object, e As EventArgs) Handles Me.Load
        PopulateSets()
    End Sub

    ''' <summary>
    ''' Loads all active items ordered by menu_id and checks the ones linked to setID. Each item
    ''' runs a further query through Query while myReader is still open on myConn.
    ''' </summary>
    Private Sub PopulateItems(setID As Integer)
        okToInsert = False
        lbxItems.Items.Clear()

        ' When called during PopulateSets, the item list is left cleared and the later call fills
        ' it.
        If okToPopulate = True Then
            SQL = "SELECT item_id, item_name FROM menu_items WHERE active = 'Y' ORDER BY menu_id"

            Try
                myConn = New SqlConnection(MELRATRA.Security.returnConnStr(""))
                myConn.Open()
                myCommand = New SqlCommand(SQL, myConn)
                myReader = myCommand.ExecuteReader()

                Dim tempCat As Category

                While myReader.Read
                    tempCat = New Category(myReader.GetValue(0), myReader.GetString(1))
                    lbxItems.Items.Add(tempCat)

                    SQL = "SELECT item_id FROM menu_recommended_items WHERE item_id = '" & myReader.GetValue(0) & "' AND set_id = '" & setID & "'"

                    ' A nonzero result is taken to mean a link row exists for this item and set.
                    If Query.SelectInteger(SQL, 0) <> 0 Then
                        lbxItems.SetItemChecked(lbxItems.Items.Count - 1, True)
                    End If
                End While

                myReader.Close()
                myConn.Close()
                myConn.Dispose()
            Catch ex As SqlException
                Dim dialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & ex.Message)
                dialog.Show()
                myConn.Dispose()
            End Try
        End If

        ' Reset even after a database error, so later user checks still write.
        okToInsert = True
    End Sub

    Private Sub lbxSets_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbxSets.SelectedIndexChanged
        If lbxSets.SelectedIndex >= 0 Then
            PopulateItems(CType(lbxSets.SelectedItem, Category)._CatID)
        End If
    End Sub

    ''' <summary>
    ''' Inserts a set named from txtName. It then reloads the sets, selecting the highest set_id,
    ''' which is taken to be the set just added.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SQL = "INSERT INTO menu_recommended_set (set_name) VALUES (@set_name)"
        Try
            myConn = New SqlConnection(MELRATRA.Security.returnConnStr(""))
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myCommand.Parameters.AddWithValue("@set_name", txtName.Text)
            myCommand.ExecuteNonQuery()
            myConn.Close()
            myConn.Dispose()
        Catch ex As SqlException
            Dim dialog As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & ex.Message)
            dialog.Show()
            myConn.Dispose()
        End Try
        SQL = "SELECT MAX(set_id) FROM menu_recommended_set"
        PopulateSets(Query.SelectInteger(SQL, 0))
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the check state changes, so e.NewValue is the state being applied.
    ''' Checked inserts a link row and Unchecked deletes it. Indeterminate does nothing.
    ''' </summary>
    Private Sub lbxItems_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles lbxItems.ItemCheck

        ' Only insert into menu_recommended_items table if there is no possible error
        If okToInsert = True And lbxSets.SelectedIndex >= 0 Then

            Select Case e.NewValue
                Case CheckState.Checked

                    ' If checked, insert into table
                    SQL = "INSERT INTO menu_recommended_items (set_id, item_id) VALUES ('" & CType(lbxSets.SelectedItem, Category)._CatID & "','" & CType(CType(sender, ListBox).Items(e.Index), Category)._CatID & "')"
                    Query.NonQuery(SQL)

                Case CheckState.Unchecked

                    ' If unchecked, delete from table
                    SQL = "DELETE FROM menu_recommended_items WHERE set_id = '" & CType(lbxSets.SelectedItem, Category)._CatID & "' AND item_id = '" & CType(CType(sender, ListBox).Items(e.Index), Category)._CatID & "'"
                    Query.NonQuery(SQL)
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Closes the form, returning OK to the caller.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens frmMenu_Recommended_Item modally and disposes it afterwards. The lists on this form
    ''' are not reloaded when it closes.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Using setItem As New frmMenu_Recommended_Item
            setItem.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Any answer other than Yes aborts. Links are removed before the set so no
    ''' menu_recommended_items rows stay for the removed set_id. The list then reloads with no
    ''' selection.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If lbxSets.SelectedIndex >= 0 Then
            Using confirm_Delete As New frmConfirm("Are you sure you wish to delete the selected Recommended Set?", False, "", "")
                If (confirm_Delete.ShowDialog() <> Windows.Forms.DialogResult.Yes) Then Return
            End Using

            ' Delete the Recommended Items
            SQL = "DELETE FROM menu_recommended_items WHERE set_id = " & CType(lbxSets.SelectedItem, Category)._CatID
            Query.NonQuery(SQL)
            ' Delete the Recommended Set
            SQL = "DELETE FROM menu_recommended_set WHERE set_id = " & CType(lbxSets.SelectedItem, Category)._CatID
            Query.NonQuery(SQL)

            ' Repopulate the Recommended Sets
            PopulateSets()

        End If
    End Sub
End Class
