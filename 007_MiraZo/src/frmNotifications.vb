''' <summary>
''' Shows the fifty newest notifications in a grid and lets the user browse them, open one, or close
''' them all. PopulateNotifications fills the grid on load. The CellFormatting handler turns stored
''' single-letter codes and a packed date string into readable text, and sets the color and font of
''' each whole row. Opening a notification passes its hidden id to frmNotification_View and reloads
''' the grid when that dialog returns OK. Closing all runs an update through mQuery and then
''' reloads.
''' </summary>
Public Class frmNotifications

    Private mConnString As String = MELRATRA.Security.returnConnStr("")
    Private mSQL As String
    Private mConn As New SqlClient.SqlConnection(mConnString)
    Private mAdapter As SqlClient.SqlDataAdapter

    Private mQuery As MELRATRA.Query = New MELRATRA.Query(mConnString)

    ''' <summary>
    ''' Shared, so every row reuses these two Font objects instead of getting a new one on each
    ''' formatting call.
    ''' </summary>
    Private Shared ReadOnly mOpenFont As New Font("Microsoft Sans Serif", 14, FontStyle.Bold)
    Private Shared ReadOnly mClosedFont As New Font("Microsoft Sans Serif", 14, FontStyle.Regular)

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub frmNotifications_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PopulateNotifications()
    End Sub

    Private Sub PopulateNotifications()
        Dim mDt As New DataTable

        ' The column aliases become the grid column names that CellFormatting matches on.
        mSQL = "SELECT TOP 50 id, description AS 'Description', type AS 'Type', date AS 'Date', status AS 'Status' FROM notifications ORDER BY date DESC "
        Try
            mConn = New SqlClient.SqlConnection(mConnString)
            mConn.Open()
            mAdapter = New SqlClient.SqlDataAdapter(mSQL, mConn)
            mAdapter.Fill(mDt)
            mAdapter.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ' On failure the method exits before rebinding, so the grid keeps whatever it showed
            ' before.
            mConn.Dispose()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        dgvNotifications.DataSource = mDt

        With dgvNotifications
            ' Indexes follow the SELECT order: 0 is id, 2 is Type, 3 is Date and 4 is Status.
            .Columns(0).Visible = False
            .Columns(2).Width = 250
            .Columns(3).Width = 250
            .Columns(4).Width = 100
        End With

        dgvNotifications.ClearSelection()
    End Sub

    Private Sub DataGridView1_CellFormatting(sender As Object, _
                                              e As DataGridViewCellFormattingEventArgs) _
                      Handles dgvNotifications.CellFormatting
        If dgvNotifications.Columns(e.ColumnIndex).Name = "Type" Then
            ' A Type code other than C, U or N is shown unchanged and leaves the row colors as
            ' they are.
            If e.Value = "C" Then
                e.Value = "Critical Notification"
                dgvNotifications.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
                dgvNotifications.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Red
            ElseIf e.Value = "U" Then
                e.Value = "Urgent Notification"
                dgvNotifications.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Orange
                dgvNotifications.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Orange
            ElseIf e.Value = "N" Then
                e.Value = "Notification"
            End If
        End If

        If dgvNotifications.Columns(e.ColumnIndex).Name = "Date" Then
            ' Mid is 1-based. Characters 1-4 are read as the year, 5-6 as the month, 7-8 as the
            ' day, 9-10 as the hour and 11-12 as the minute, then rearranged as month/day/year
            ' hour:minute.
            e.Value = Mid(e.Value, 5, 2) & "/" & Mid(e.Value, 7, 2) & "/" & Mid(e.Value, 1, 4) & _
                " " & Mid(e.Value, 9, 2) & ":" & Mid(e.Value, 11, 2)
        End If

        If dgvNotifications.Columns(e.ColumnIndex).Name = "Status" Then
            If e.Value = "O" Then
                e.Value = "Open"
                dgvNotifications.Rows(e.RowIndex).DefaultCellStyle.Font = mOpenFont
            ElseIf e.Value = "C" Then
                e.Value = "Closed"
                dgvNotifications.Rows(e.RowIndex).DefaultCellStyle.Font = mClosedFont
            End If
        End If
    End Sub

    Private Sub Button215_Click(sender As Object, e As EventArgs) Handles Button215.Click
        Try
            ' Moves to column 1 of the previous row. On the first row the index becomes -1, and
            ' the empty Catch swallows the error, so nothing happens.
            dgvNotifications.CurrentCell = dgvNotifications.Rows(dgvNotifications.CurrentRow.Index - 1).Cells(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button204_Click(sender As Object, e As EventArgs) Handles Button204.Click
        Try
            ' Moves down one row. Past the last row the error is swallowed the same way.
            dgvNotifications.CurrentCell = dgvNotifications.Rows(dgvNotifications.CurrentRow.Index + 1).Cells(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If dgvNotifications.SelectedRows.Count = 0 Then Exit Sub
        ' Cells(0) holds the hidden id column.
        Using mFrmNV As New frmNotification_View(CInt(dgvNotifications.SelectedRows(0).Cells(0).Value))
            If mFrmNV.ShowDialog = Windows.Forms.DialogResult.OK Then
                PopulateNotifications()
            End If
        End Using
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' With no WHERE clause, every notification row is set to closed, not only the fifty shown.
        mSQL = "UPDATE notifications SET status = 'C'"
        mQuery.NonQuery(mSQL)
        PopulateNotifications()
    End Sub
End Class
