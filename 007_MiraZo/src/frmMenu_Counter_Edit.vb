' Edits one menu counter: its name, quantity and active flag, plus the active menu items linked to
' it through menu_item2counter. The constructor fills the item picker. For a non-zero counter id
' it also loads the counter row and its linked items; zero means a counter not yet in the
' database. Adding an item while the id is still zero first inserts the counter, so the link is
' written against the id that insert returns. Save then inserts or updates the row.
' ExecuteCounterStatement sets mCounterID and mStatementOK, and the handlers read both right after
' the call to decide whether to go on.
Imports System.Data.SqlClient
Imports MELRATRA

Public Class frmMenu_Counter_Edit

#Region " Variables "
    ''' <summary>
    ''' Zero marks a counter not yet saved; it is replaced by the generated id once an insert
    ''' returns one.
    ''' </summary>
    Private mCounterID As Integer
    Private mSQL As String
    Private mConnString As String = Security.returnConnStr("")
    Private mConn As New SqlConnection(mConnString)
    Private mCommand As SqlCommand
    Private mReader As SqlDataReader
    Private mQuery As New Query(mConnString)
    ''' <summary>
    ''' Callers check this straight after ExecuteCounterStatement, which resets it to False on entry
    ''' so a stale True never carries over.
    ''' </summary>
    Private mStatementOK As Boolean
#End Region

    Public Sub New(ByVal counterID As Integer)
        InitializeComponent()
        frmLogin.setFormBackground(Me, False)
        frmLogin.applyTheme(Me.Controls)
        mCounterID = counterID
        PopulateItems()
        ' The same query is passed to each Select call with the column index to read: 0 is the
        ' name, 1 the quantity, 2 the active flag.
        If Not mCounterID = 0 Then
            mSQL = "SELECT counter_name, quantity, active FROM menu_counters WHERE id = '" & mCounterID & "'"
            txtName.Text = mQuery.SelectString(mSQL, 0)
            txtQty.Text = mQuery.SelectInteger(mSQL, 1)
            ' Index 0 of cmbActive stands for 'Y' and index 1 for any other flag; both save
            ' handlers map it back the same way.
            If mQuery.SelectString(mSQL, 2) = "Y" Then
                cmbActive.SelectedIndex = 0
            Else
                cmbActive.SelectedIndex = 1
            End If
            PopulateCounterItems()
        Else
            ' A new counter starts at index 0, which both save handlers turn into 'Y'.
            cmbActive.SelectedIndex = 0
        End If
    End Sub

#Region " Functions & Subs "

    ''' <summary>
    ''' Fills cmbItems with every active menu item, ordered by name, as Category objects built from
    ''' the item id and name.
    ''' </summary>
    Private Sub PopulateItems()
        Dim counter As Category
        mSQL = "SELECT item_id, item_name FROM menu_items WHERE active = 'Y' ORDER BY item_name"
        Try
            ' A new connection replaces the one created with the field before it is opened.
            mConn = New SqlConnection(Security.returnConnStr(""))
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader
            Do While mReader.Read
                counter = New Category(mReader.GetValue(0), mReader.GetString(1))
                cmbItems.Items.Add(counter)
            Loop
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
            mCommand.Dispose()
        Catch ex As SqlException
            Dim bug As New frmDialog("An error has occured with the database connection." & vbNewLine & _
                   "Error: " & ex.Message)
            bug.Show()
            mConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds lbxItems with the active items linked to mCounterID; clearing first keeps repeated
    ''' calls after add or remove from duplicating entries.
    ''' </summary>
    Private Sub PopulateCounterItems()
        lbxItems.Items.Clear()
        Dim counters As Category
        mSQL = "SELECT item_id, item_name " &
               "FROM menu_items WHERE item_id IN " &
               "(SELECT item_id FROM menu_item2counter WHERE counter_id = '" & mCounterID & "') " &
               "AND active = 'Y' " &
               "ORDER BY item_name"
        Try
            mConn = New SqlConnection(Security.returnConnStr(""))
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader
            Do While mReader.Read
                counters = New Category(mReader.GetValue(0), mReader.GetString(1))

                lbxItems.Items.Add(counters)
            Loop
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
            mCommand.Dispose()
        Catch ex As SqlException
            Dim bug As New frmDialog("An error has occured with the database connection." & vbNewLine & _
                   "Error: " & ex.Message)
            bug.Show()
            mConn.Dispose()
        End Try
    End Sub

    Private Sub ExecuteCounterStatement(ByVal sql As String, ByVal act As String)
        mStatementOK = False
        Try
            Using conn As New SqlConnection(Security.returnConnStr(""))
                Using cmd As New SqlCommand(sql, conn)
                    cmd.Parameters.AddWithValue("@name", txtName.Text)
                    cmd.Parameters.AddWithValue("@qty", txtQty.Text)
                    cmd.Parameters.AddWithValue("@active", act)
                    cmd.Parameters.AddWithValue("@id", mCounterID)
                    conn.Open()
                    ' ExecuteScalar gives the first column of the first row, so only the insert
                    ' ending in SELECT SCOPE_IDENTITY yields an id. The UPDATE and the plain
                    ' insert give Nothing and leave mCounterID unchanged.
                    Dim result As Object = cmd.ExecuteScalar()
                    If result IsNot Nothing AndAlso Not IsDBNull(result) Then
                        mCounterID = CInt(result)
                    End If
                    ' Reached only when nothing threw, so a SqlException leaves the flag False.
                    mStatementOK = True
                End Using
            End Using
        Catch ex As SqlException
            Dim bug As New frmDialog("An error has occured with the database connection." & vbNewLine & _
                   "Error: " & ex.Message)
            bug.Show()
        End Try
    End Sub

