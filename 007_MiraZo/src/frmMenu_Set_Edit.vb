''' <summary>
''' Edits one menu option set and its multiset name/value pairs, or creates a new set when
''' constructed with an id of 0. Load reads the set's row from menu_optionsets into the controls.
''' When the set's multiset flag is 'Y', it also fills five paired text boxes from menu_multisets,
''' with each box's Tag keeping that row's multiset_id. Save turns the controls back into 'Y'/'N'
''' flags and a type letter, updates or inserts the set, then inserts or updates the multiset rows
''' according to those Tags. The type combo's change handler decides which controls apply, and each
''' closing path sets DialogResult so the caller can tell a save or delete from a cancel.
''' </summary>
Public Class frmMenu_Set_Edit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Id of the set being edited; 0 means a new set, and Save replaces it with the generated
    ''' identity before any multiset rows are written.
    ''' </summary>
    Private mSetID As Integer
    ''' <summary>
    ''' Holds the statement built most recently, so the error log receives the SQL that was running
    ''' when a failure occurred.
    ''' </summary>
    Private mSQL As String
    Private mConnString As String = MELRATRA.Security.returnConnStr("")
    ''' <summary>
    ''' Field initializers run in order, so the connection string is ready when the query helper is
    ''' built from it.
    ''' </summary>
    Private mQuery As New MELRATRA.Query(mConnString)

    ''' <summary>
    ''' Owning list form, which receives a newly inserted set's id through its mSelectID.
    ''' </summary>
    Public formMenu_Sets_Edit As frmMenu_Sets_Edit

    ''' <summary>
    ''' setID is the optionset_id to edit, or 0 to start a blank set; theming is applied only after
    ''' the designer controls exist.
    ''' </summary>
    Public Sub New(ByVal setID As Integer)
        ' This call is required by the designer.
        InitializeComponent()
        frmLogin.setFormBackground(Me, False)
        frmLogin.applyTheme(Me.Controls)

        mSetID = setID
    End Sub

    Private Sub frmMenu_Set_Edit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim setType As String

        ' Only an existing set is read from the database; a new one just gets the defaults in the
        ' Else branch.
        If mSetID <> 0 Then

            ' Column positions in this list are the indexes passed to SelectString and
            ' SelectInteger below, so reordering the columns means renumbering every read; for
            ' example index 16 is multiset and 18 is auto_add.
            mSQL = "SELECT optionset_name, type, required, quantity, print_options, online, multiples, max_multiple, has_dinein, has_takeout, has_delivery, has_table, has_bar, has_forhere, has_togo, has_drivethru, multiset, sort_order, auto_add FROM menu_optionsets WHERE optionset_id = '" & mSetID & "'"

            txtSetName.Text = mQuery.SelectString(mSQL, 0)
            setType = mQuery.SelectString(mSQL, 1)
            ' Type letters map to combo positions O=0, S=1, W=2, and setting SelectedIndex raises
            ' the change handler that sets visibility. Any other letter leaves the combo as it
            ' was.
            If setType = "O" Then
                txtType.SelectedIndex = 0
            ElseIf setType = "S" Then
                txtType.SelectedIndex = 1
            ElseIf setType = "W" Then
                txtType.SelectedIndex = 2
                ' Quantity applies only to type W, so only then is it read into its box.
                lblQuantity.Visible = True
                txtQuantity.Visible = True
                txtQuantity.Text = mQuery.SelectInteger(mSQL, 3)
            End If
            If mQuery.SelectString(mSQL, 2) = "Y" Then
                chkRequired.CheckState = CheckState.Checked
            End If
            ' These boxes change only on an explicit 'N', and any other stored value leaves them
            ' as they were; required, multiples and auto change only on 'Y'.
            If mQuery.SelectString(mSQL, 4) = "N" Then
                chkPrint.CheckState = CheckState.Unchecked
            End If
            If mQuery.SelectString(mSQL, 5) = "N" Then
                chkOnline.CheckState = CheckState.Unchecked
            End If
            If mQuery.SelectString(mSQL, 6) = "Y" Then
                chkMultiples.CheckState = CheckState.Checked
                ' The maximum count is loaded only when multiples is 'Y'.
                txtMultiples.Text = mQuery.SelectString(mSQL, 7)
            End If
            If mQuery.SelectString(mSQL, 8) = "N" Then
                chkDineIn.CheckState = CheckState.Unchecked
            End If
            If mQuery.SelectString(mSQL, 9) = "N" Then
                chkTakeout.CheckState = CheckState.Unchecked
            End If
            If mQuery.SelectString(mSQL, 10) = "N" Then
                chkDelivery.CheckState = CheckState.Unchecked
            End If
            If mQuery.SelectString(mSQL, 11) = "N" Then
                chkTable.CheckState = CheckState.Unchecked
            End If
            If mQuery.SelectString(mSQL, 12) = "N" Then
                chkBar.CheckState = CheckState.Unchecked
            End If
            If mQuery.SelectString(mSQL, 13) = "N" Then
                chkForHere.CheckState = CheckState.Unchecked
            End If
            If mQuery.SelectString(mSQL, 14) = "N" Then
                chkToGo.CheckState = CheckState.Unchecked
            End If
            If mQuery.SelectString(mSQL, 15) = "N" Then
                chkDriveThru.CheckState = CheckState.Unchecked
            End If
            If mQuery.SelectString(mSQL, 18) = "Y" Then
                chkAuto.CheckState = CheckState.Checked
            End If
            txtSort.Text = mQuery.SelectInteger(mSQL, 17)

            ' Multiset rows are read only when the flag is 'Y', so rows kept after the flag was
            ' cleared are not shown.
            If mQuery.SelectString(mSQL, 16) = "Y" Then
                chkMultiSets.CheckState = CheckState.Checked
                Dim count As Integer = 1
                Dim conn As SqlClient.SqlConnection = Nothing
                Dim cmd As SqlClient.SqlCommand
                Dim reader As SqlClient.SqlDataReader
                ' Ordering by value fixes which row lands in which box; with seven rows, for
                ' example, the first five fill boxes and the last two are read but dropped.
                mSQL = "SELECT name, value, multiset_id FROM menu_multisets WHERE optionset_id = " & mSetID & " ORDER BY value"
                Try
                    conn = New SqlClient.SqlConnection(mConnString)
                    conn.Open()
                    cmd = New SqlClient.SqlCommand(mSQL, conn)
                    reader = cmd.ExecuteReader()
                    Do While reader.Read()
                        Select Case count
                            Case 1
                                txtMulti1.Text = reader.GetString(0)
                                txtMultiVal1.Text = reader.GetValue(1)
                                ' Tag keeps the multiset_id so that Save updates this row instead
                                ' of inserting a new one; boxes with no row keep their own Tag.
                                txtMulti1.Tag = reader.GetValue(2)
                            Case 2
                                txtMulti2.Text = reader.GetString(0)
                                txtMultiVal2.Text = reader.GetValue(1)
                                txtMulti2.Tag = reader.GetValue(2)
                            Case 3
                                txtMulti3.Text = reader.GetString(0)
                                txtMultiVal3.Text = reader.GetValue(1)
                                txtMulti3.Tag = reader.GetValue(2)
                            Case 4
                                txtMulti4.Text = reader.GetString(0)
                                txtMultiVal4.Text = reader.GetValue(1)
                                txtMulti4.Tag = reader.GetValue(2)
                            Case 5
                                txtMulti5.Text = reader.GetString(0)
                                txtMultiVal5.Text = reader.GetValue(1)
                                txtMulti5.Tag = reader.GetValue(2)
                        End Select
                        count = count + 1
                    Loop
                    reader.Close()
                    cmd.Dispose()
                    conn.Close()
                    conn.Dispose()
                Catch ex As Exception
                    ' Boxes filled before the failure keep their values, and the form stays open
                    ' without Save, since unread rows would be inserted again.
                    ErrorLog.AppEventLog(ex, mSQL)
                    Button1.Enabled = False
                    conn.Dispose()
                End Try

            End If
            ' Delete is offered only for a set that already exists.
            btnDelete.Visible = True
        Else
            ' A new set starts as the first type with sort order 999.
            txtType.SelectedIndex = 0
            txtSort.Text = 999
        End If
    End Sub

    ''' <summary>
    ''' Nothing is deleted unless the confirmation returns Yes, and the dialog is disposed on either
    ''' path.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim confirm As New frmConfirm("Are you sure you wish to delete this set?", False, "", "")
        Try
            If confirm.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                Return
            End If
        Finally
            confirm.Dispose()
        End Try
        ' Removes the set row, its options, and its links to menu items as three separate
        ' statements; the OK result tells the caller that something changed.
        mSQL = "DELETE FROM menu_optionsets WHERE optionset_id = '" & mSetID & "'"
        mQuery.NonQuery(mSQL)
        mSQL = "DELETE FROM menu_options WHERE optionset_id = '" & mSetID & "'"
        mQuery.NonQuery(mSQL)
        mSQL = "DELETE FROM menu_item2optionset WHERE optionset_id = '" & mSetID & "'"
        mQuery.NonQuery(mSQL)
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without writing anything.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds every flag as 'Y' or 'N' from the controls, writes the set, and then writes the
    ''' multiset rows. The multiset column is left out of the INSERT and UPDATE lists because the
    ''' final block writes it in either case.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim optionType As String
        Dim required As String
        Dim print As String
        Dim online As String
        Dim multiples As String
        Dim maxMultiple As String
        Dim dinein As String
        Dim takeout As String
        Dim delivery As String
        Dim setTable As String
        Dim bar As String
        Dim forhere As String
        Dim togo As String
        Dim driveThru As String
        Dim auto As String

        ' An empty sort box is saved as 999, the same default a new set gets.
        If txtSort.Text = "" Then
            txtSort.Text = 999
        End If

        If txtType.SelectedIndex = 0 Then
            optionType = "O"
        ElseIf txtType.SelectedIndex = 1 Then
            optionType = "S"
        ElseIf txtType.SelectedIndex = 2 Then
            optionType = "W"
        End If
        required = "N"
        ' All three types pass this test, so required follows the checkbox whenever a type is
        ' chosen.
        If optionType = "S" Or optionType = "W" Or optionType = "O" Then
            If chkRequired.CheckState = CheckState.Checked Then
                required = "Y"
            End If
        End If
        print = "N"
        If chkPrint.CheckState = CheckState.Checked Then
            print = "Y"
        End If
        online = "N"
        If chkOnline.CheckState = CheckState.Checked Then
            online = "Y"
        End If
        auto = "N"
        If chkAuto.CheckState = CheckState.Checked Then
            auto = "Y"
        End If
        multiples = "N"
        maxMultiple = "0"
        ' Multiples apply only to types O and S; a W set always saves 'N' with a maximum of 0,
        ' even if the box was checked while another type was selected.
        If optionType = "S" Or optionType = "O" Then
            If chkMultiples.CheckState = CheckState.Checked Then
                multiples = "Y"
                maxMultiple = txtMultiples.Text
            End If
        End If
        dinein = "N"
        takeout = "N"
        delivery = "N"
        setTable = "N"
        bar = "N"
        forhere = "N"
        togo = "N"
        driveThru = "N"
        If chkDineIn.CheckState = CheckState.Checked Then
            dinein = "Y"
        End If
        If chkTakeout.CheckState = CheckState.Checked Then
            takeout = "Y"
        End If
        If chkDelivery.CheckState = CheckState.Checked Then
            delivery = "Y"
        End If
        If chkTable.CheckState = CheckState.Checked Then
            setTable = "Y"
        End If
        If chkBar.CheckState = CheckState.Checked Then
            bar = "Y"
        End If
        If chkForHere.CheckState = CheckState.Checked Then
            forhere = "Y"
        End If
        If chkToGo.CheckState = CheckState.Checked Then
            togo = "Y"
        End If
        If chkDriveThru.CheckState = CheckState.Checked Then
            driveThru = "Y"
        End If

        If mSetID <> 0 Then
            ' Quantity is saved from its box for every type, even while hidden, so a value typed
            ' while W was chosen stays in the row after switching type.
            mSQL = "UPDATE menu_optionsets SET optionset_name = '" & mQuery.EscapeString(txtSetName.Text) & "', type = '" & optionType & "', quantity = '" & mQuery.EscapeString(txtQuantity.Text) & "', required = '" & required & "', print_options = '" & print & "', online = '" & online & "', multiples = '" & multiples & "', max_multiple = '" & mQuery.EscapeString(maxMultiple) & "', has_dinein = '" & dinein & "', has_takeout = '" & takeout & "', has_delivery = '" & delivery & "', has_table = '" & setTable & "', has_bar = '" & bar & "', has_forhere = '" & forhere & "', has_togo = '" & togo & "', has_drivethru = '" & driveThru & "', sort_order = '" & mQuery.EscapeString(txtSort.Text) & "', auto_add = '" & auto & "' WHERE optionset_id = '" & mSetID & "'"
            mQuery.NonQuery(mSQL)
            ' Every option in the set takes the set's type letter, so the options stay in step
            ' with the set.
            mSQL = "UPDATE menu_options SET option_type = '" & optionType & "' WHERE optionset_id = '" & mSetID & "'"
            mQuery.NonQuery(mSQL)
        Else
            ' The trailing SELECT returns the identity of the row just inserted.
            mSQL = "INSERT INTO menu_optionsets (optionset_name, type, quantity, required, print_options, online, multiples, max_multiple, has_dinein, has_takeout, has_delivery, has_table, has_bar, has_forhere, has_togo, has_drivethru, sort_order, auto_add) VALUES ('" & mQuery.EscapeString(txtSetName.Text) & "','" & optionType & "','" & mQuery.EscapeString(txtQuantity.Text) & "','" & required & "','" & print & "','" & online & "','" & multiples & "','" & mQuery.EscapeString(maxMultiple) & "','" & dinein & "','" & takeout & "','" & delivery & "','" & setTable & "','" & bar & "','" & forhere & "','" & togo & "','" & driveThru & "','" & mQuery.EscapeString(txtSort.Text) & "','" & auto & "'); SELECT CAST(SCOPE_IDENTITY() AS INT)"
            ' The new set's id is the identity generated by this insert, read in the same batch.
            ' mSetID must hold the new id before the multiset block, so that its inserts attach to
            ' this set.
            Try
                Using insConn As New SqlClient.SqlConnection(mConnString)
                    insConn.Open()
                    Using insCmd As New SqlClient.SqlCommand(mSQL, insConn)
                        mSetID = CInt(insCmd.ExecuteScalar())
                    End Using
                End Using
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, mSQL)
                ' On failure nothing more is written, the multiset rows are skipped, and the form
                ' stays open.
                Return
            End Try
            ' formMenu_Sets_Edit must be assigned before saving a new set, or this line fails.
            formMenu_Sets_Edit.mSelectID = mSetID
        End If
        ' The multiset flag is written here for both new and existing sets.
        If chkMultiSets.CheckState = CheckState.Checked Then
            mSQL = "UPDATE menu_optionsets SET multiset = 'Y' WHERE optionset_id = " & mSetID
            mQuery.NonQuery(mSQL)
            ' All five pairs are handled alike. An empty name skips the pair; a Tag of 0 means
            ' there is no row yet, so one is inserted for mSetID; any other Tag is the multiset_id
            ' to update. Clearing a loaded name leaves its row unchanged.
            If txtMulti1.Text <> "" Then
                If txtMulti1.Tag = 0 Then
                    mSQL = "INSERT INTO menu_multisets (optionset_id, name, value) VALUES (" & mSetID & ",'" & mQuery.EscapeString(txtMulti1.Text) & "','" & mQuery.EscapeString(txtMultiVal1.Text) & "')"
                    mQuery.NonQuery(mSQL)
                Else
                    mSQL = "UPDATE menu_multisets SET name = '" & mQuery.EscapeString(txtMulti1.Text) & "', value = '" & mQuery.EscapeString(txtMultiVal1.Text) & "' WHERE multiset_id = " & txtMulti1.Tag
                    mQuery.NonQuery(mSQL)
                End If
            End If
            If txtMulti2.Text <> "" Then
                If txtMulti2.Tag = 0 Then
                    mSQL = "INSERT INTO menu_multisets (optionset_id, name, value) VALUES (" & mSetID & ",'" & mQuery.EscapeString(txtMulti2.Text) & "','" & mQuery.EscapeString(txtMultiVal2.Text) & "')"
                    mQuery.NonQuery(mSQL)
                Else
                    mSQL = "UPDATE menu_multisets SET name = '" & mQuery.EscapeString(txtMulti2.Text) & "', value = '" & mQuery.EscapeString(txtMultiVal2.Text) & "' WHERE multiset_id = " & txtMulti2.Tag
                    mQuery.NonQuery(mSQL)
                End If
            End If
            If txtMulti3.Text <> "" Then
                If txtMulti3.Tag = 0 Then
                    mSQL = "INSERT INTO menu_multisets (optionset_id, name, value) VALUES (" & mSetID & ",'" & mQuery.EscapeString(txtMulti3.Text) & "','" & mQuery.EscapeString(txtMultiVal3.Text) & "')"
                    mQuery.NonQuery(mSQL)
                Else
                    mSQL = "UPDATE menu_multisets SET name = '" & mQuery.EscapeString(txtMulti3.Text) & "', value = '" & mQuery.EscapeString(txtMultiVal3.Text) & "' WHERE multiset_id = " & txtMulti3.Tag
                    mQuery.NonQuery(mSQL)
                End If
            End If
            If txtMulti4.Text <> "" Then
                If txtMulti4.Tag = 0 Then
                    mSQL = "INSERT INTO menu_multisets (optionset_id, name, value) VALUES (" & mSetID & ",'" & mQuery.EscapeString(txtMulti4.Text) & "','" & mQuery.EscapeString(txtMultiVal4.Text) & "')"
                    mQuery.NonQuery(mSQL)
                Else
                    mSQL = "UPDATE menu_multisets SET name = '" & mQuery.EscapeString(txtMulti4.Text) & "', value = '" & mQuery.EscapeString(txtMultiVal4.Text) & "' WHERE multiset_id = " & txtMulti4.Tag
                    mQuery.NonQuery(mSQL)
                End If
            End If
            If txtMulti5.Text <> "" Then
                If txtMulti5.Tag = 0 Then
                    mSQL = "INSERT INTO menu_multisets (optionset_id, name, value) VALUES (" & mSetID & ",'" & mQuery.EscapeString(txtMulti5.Text) & "','" & mQuery.EscapeString(txtMultiVal5.Text) & "')"
                    mQuery.NonQuery(mSQL)
                Else
                    mSQL = "UPDATE menu_multisets SET name = '" & mQuery.EscapeString(txtMulti5.Text) & "', value = '" & mQuery.EscapeString(txtMultiVal5.Text) & "' WHERE multiset_id = " & txtMulti5.Tag
                    mQuery.NonQuery(mSQL)
                End If
            End If
        Else
            ' Unchecking only clears the flag; the set's menu_multisets rows stay in the table.
            mSQL = "UPDATE menu_optionsets SET multiset = 'N' WHERE optionset_id = " & mSetID
            mQuery.NonQuery(mSQL)
        End If
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Index 2 (type W) shows quantity and the multiset panel and hides multiples. Indexes 0 and 1
    ''' show multiples and hide both quantity and the panel. With nothing selected (index -1),
    ''' required is hidden as well.
    ''' </summary>
    Private Sub txtType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtType.SelectedIndexChanged
        If txtType.SelectedIndex = 2 Then
            txtQuantity.Visible = True
            lblQuantity.Visible = True
        Else
            txtQuantity.Visible = False
            lblQuantity.Visible = False
            txtMultiples.Visible = False
            chkMultiples.Visible = False
        End If
        If (txtType.SelectedIndex = 2) Or (txtType.SelectedIndex = 1) Or (txtType.SelectedIndex = 0) Then
            chkRequired.Visible = True
        Else
            chkRequired.Visible = False
        End If
        If (txtType.SelectedIndex = 2) Then
            pnlMultiples.Visible = True
        Else
            pnlMultiples.Visible = False
        End If
        ' This block runs last, so it decides the final visibility of the multiples controls over
        ' the first block.
        If (txtType.SelectedIndex = 0) Or (txtType.SelectedIndex = 1) Then
            txtMultiples.Visible = True
            chkMultiples.Visible = True
        Else
            txtMultiples.Visible = False
            chkMultiples.Visible = False
        End If
    End Sub
End Class
