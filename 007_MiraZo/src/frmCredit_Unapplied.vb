' Lists approved credit payments that are not yet applied and passes the chosen one's credit_id
' back to the checkout form through formCheckout, then closes with OK. Cancel closes without
' setting it. formCheckout must be assigned before the dialog is shown.
Imports System.Data.OleDb
Public Class frmCredit_Unapplied

    Dim SQL As String
    Dim Query As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))

    Public formCheckout As frmCheckout

    Public Sub New()

        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)

    End Sub

    Private Sub PopulateCredit()

        ' credit_id is selected first so that it lands in column 0.
        SQL = "SELECT credit_id, trans_id AS 'Trans ID', date AS 'Date and Time', cardholder as 'Cardholder Name', amount AS 'Amount', tip AS 'Tip' FROM orders_credit WHERE applied = 'N' AND approved = 'A'"

        Dim DT As New DataTable
        DT = Query.SelectAll(SQL)
        With Me.dgvCredit
            .DataSource = DT
        End With

        ' The column is hidden, but its value is read back as the selected ID on confirm.
        Me.dgvCredit.Columns(0).Visible = False

        dgvCredit.ClearSelection()

    End Sub

    Private Sub frmCredit_Unapplied_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        PopulateCredit()

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click

        ' With nothing selected, the dialog stays open.
        If Me.dgvCredit.SelectedRows.Count = 0 OrElse Me.dgvCredit.SelectedRows(0).Index < 0 Then
            Exit Sub
        End If
        formCheckout.unappliedCreditID = CInt(dgvCredit.SelectedRows(0).Cells(0).Value)

        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()

    End Sub

    Private Sub dgvCredit_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvCredit.CellFormatting

        If Me.dgvCredit.Columns(e.ColumnIndex).Name = "Date and Time" Then
            ' Reads the stored text as year, month, day, hour and minute digits in that order and
            ' shows them as month/day/year hour:minute. Only the displayed value changes, not the
            ' bound value.
            e.Value = Mid(e.Value, 5, 2) & "/" & Mid(e.Value, 7, 2) & "/" & Mid(e.Value, 1, 4) & " " & Mid(e.Value, 9, 2) & ":" & Mid(e.Value, 11, 2)
        End If

    End Sub
End Class
