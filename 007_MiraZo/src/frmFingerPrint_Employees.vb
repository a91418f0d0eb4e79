' Shows active employees (except employee_id 1) in a grid with their first and last names
' decrypted by the query, plus a per-row count of fingerprint records, and opens the fingerprint
' detail dialog. Load fills the grid from a single query. The count column is filled only when a
' cell is formatted. Several buttons scroll the grid by moving its first displayed row. formMain
' and formLogin are handed on to each detail dialog it opens.
Imports System.Windows.Forms
Public Class frmFingerPrint_Employees

    Dim SQL As String
    ''' <summary>
    ''' One query helper, built from returnConnStr(""), is shared by the load handler and every
    ''' formatting call.
    ''' </summary>
    Dim Query As New MELRATRA.Query(CStr(MELRATRA.Security.returnConnStr("")))
    Public formMain As frmMain
    Public formLogin As frmLogin


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        ' Form Look
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
    End Sub
    Private Sub frmFingerPrint_Employees_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgvEmployees.Rows.Clear()
        ' The fourth column is selected as null so the grid has a column to fill with counts at
        ' display time.
        SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS 'First Name', CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS 'Last Name', employee_id, null AS 'Finger Prints Assigned' FROM employees WHERE active = 'Y' AND employee_id != 1 ORDER BY 'Last Name'"
        Dim cDT As New DataTable
        dgvEmployees.RowTemplate.Height = 40
        cDT = Query.SelectAll(SQL)
        Me.dgvEmployees.DataSource = cDT
        ' Index 2 is employee_id, following the SELECT order; it is hidden but still read through
        ' Cells(2) below.
        Me.dgvEmployees.Columns(2).Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If dgvEmployees.SelectedRows.Count > 0 AndAlso dgvEmployees.SelectedRows(0).Index >= 0 Then
            ' The hidden employee_id of the selected row is passed in, and Using disposes the
            ' dialog once ShowDialog returns.
            Using formEmp As New frmFingerPrint_EmpInfo(dgvEmployees.SelectedRows(0).Cells(2).Value)
                formEmp.formMain = formMain
                formEmp.formLogin = formLogin
                formEmp.ShowDialog()
            End Using
        End If

    End Sub
    Private Sub dgvEmployees_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvEmployees.CellFormatting
        ' This runs a COUNT query each time a cell in this column is formatted, such as on scroll
        ' or repaint. Every visible row costs one database call, but the count reflects the
        ' current table.
        If dgvEmployees.Columns(e.ColumnIndex).Name = "Finger Prints Assigned" Then
            SQL = "SELECT COUNT(*) FROM employees_finger WHERE employee_id = " & dgvEmployees.Rows(e.RowIndex).Cells(2).Value
            e.Value = Query.SelectInteger(SQL, 0)
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim rowCount As Integer
        rowCount = dgvEmployees.RowCount
        ' Pages down by 20 rows, but only when there are more than 22 rows, clamped to the last
        ' row: with 50 rows and row 40 on top, Min(60, 49) gives 49.
        If rowCount > 22 Then
            dgvEmployees.FirstDisplayedScrollingRowIndex = Math.Min(dgvEmployees.FirstDisplayedScrollingRowIndex + 20, rowCount - 1)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim rowCount As Integer
        rowCount = dgvEmployees.RowCount
        If rowCount > 22 Then
            ' Jumps near the end, so 50 rows puts row 30 on top.
            dgvEmployees.FirstDisplayedScrollingRowIndex = rowCount - 20
        End If
    End Sub

    Private Sub Button215_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button215.Click
        Dim i As Integer
        i = dgvEmployees.FirstDisplayedScrollingRowIndex
        ' Scrolls up one row, stopping at the first row.
        If i > 0 Then
            dgvEmployees.FirstDisplayedScrollingRowIndex = i - 1
        End If
    End Sub

    Private Sub Button204_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button204.Click
        Dim i As Integer
        i = dgvEmployees.FirstDisplayedScrollingRowIndex
        ' Scrolls down one row, stopping at the last row.
        If i < dgvEmployees.RowCount - 1 Then dgvEmployees.FirstDisplayedScrollingRowIndex = i + 1
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If dgvEmployees.SelectedRows.Count > 0 AndAlso dgvEmployees.SelectedRows(0).Index >= 0 Then
            ' Passes 0 instead of the selected id, yet still requires a selected row before
            ' opening.
            Using formEmp As New frmFingerPrint_EmpInfo(0)
                formEmp.formMain = formMain
                formEmp.formLogin = formLogin
                formEmp.ShowDialog()
            End Using
        End If
    End Sub

End Class
