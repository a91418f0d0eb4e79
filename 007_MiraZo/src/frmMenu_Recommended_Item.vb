''' <summary>
''' Lets the user link menu items to recommended sets: lbxSets lists every menu item, and choosing
''' one reloads lbxItems with every recommended set. Sets already linked to that item in
''' menu_item2recommended are ticked. Ticking or unticking a set inserts or deletes the matching
''' link row at once. Two shared flags keep loading from causing side effects: okToPopulate blocks
''' set loading while items are listed, and okToInsert blocks database writes while ticks are
''' restored.
''' </summary>
Public Class frmMenu_Recommended_Item
    Dim SQL As String
    Dim myConnString As String = MELRATRA.Security.returnConnStr("")
    Dim myConn As New SqlClient.SqlConnection(myConnString)
    Dim myCommand As SqlClient.SqlCommand
    Dim myReader As SqlClient.SqlDataReader
    Dim Query As New MELRATRA.Query(myConnString)
    ''' <summary>
    ''' Cleared by PopulateSets so the selection changes raised while lbxSets fills do not run the
    ''' set load in PopulateItems.
    ''' </summary>
    Dim okToPopulate As Boolean = True
    ''' <summary>
    ''' Cleared by PopulateItems so the SetItemChecked calls it makes are not written back as new
    ''' link rows.
    ''' </summary>
    Dim okToInsert As Boolean = True

    Public Sub New()
        InitializeComponent()
        My.Forms.frmLogin.setFormBackground(Me, False)
        My.Forms.frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub frmMenu_Recommended_Item_Load(sender As Object, e As EventArgs) Handles Me.Load
        PopulateSets()
    End Sub

    ''' <summary>
    ''' setID carries the item_id of the item chosen in lbxSets, and each listed set is ticked when
    ''' a link row exists for that set and this item.
    ''' </summary>
    Private Sub PopulateItems(setID As Integer)
        okToInsert = False
        lbxItems.Items.Clear()
        If okToPopulate = True Then
            SQL = "SELECT set_id, set_name FROM menu_recommended_set"
            Try
                myConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
                myConn.Open()
                myCommand = New SqlClient.SqlCommand(SQL, myConn)
                myReader = myCommand.ExecuteReader
                While myReader.Read
                    Dim Item As New Category(myReader.GetValue(0), myReader.GetString(1))
                    lbxItems.Items.Add(Item)
                    SQL = "SELECT set_id FROM menu_item2recommended WHERE set_id = '" & myReader.GetValue(0) & "' AND item_id = '" & setID & "'"
                    ' A nonzero result is taken as an existing link, so the row just added is
                    ' ticked.
                    If Query.SelectInteger(SQL, 0) <> 0 Then
                        lbxItems.SetItemChecked(lbxItems.Items.Count - 1, True)
                    End If
                End While
                myReader.Close()
                myConn.Close()
                myConn.Dispose()
            Catch ex As SqlClient.SqlException
                Dim frmError As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & ex.Message)
                frmError.Show()
                myConn.Dispose()
            End Try
        End If
        okToInsert = True
    End Sub
    ''' <summary>
    ''' Items are listed in name order, and the one whose item_id equals selectID is reselected;
    ''' with the default 0, nothing is selected unless an item has id 0.
    ''' </summary>
    Private Sub PopulateSets(Optional selectID As Integer = 0)
        lbxSets.Items.Clear()
        okToPopulate = False
        SQL = "SELECT item_id, item_name FROM menu_items ORDER BY item_name"
        Try
            myConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
            myConn.Open()
            myCommand = New SqlClient.SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader
            While myReader.Read
                Dim Item As New Category(myReader.GetValue(0), myReader.GetString(1))
                lbxSets.Items.Add(Item)
                ' Selecting here raises SelectedIndexChanged, but PopulateItems skips its load
                ' because okToPopulate is still False.
                If myReader.GetValue(0) = selectID Then
                    lbxSets.SelectedIndex = lbxSets.Items.Count - 1
                End If
            End While
            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch ex As SqlClient.SqlException
            Dim frmError As New frmDialog("An error has occured with the database connection." & vbNewLine & "Error: " & ex.Message)
            frmError.Show()
            myConn.Dispose()
        End Try
        okToPopulate = True
    End Sub

    Private Sub lbxSets_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbxSets.SelectedIndexChanged
        ' The selected item's _CatID, its item_id, decides which sets show as ticked.
        PopulateItems(DirectCast(lbxSets.SelectedItem, Category)._CatID)
    End Sub

    Private Sub lbxItems_ItemCheck(sender As Object, e As System.Windows.Forms.ItemCheckEventArgs) Handles lbxItems.ItemCheck
        ' e.NewValue is the state the row is about to take, so the insert or delete matches the
        ' click; writes are skipped while loading and when no item is selected.
        If okToInsert = True And lbxSets.SelectedIndex >= 0 Then
            Select Case e.NewValue
                Case CheckState.Checked
                    ' The item_id comes from the item selected in lbxSets and the set_id from the
                    ' clicked row in lbxItems.
                    SQL = "INSERT INTO menu_item2recommended (item_id, set_id) VALUES ('" & DirectCast(lbxSets.SelectedItem, Category)._CatID & "','" & DirectCast(DirectCast(sender, ListBox).Items.Item(e.Index), Category)._CatID & "')"
                    Query.NonQuery(SQL)
                Case CheckState.Unchecked
                    SQL = "DELETE FROM menu_item2recommended WHERE item_id = '" & DirectCast(lbxSets.SelectedItem, Category)._CatID & "' AND set_id = '" & DirectCast(DirectCast(sender, ListBox).Items.Item(e.Index), Category)._CatID & "'"
                    Query.NonQuery(SQL)
            End Select
        End If
    End Sub

End Class
