''' <summary>
''' Lists up to 50 reservations that start after a cutoff or are still pending, and lets the user
''' start a new one through the main form's customer panel or edit the selected one.
''' PopulateReservations fills the grid on Load and again after the edit dialog closes.
''' CellFormatting then rewrites each raw cell value into display text as the grid draws it. The
''' query helper mQuery is shared by both.
''' </summary>
Public Class frmReservations
    Public formMain As frmMain

    Private mSQL As String
    Private mConnString As String
    Private mConn As System.Data.SqlClient.SqlConnection
    Private mCommand As System.Data.SqlClient.SqlCommand
    Private mReader As System.Data.SqlClient.SqlDataReader
    Private mQuery As MELRATRA.Query

    ''' <summary>
    ''' The connection string and query helper are built before InitializeComponent, so mQuery
    ''' exists before any grid event can run.
    ''' </summary>
    Public Sub New()
        '  Connect To DB
        mConnString = MELRATRA.Security.returnConnStr("")
        mQuery = New MELRATRA.Query(mConnString)

        ' This call is required by the designer.
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Controls)
    End Sub

    ''' <summary>
    ''' formMain must be assigned by the caller before this runs; the reservation flag tells the
    ''' main form that the customer panel is being used for a reservation.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        formMain.pnlCustomer.Visible = True
        formMain.pnlCustomer.BringToFront()
        formMain.reservation = True
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub PopulateReservations()
        ' The cutoff is today's date as yyyyMMdd with the report_time setting appended; rows with
        ' status 'O' are listed whatever their date.
        mSQL = "SELECT TOP 50 reservation_id, customer_id AS 'Customer Name', num_guests as '# Guests', date_from AS 'Date', date_from AS 'Start', date_to AS 'End', status AS 'Status' FROM customers_reservations WHERE date_from > " & Format(Now, "yyyyMMdd") & mQuery.GetSetting("report_time", "settings_pos", False, "") & " OR status = 'O'"

        Dim mTable As New DataTable

        mTable = mQuery.SelectAll(mSQL)

        With dgvReservations
            .DataSource = mTable
            ' Column 0 holds reservation_id; it stays hidden, but Button2_Click reads it to open
            ' the editor.
            .Columns(0).Visible = False
        End With
    End Sub


    Private Sub frmReservations_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PopulateReservations()
    End Sub

    Private Sub dgvReservations_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvReservations.CellFormatting
        ' Customer Name cells hold customer_id; each formatting pass runs one query to replace it
        ' with the decrypted first and last name.
        If dgvReservations.Columns(e.ColumnIndex).Name = "Customer Name" Then
            mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = '" & Replace(Convert.ToString(e.Value), "'", "''") & "'"
            e.Value = mQuery.SelectString(mSQL, 0)
        ElseIf dgvReservations.Columns(e.ColumnIndex).Name = "Date" Then
            ' Date and Start both come from date_from, so 202403151830 shows as 03/15/2024 and
            ' 18:30.
            e.Value = Mid(e.Value, 5, 2) & "/" & Mid(e.Value, 7, 2) & "/" & Mid(e.Value, 1, 4)
        ElseIf dgvReservations.Columns(e.ColumnIndex).Name = "Start" Then
            e.Value = Mid(e.Value, 9, 2) & ":" & Mid(e.Value, 11, 2)
        ElseIf dgvReservations.Columns(e.ColumnIndex).Name = "End" Then
            e.Value = Mid(e.Value, 9, 2) & ":" & Mid(e.Value, 11, 2)
        ElseIf dgvReservations.Columns(e.ColumnIndex).Name = "Status" Then
            ' Codes other than O, C and X are shown unchanged.
            Select Case e.Value
                Case "O"
                    e.Value = "Pending"
                Case "C"
                    e.Value = "Completed"
                Case "X"
                    e.Value = "Cancelled"
            End Select
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If dgvReservations.SelectedRows.Count = 0 Then Exit Sub

        ' Opens the editor for the selected row's hidden reservation_id, then the grid is reloaded
        ' so edits appear.
        Using frmEdit As New frmReservation_New(0, CInt(dgvReservations.SelectedRows(0).Cells(0).Value))
            frmEdit.formMain = formMain
            frmEdit.ShowDialog()
        End Using

        PopulateReservations()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Closes with OK like Button1, but leaves the main form untouched.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
