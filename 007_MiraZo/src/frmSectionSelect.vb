''' <summary>
''' Lists the seating sections from tables_assign_sections in a grid and lets the current user take
''' the selected one as its server. The constructor stores the user ID and manager flag, Load binds
''' the grid, and CellFormatting runs a query for each cell it draws in the two computed columns to
''' show a table count and a server name. Button1 writes the assignment and closes with OK, while
''' Button4 closes with Cancel. Non-managers are blocked from taking a section that already has a
''' server, and four buttons scroll the grid.
''' </summary>
Public Class frmSectionSelect

    Private SQL As String
    Private mQuery As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    Private mUserID As Integer
    Private mManager As Boolean

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim Count As Integer = dgvSections.RowCount
        ' Pages only when there are more than 22 rows. For example, with 50 rows and row 10 at the
        ' top, the top becomes row 30, and Math.Min keeps it at or below the last index, 49.
        If Count > 22 Then
            dgvSections.FirstDisplayedScrollingRowIndex = Math.Min(dgvSections.FirstDisplayedScrollingRowIndex + 20, Count - 1)
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim Count As Integer = dgvSections.RowCount
        If Count > 22 Then
            ' Jumps so that the last 20 rows are visible, for example a top row of 30 when there
            ' are 50 rows.
            dgvSections.FirstDisplayedScrollingRowIndex = Count - 20
        End If

    End Sub

    Private Sub Button215_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button215.Click

        Dim CurRow As Integer = dgvSections.FirstDisplayedScrollingRowIndex
        ' At row 0 nothing happens, so the index never goes negative.
        If Not CurRow = 0 Then
            dgvSections.FirstDisplayedScrollingRowIndex = CurRow - 1
        End If

    End Sub

    Private Sub Button204_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button204.Click

        Dim CurRow As Integer = dgvSections.FirstDisplayedScrollingRowIndex
        If CurRow < dgvSections.RowCount - 1 Then
            dgvSections.FirstDisplayedScrollingRowIndex = CurRow + 1
        End If

    End Sub

    Private Sub frmSectionSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgvSections.Rows.Clear()


        ' Number of Tables is a null placeholder filled in during CellFormatting. Assigned Server
        ' holds the raw employee_id, where 0 means no server.
        SQL = "SELECT section_id, section_name AS 'Name', null AS 'Number of Tables', employee_id AS 'Assigned Server' FROM tables_assign_sections"
        Dim View As New DataTable
        dgvSections.RowTemplate.Height = 40
        View = mQuery.SelectAll(SQL)
        dgvSections.DataSource = View
        ' Hides section_id, though Cells(0) is still read for queries and updates.
        dgvSections.Columns(0).Visible = False

    End Sub

    Private Sub dgvSections_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvSections.CellFormatting
        ' Queries the database each time a cell in this column is formatted, so every repaint
        ' repeats the count.
        If dgvSections.Columns(e.ColumnIndex).Name = "Number of Tables" Then
            SQL = "SELECT COUNT(*) FROM tables_info WHERE assigned_section = " & dgvSections.Rows(e.RowIndex).Cells(0).Value
            e.Value = mQuery.SelectInteger(SQL, 0)
        ElseIf dgvSections.Columns(e.ColumnIndex).Name = "Assigned Server" Then
            If e.Value = 0 Then
                e.Value = "None"
            Else
                ' First and last names are stored encrypted, decrypted in SQL and joined with a
                ' space.
                SQL = "SELECT CONVERT(varchar(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & e.Value
                e.Value = mQuery.SelectString(SQL, 0)
            End If

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If dgvSections.SelectedRows.Count > 0 AndAlso dgvSections.SelectedRows(0).Index >= 0 Then
            If mManager = False Then
                ' Cells(3).Value is still the employee_id, because CellFormatting changes only the
                ' shown value.
                If dgvSections.SelectedRows(0).Cells(3).Value <> 0 Then
                    Using dialog As frmDialog = New frmDialog("You can not select this section as a server is already assigned.")
                        dialog.ShowDialog()
                    End Using
                    Exit Sub
                End If
            End If
            Dim Section As Integer = dgvSections.SelectedRows(0).Cells(0).Value
            ' Managers skip the check above and may replace an existing server.
            SQL = "UPDATE tables_assign_sections SET employee_id = " & mUserID & " WHERE section_id = " & Section
            mQuery.NonQuery(SQL)
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub New(ByVal UserID As Integer, ByVal manager As Boolean)

        ' This call is required by the designer.
        InitializeComponent()
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        ' Both values are kept for Button1's assignment and permission check.
        mUserID = UserID
        mManager = manager

    End Sub
End Class
