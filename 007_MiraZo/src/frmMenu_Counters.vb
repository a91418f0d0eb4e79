' Shows the menu_counters table in a grid and lets the user step through it, delete, edit or add
' counters, or close the form. PopulateCounters loads the grid on Load. It runs again after a
' confirmed delete, or after the edit dialog returns OK. Delete, edit and the up/down buttons all
' depend on the grid layout it sets up. The hidden first column holds the row id, which delete and
' edit read from Cells(0).
Imports System.Data.SqlClient

Public Class frmMenu_Counters
    Private mSQL As String
    Private mConnString As String = MELRATRA.Security.returnConnStr("")
    Private mConn As New SqlConnection(mConnString)
    Private mCommand As SqlCommand
    Private mAdapter As SqlDataAdapter
    ''' <summary>
    ''' Runs the delete statements against the same connection string the grid load uses.
    ''' </summary>
    Private mQuery As New MELRATRA.Query(mConnString)

    Public Sub New()
        InitializeComponent()
        My.Forms.frmLogin.setFormBackground(Me, False)
        My.Forms.frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub frmMenu_Counters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateCounters()
    End Sub

    Private Sub PopulateCounters()
        Dim mDT As New DataTable

        mSQL = "SELECT id, counter_name AS 'Name', quantity AS 'Quantity Left', active as 'Active?' FROM menu_counters"
        Try
            ' A new connection is built on every load because the previous call disposed the one
            ' it used.
            mConn = New SqlConnection(MELRATRA.Security.returnConnStr(""))
            mConn.Open()
            mAdapter = New SqlDataAdapter(mSQL, mConn)
            mAdapter.Fill(mDT)
            mAdapter.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            mConn.Dispose()
            MessageBox.Show("Unable to load counters: " & ex.Message, "Counters", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        dgvCounters.DataSource = mDT
        ' Hides the id column so the grid shows only Name, Quantity Left and Active?, while the id
        ' stays in Cells(0) for the buttons.
        dgvCounters.Columns(0).Visible = False
        Try
            ' When the table has no rows, Rows(0) throws and the empty Catch leaves nothing
            ' selected.
            dgvCounters.Rows(0).Selected = True
        Catch

        End Try
    End Sub

    Private Sub Button215_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button215.Click
        Try
            ' Moves the current cell to the Name cell of the row above. On the first row the index
            ' becomes 0 - 1 = -1, Rows(-1) throws, and the Catch leaves the selection where it is.
            dgvCounters.CurrentCell = dgvCounters.Rows(dgvCounters.CurrentRow.Index - 1).Cells(1)
        Catch
        End Try
    End Sub

    Private Sub Button204_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button204.Click
        Try
            ' Moves to the next row. Past the last row the index is out of range, so the move is
            ' silently skipped.
            dgvCounters.CurrentCell = dgvCounters.Rows(dgvCounters.CurrentRow.Index + 1).Cells(1)
        Catch
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Acts only when a grid row is selected.
        If dgvCounters.SelectedRows.Count > 0 AndAlso dgvCounters.SelectedRows(0).Index > -1 Then
            Using mConfirm As New frmConfirm("Are you sure you want to delete the selected counter?", False, "", "")
                If mConfirm.ShowDialog = Windows.Forms.DialogResult.Yes Then
                    'Delete the selected counter from the database
                    mSQL = "DELETE FROM menu_counters WHERE id = '" & CInt(dgvCounters.SelectedRows(0).Cells(0).Value) & "'"
                    mQuery.NonQuery(mSQL)

                    'Also delete the items from the database with this counter
                    mSQL = "DELETE FROM menu_item2counter WHERE counter_id = '" & CInt(dgvCounters.SelectedRows(0).Cells(0).Value) & "'"
                    ' Also removes the menu_item2counter rows that point at this counter id.
                    mQuery.NonQuery(mSQL)

                    ' Reloads the grid so the deleted counter disappears.
                    PopulateCounters()
                End If
            End Using
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If dgvCounters.SelectedRows.Count > 0 AndAlso dgvCounters.SelectedRows(0).Index > -1 Then
            ' Opens the edit dialog with the selected row's id from the hidden column.
            Using mFrm As New frmMenu_Counter_Edit(dgvCounters.SelectedRows(0).Cells(0).Value)
                If mFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    PopulateCounters()
                End If
            End Using
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Passes 0 instead of a row id, and reloads only when the dialog returns OK.
        Using mFrm As New frmMenu_Counter_Edit(0)
            If mFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                PopulateCounters()
            End If
        End Using
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub
End Class
