' Links menu items to option sets, type sets, time sets, recommended sets and counters, with a
' category combo narrowing the item list. Picking an item reloads each checked list from the
' database and ticks the rows already linked to it. Each later tick or untick then inserts or
' deletes one link row at once through Query.NonQuery. The okToInsert field is shared by every
' loader and check handler: it is off while lists are filled, so the loaders' own SetItemChecked
' calls, which raise ItemCheck, write nothing back. The loaders also share one connection,
' command, reader and SQL field, replaced on each call.
Imports MELRATRA
Imports System.Data.SqlClient


Public Class frmMenu_Sets

#Region "Standard Declarations"

    Dim SQL As String
    ''' <summary>
    ''' Read once when the form is built; every loader except PopulateSets, and the Query helper,
    ''' use this same string.
    ''' </summary>
    Dim myConnString As String = Security.returnConnStr("")
    Dim myConn As New SqlConnection(myConnString)
    Dim myCommand As SqlCommand
    Dim myReader As SqlDataReader
    Dim Query As New MELRATRA.Query(myConnString)
    ''' <summary>
    ''' True only outside loading; the ItemCheck handlers write nothing while it is False.
    ''' </summary>
    Dim okToInsert As Boolean = True

#End Region

#Region "Form Loading and Functions"

    Public Sub New()

        InitializeComponent()

        ' Runs after InitializeComponent because the theme walks Me.Controls, which that call
        ' fills.
        My.Forms.frmLogin.setFormBackground(Me, False)
        My.Forms.frmLogin.applyTheme(Me.Controls)

    End Sub

    Private Sub frmMenu_Optionssets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' No item is selected yet, so no checked list is filled here; the flag is still held off
        ' until both loaders finish.
        okToInsert = False
        PopulateCategory()
        ' Category id 0 adds no filter, matching the "All Groups" entry that PopulateCategory puts
        ' first.
        PopulateItems(0)

        okToInsert = True

    End Sub

    ''' <summary>
    ''' Ticks time sets by the item's menu, not by the item: the item's menu_id is looked up, then
    ''' menu_menu2timeset is searched for that menu and each time set.
    ''' </summary>
    Private Sub PopulateTimeset(ByVal itemID As Integer)

        lbxTimeSets.Items.Clear()

        SQL = "SELECT timeset_id, timeset_name FROM menu_timesets " & _
              "ORDER BY timeset_name"

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            ' The reader stays open while Query runs its lookups for each row; reassigning SQL
            ' inside the loop does not disturb it, since the command already holds its text.
            myReader = myCommand.ExecuteReader()
            While myReader.Read()
                Dim this As New Category(CInt(myReader.GetValue(0)), myReader.GetString(1))
                lbxTimeSets.Items.Add(this)

                'is it already assigned to the item?
                Dim menu_id As Integer
                SQL = "SELECT menu_id FROM menu_items WHERE item_id = '" & itemID & "'"
                menu_id = Query.SelectInteger(SQL, 0)
                SQL = "SELECT timeset_id FROM menu_menu2timeset WHERE timeset_id = '" & myReader.GetValue(0) & "' AND menu_id = '" & menu_id & "'"
                If Query.SelectInteger(SQL, 0) <> 0 Then
                    ' Items.Count - 1 is the index of the row added just above.
                    lbxTimeSets.SetItemChecked(lbxTimeSets.Items.Count - 1, True)
                End If

            End While
            myReader.Close()
            myConn.Close()
            myConn.Dispose()

        Catch ex As SqlException
            ' On a database error the message is shown without blocking and the connection is
            ' disposed; rows added before the error stay in the list.
            Dim dialog As New frmDialog("An error has occured with the database connection." & vbCrLf & _
            "Error: " & ex.Message)
            dialog.Show()
            myConn.Dispose()
        End Try

    End Sub

    Private Sub PopulateCategory()

        cmbCategory.Items.Clear()

        ' Id 0 stands for no category filter when passed on to PopulateItems.
        Dim this As New Category(0, "All Groups")
        cmbCategory.Items.Add(this)

        SQL = "SELECT cat_id, cat_name FROM menu_category ORDER BY cat_name"
        Try

            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()

            While myReader.Read()
                Dim Category As New Category(CInt(myReader.GetValue(0)), myReader.GetString(1))
                cmbCategory.Items.Add(Category)
            End While


            myReader.Close()
            myConn.Close()
            myConn.Dispose()

        Catch ex As SqlException

            Dim dialog As New frmDialog("An error has occured with the database connection." & vbCrLf & _
            "Error: " & ex.Message)

            dialog.Show()
            myConn.Dispose()
        End Try

        ' SelectionChangeCommitted is raised only by user choices, so this does not reload the
        ' items; Load calls PopulateItems(0) itself.
        cmbCategory.SelectedIndex = 0

    End Sub

    Private Sub PopulateItems(ByVal catID As Integer)

        lbxItems.Items.Clear()

        Dim criteria As String = ""
        ' For catID 5, only items whose menu_id belongs to a menu in category 5 are kept; for 0
        ' the clause stays empty.
        If catID <> 0 Then criteria = "AND menu_id IN (SELECT menu_id FROM menu_menus WHERE cat_id = '" & catID & "')"

        ' Item id 0 and inactive items are left out; each entry shows the name followed by its
        ' price in the current culture's currency format in brackets.
        SQL = "SELECT item_id, item_name, item_price FROM menu_items WHERE item_id <> 0 " & criteria & " AND active = 'Y' ORDER BY item_name"

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read()
                Dim Category As New Category(CInt(myReader.GetValue(0)), myReader.GetString(1) & " (" & Format(myReader.GetDecimal(2), "c") & ")")
                lbxItems.Items.Add(Category)
            End While
            myReader.Close()
            myConn.Close()
            myConn.Dispose()

        Catch ex As SqlException
            Dim dialog As New frmDialog("An error has occured with the database connection." & vbCrLf & _
            "Error: " & ex.Message)
            dialog.Show()
            myConn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Only type 'O' sets are listed here; PopulateTypesets takes 'S' and 'W', but both lists store
    ''' their links in menu_item2optionset.
    ''' </summary>
    Private Sub PopulateOptionsets(ByVal itemID As Integer)

        lbxOptionsets.Items.Clear()

        SQL = "SELECT optionset_id, optionset_name FROM menu_optionsets " & _
              "WHERE type = 'O' ORDER BY optionset_name"

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read()
                Dim this As New Category(CInt(myReader.GetValue(0)), myReader.GetString(1))
                lbxOptionsets.Items.Add(this)

                'is it already assigned to the item?
                SQL = "SELECT optionset_id FROM menu_item2optionset WHERE optionset_id = '" & myReader.GetValue(0) & "' AND item_id = '" & itemID & "'"
                If Query.SelectInteger(SQL, 0) <> 0 Then
                    lbxOptionsets.SetItemChecked(lbxOptionsets.Items.Count - 1, True)
                End If

            End While
            myReader.Close()
            myConn.Close()
            myConn.Dispose()

        Catch ex As SqlException
            Dim dialog As New frmDialog("An error has occured with the database connection." & vbCrLf & _
            "Error: " & ex.Message)
            dialog.Show()
            myConn.Dispose()
        End Try

    End Sub

    Private Sub PopulateTypesets(ByVal itemID As Integer)

        lbxTypesets.Items.Clear()

        SQL = "SELECT optionset_id, optionset_name FROM menu_optionsets " & _
              "WHERE type = 'S' OR type = 'W' ORDER BY optionset_name"

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read()
                Dim this As New Category(CInt(myReader.GetValue(0)), myReader.GetString(1))
                lbxTypesets.Items.Add(this)

                'is it already assigned to the item?
                SQL = "SELECT optionset_id FROM menu_item2optionset WHERE optionset_id = '" & myReader.GetValue(0) & "' AND item_id = '" & itemID & "'"
                If Query.SelectInteger(SQL, 0) <> 0 Then
                    lbxTypesets.SetItemChecked(lbxTypesets.Items.Count - 1, True)
                End If

            End While
            myReader.Close()
            myConn.Close()
            myConn.Dispose()

        Catch ex As SqlException
            Dim dialog As New frmDialog("An error has occured with the database connection." & vbCrLf & _
            "Error: " & ex.Message)
            dialog.Show()
            myConn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' A counter counts as linked when a menu_item2counter row returns the item's id, which is
    ''' never 0 because PopulateItems leaves out item 0.
    ''' </summary>
    Private Sub PopulateCounterSets(ByVal itemID As Integer)

        lbxCounterSets.Items.Clear()

        SQL = "SELECT id, counter_name FROM menu_counters ORDER BY counter_name"

        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read()
                Dim this As New Category(CInt(myReader.GetValue(0)), myReader.GetString(1))
                lbxCounterSets.Items.Add(this)

                'is it already assigned to the item?
                SQL = "SELECT item_id FROM menu_item2counter WHERE counter_id = '" & myReader.GetValue(0) & "' AND item_id = '" & itemID & "'"
                If Query.SelectInteger(SQL, 0) <> 0 Then
                    lbxCounterSets.SetItemChecked(lbxCounterSets.Items.Count - 1, True)
                End If

            End While
            myReader.Close()
            myConn.Close()
            myConn.Dispose()

        Catch ex As SqlException
            Dim dialog As New frmDialog("An error has occured with the database connection." & vbCrLf & _
            "Error: " & ex.Message)
            dialog.Show()
            myConn.Dispose()
        End Try

    End Sub

#End Region

#Region "Actions"

    Private Sub SelectionChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCategory.SelectionChangeCommitted

        ' Passes 0 for "All Groups", which PopulateItems treats as no filter.
        PopulateItems(CType(cmbCategory.SelectedItem, Category)._CatID)

    End Sub

    Private Sub SelectionChangeItems(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxItems.SelectedIndexChanged

        ' Every loader below ticks its rows with SetItemChecked, so writing is blocked until all
        ' are done.
        okToInsert = False

        If lbxItems.SelectedIndex >= 0 Then
            PopulateOptionsets(CType(lbxItems.SelectedItem, Category)._CatID)
            PopulateTypesets(CType(lbxItems.SelectedItem, Category)._CatID)
            PopulateTimeset(CType(lbxItems.SelectedItem, Category)._CatID)
            ' PopulateSets turns okToInsert back on at its end, so the next line switches it off
            ' again; without that, ticking counters here would insert their existing links a
            ' second time.
            PopulateSets(CType(lbxItems.SelectedItem, Category)._CatID)
            okToInsert = False
            PopulateCounterSets(CType(lbxItems.SelectedItem, Category)._CatID)
        End If

        okToInsert = True

    End Sub

    ''' <summary>
    ''' Handles both the option and type set lists, which write to one table; the sender tells which
    ''' list's row changed.
    ''' </summary>
    Private Sub CheckChange(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles _
    lbxTypesets.ItemCheck, lbxOptionsets.ItemCheck

        ' ItemCheck is raised before the box changes, so e.NewValue is the state being set; an
        ' indeterminate state falls through and writes nothing.
        If okToInsert = True And lbxItems.SelectedIndex >= 0 Then
            Select Case e.NewValue
                Case CheckState.Checked
                    SQL = "INSERT INTO menu_item2optionset (optionset_id, item_id) VALUES ('" & _
                    CType(CType(sender, ListBox).Items(e.Index), Category)._CatID & "','" & _
                    CType(lbxItems.SelectedItem, Category)._CatID & "')"
                    Query.NonQuery(SQL)
                Case CheckState.Unchecked
                    SQL = "DELETE FROM menu_item2optionset WHERE optionset_id = '" & _
                    CType(CType(sender, ListBox).Items(e.Index), Category)._CatID & "' AND item_id = '" & CType(lbxItems.SelectedItem, Category)._CatID & "'"
                    Query.NonQuery(SQL)
            End Select
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Closes the form; every change has already been saved as it was made.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Writes the link against the selected item's menu, looked up first, so ticking a time set
    ''' here applies to every item sharing that menu.
    ''' </summary>
    Private Sub lbxTimeSets_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lbxTimeSets.ItemCheck

        If okToInsert = True And lbxItems.SelectedIndex >= 0 Then

            Dim menu_id As Integer
            SQL = "SELECT menu_id FROM menu_items WHERE item_id = '" & CType(lbxItems.SelectedItem, Category)._CatID & "'"
            menu_id = Query.SelectInteger(SQL, 0)

            Select Case e.NewValue
                Case CheckState.Checked
                    SQL = "INSERT INTO menu_menu2timeset (timeset_id, menu_id) VALUES ('" & _
                    CType(CType(sender, ListBox).Items(e.Index), Category)._CatID & "','" & _
                    menu_id & "')"
                    Query.NonQuery(SQL)
                Case CheckState.Unchecked
                    SQL = "DELETE FROM menu_menu2timeset WHERE timeset_id = '" & _
                    CType(CType(sender, ListBox).Items(e.Index), Category)._CatID & "' AND menu_id = '" & menu_id & "'"
                    Query.NonQuery(SQL)
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Fills the recommended list and ticks the sets linked to selectID; it manages okToInsert
    ''' itself and leaves it True when done.
    ''' </summary>
    Private Sub PopulateSets(Optional ByVal selectID As Integer = 0)

        lbxRecommended.Items.Clear()
        okToInsert = False

        SQL = "SELECT set_id, set_name FROM menu_recommended_set ORDER BY set_name"

        Try
            ' Builds the connection string again here rather than using the myConnString field.
            myConn = New SqlConnection(MELRATRA.Security.returnConnStr(""))
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read()
                Dim Category As New Category(CInt(myReader.GetValue(0)), myReader.GetString(1))
                lbxRecommended.Items.Add(Category)

                ' Selects null because only the row count matters; any matching row ticks the set.
                SQL = "SELECT null FROM menu_item2recommended WHERE set_id = " & myReader.GetValue(0) & " AND item_id = " & selectID
                If Query.NumRows(SQL) > 0 Then lbxRecommended.SetItemChecked(lbxRecommended.Items.Count - 1, True)
            End While
            myReader.Close()
            myConn.Close()
            myConn.Dispose()

        Catch ex As SqlException

            Dim dialog As New frmDialog("An error has occured with the database connection." & vbCrLf & _
            "Error: " & ex.Message)

            dialog.Show()
            myConn.Dispose()
        End Try

        okToInsert = True

    End Sub

    Private Sub lbxRecommended_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lbxRecommended.ItemCheck

        ' A change is saved only while a row of this list and an item are selected, on top of
        ' the okToInsert rule.
        If okToInsert = True And lbxRecommended.SelectedIndex >= 0 And lbxItems.SelectedIndex >= 0 Then
            Select Case e.NewValue
                Case CheckState.Checked
                    SQL = "INSERT INTO menu_item2recommended (item_id, set_id) VALUES ('" & _
                    CType(lbxItems.SelectedItem, Category)._CatID & "','" & _
                    CType(CType(sender, ListBox).Items(e.Index), Category)._CatID & "')"
                    Query.NonQuery(SQL)
                Case CheckState.Unchecked
                    SQL = "DELETE FROM menu_item2recommended WHERE item_id = '" & CType(lbxItems.SelectedItem, Category)._CatID & _
                    "' AND set_id = '" & CType(CType(sender, ListBox).Items(e.Index), Category)._CatID & "'"
                    Query.NonQuery(SQL)
            End Select
        End If

    End Sub

    Private Sub lbxCounterSets_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lbxCounterSets.ItemCheck

        If okToInsert = True And lbxItems.SelectedIndex >= 0 Then
            Select Case e.NewValue
                Case CheckState.Checked
                    SQL = "INSERT INTO menu_item2counter (counter_id, item_id) VALUES ('" & _
                    CType(CType(sender, ListBox).Items(e.Index), Category)._CatID & "','" & _
                    CType(lbxItems.SelectedItem, Category)._CatID & "')"
                    Query.NonQuery(SQL)
                Case CheckState.Unchecked
                    SQL = "DELETE FROM menu_item2counter WHERE counter_id = '" & CType(CType(sender, ListBox).Items(e.Index), Category)._CatID & "' AND item_id = '" & CType(lbxItems.SelectedItem, Category)._CatID & "'"
                    Query.NonQuery(SQL)
            End Select
        End If

    End Sub

#End Region

End Class