#End Region

#Region " Control Buttons "

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' SelectedIndex -1 means nothing is selected, so nothing happens.
        If lbxItems.SelectedIndex > -1 Then
            Dim confirm As New frmConfirm("Are you sure you want to remove the selected item?", False, "", "")
            Try
                If confirm.ShowDialog = Windows.Forms.DialogResult.Yes Then
                    ' Only the link row goes; the menu item itself stays in menu_items.
                    mSQL = "DELETE FROM menu_item2counter WHERE item_id = '" & DirectCast(lbxItems.SelectedItem, Category)._CatID & "' AND counter_id = '" & mCounterID & "'"
                    mQuery.NonQuery(mSQL)
                    PopulateCounterItems()
                End If
            Finally
                ' The confirm dialog is disposed whether the user said no or the delete threw.
                confirm.Dispose()
            End Try
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Leaving before the insert means no empty counter is created when no item is picked.
        If cmbItems.SelectedIndex = -1 Then Exit Sub
        If mCounterID = 0 Then
            Dim act As String = "N"
            If cmbActive.SelectedIndex = 0 Then
                act = "Y"
            End If
            mSQL = "INSERT INTO menu_counters (counter_name, quantity, active) VALUES (@name, @qty, @active); SELECT CAST(SCOPE_IDENTITY() AS int)"
            ' The id generated by this insert is taken as the new counter's id. Once mCounterID is non-zero, Save
            ' runs the UPDATE on this row instead of inserting a second counter.
            ExecuteCounterStatement(mSQL, act)
            If Not mStatementOK Then Exit Sub
        End If
        ' _CatID is the item_id read into the Category when cmbItems was filled.
        mSQL = "INSERT INTO menu_item2counter (item_id, counter_id) VALUES ('" & DirectCast(cmbItems.SelectedItem, Category)._CatID & "','" & mCounterID & "')"
        mQuery.NonQuery(mSQL)
        ' Because the list query uses IN over the link table, an item linked twice still shows
        ' once.
        PopulateCounterItems()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim act As String = "N"
        If cmbActive.SelectedIndex = 0 Then
            act = "Y"
        End If
        If mCounterID = 0 Then
            ' This insert returns no id, so mCounterID stays zero; the form closes right after and
            ' does not use it again.
            mSQL = "INSERT INTO menu_counters (counter_name, quantity, active) VALUES (@name, @qty, @active)"
            ExecuteCounterStatement(mSQL, act)
        Else
            mSQL = "UPDATE menu_counters SET counter_name = @name, quantity = @qty, active = @active WHERE id = @id"
            ExecuteCounterStatement(mSQL, act)
        End If
        ' ExecuteCounterStatement catches SqlException itself; the form stays open if
        ' the write did not go through.
        If Not mStatementOK Then Exit Sub
        ' DialogResult OK is set only after a successful write, so whoever opened the dialog can
        ' tell a save from a cancel.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

#End Region

End Class
