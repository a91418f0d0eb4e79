''' <summary>
''' Lists seating sections in a grid and lets the user assign a server to the selected section
''' through an employee picker dialog, then reloads the grid. The table-count and server-name
''' columns are not read from the list query; CellFormatting fills them in by running one query per
''' cell as it is drawn. The other buttons move the grid's top visible row. All methods share the
''' SQL string and the single mQuery connection.
''' </summary>
Public Class frmSections
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each query method overwrites this string before it runs its query.
    ''' </summary>
    Dim SQL As String
    Dim mQuery As MELRATRA.Query = New MELRATRA.Query(CStr(MELRATRA.Security.returnConnStr("")))

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim rc As Integer = dgvSections.RowCount

        If rc > 22 Then
            ' Pages down 20 rows and stops at the last row. For example, with 50 rows and the top
            ' row at 40, min(60, 49) gives 49.
            dgvSections.FirstDisplayedScrollingRowIndex = Math.Min(dgvSections.FirstDisplayedScrollingRowIndex + 20, rc - 1)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim rc As Integer = dgvSections.RowCount

        ' With 22 rows or fewer, both paging buttons do nothing.
        If rc > 22 Then
            dgvSections.FirstDisplayedScrollingRowIndex = 0
        End If
    End Sub

    Private Sub Button215_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button215.Click
        Dim loc As Integer = dgvSections.FirstDisplayedScrollingRowIndex

        If loc <> 0 Then
            dgvSections.FirstDisplayedScrollingRowIndex = loc - 1
        End If
    End Sub

    Private Sub Button204_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button204.Click
        Dim loc As Integer = dgvSections.FirstDisplayedScrollingRowIndex

        If loc + 1 < dgvSections.RowCount Then
            dgvSections.FirstDisplayedScrollingRowIndex = loc + 1
        End If
    End Sub

    Private Sub frmSectionSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateSections()
    End Sub

    Sub PopulateSections()
        ' 'Number of Tables' is selected as null only so that the column exists; CellFormatting
        ' supplies its value.
        SQL = "SELECT section_id, section_name AS 'Name', null AS 'Number of Tables', employee_id AS 'Assigned Server' FROM tables_assign_sections"
        Dim dt As DataTable = New DataTable()
        dgvSections.RowTemplate.Height = 40

        dt = mQuery.SelectAll(SQL)
        dgvSections.DataSource = dt

        ' Column 0 holds section_id. It is hidden but still read through Cells(0) by
        ' CellFormatting and Button1_Click.
        dgvSections.Columns(0).Visible = False
    End Sub

    Private Sub dgvSections_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvSections.CellFormatting
        ' This runs for each cell on every formatting pass, so each repaint issues a count query
        ' for every visible row.
        If dgvSections.Columns(e.ColumnIndex).Name = "Number of Tables" Then
            SQL = "SELECT COUNT(*) FROM tables_info WHERE assigned_section = " & dgvSections.Rows(e.RowIndex).Cells(0).Value
            e.Value = mQuery.SelectInteger(SQL, 0)
        ElseIf dgvSections.Columns(e.ColumnIndex).Name = "Assigned Server" Then
            ' An employee_id of 0 means the section has no server and is shown as "None".
            If e.Value = 0 Then
                e.Value = "None"
            Else
                ' First and last names are decrypted in the database and joined with a space.
                SQL = "SELECT CONVERT(varchar(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & e.Value
                e.Value = mQuery.SelectString(SQL, 0)
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If dgvSections.SelectedRows(0).Index >= 0 Then
            Dim frm As New frmEmployeeSelect("Select Server")
            ' The picker writes the chosen employee id into txtEmpID, which is read only after the
            ' dialog returns OK.
            frm.textBox = txtEmpID
            Try
                ' If the picker is cancelled, the method exits early; the Finally block disposes
                ' the dialog in both cases.
                If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            Finally
                frm.Dispose()
            End Try

            Dim EmpID As Integer = CInt(txtEmpID.Text)
            Dim SectionID As Integer = CInt(dgvSections.SelectedRows(0).Cells(0).Value)

            SQL = "UPDATE tables_assign_sections SET employee_id = " & EmpID & " WHERE section_id = " & SectionID
            mQuery.NonQuery(SQL)
            ' Reloading makes the Assigned Server column show the new assignment.
            PopulateSections()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Code that called ShowDialog on this form receives Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        frmLogin.setFormBackground(Me, True)
        ' The theme is applied after InitializeComponent so that the controls exist.
        frmLogin.applyTheme(Me.Controls)

    End Sub
End Class
