''' <summary>
''' Loads the credit authorizations recorded for the checkout's current order into a grid, lets the
''' user page through them ten rows at a time, and reports the outcome through DialogResult.
''' Charging a selected row copies its first cell into the checkout form's authID and closes with
''' OK. The exit button closes with Abort and Button1 closes with Retry. Load reads the order ID
''' through the checkout form passed to the constructor.
''' </summary>
Public Class frmCredit_Authed
    Public formCheckout As frmCheckout

    Public Sub New(ByVal checkoutForm As frmCheckout)
        ' This call is required by the designer.
        InitializeComponent()

        ' Set MELRATRA theme for the form
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)

        ' Add any initialization after the InitializeComponent() call.
        formCheckout = checkoutForm
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim currentIndex As Integer = dgvCredit.FirstDisplayedScrollingRowIndex
        ' Pages up by ten rows: a top row of 25 becomes 15, and 7 becomes 0. A value of -1 means
        ' no row is displayed, so nothing changes.
        If currentIndex > 10 Then
            dgvCredit.FirstDisplayedScrollingRowIndex = currentIndex - 10
        ElseIf currentIndex >= 0 Then
            dgvCredit.FirstDisplayedScrollingRowIndex = 0
        End If
    End Sub

    Private Sub Button144_Click(sender As System.Object, e As System.EventArgs) Handles Button144.Click
        Dim currentIndex As Integer = dgvCredit.FirstDisplayedScrollingRowIndex
        If currentIndex >= 0 Then
            ' Pages down, clamped to the last row: with 30 rows and a top row of 25, Min(35, 29)
            ' gives 29.
            dgvCredit.FirstDisplayedScrollingRowIndex = Math.Min(currentIndex + 10, dgvCredit.RowCount - 1)
        End If
    End Sub

    Private Sub frmCredit_Authed_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Get Credit Auths
        Dim dbSearch As MELRATRA.Query = New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
        ' The column aliases become the grid headers, and the first column (Trans ID) is the cell
        ' later read as the auth ID.
        Dim sqlStr As String = "SELECT trans_id AS 'Trans ID', datetime_authed AS 'Date and Time', cardholder_name as 'Cardholder Name', last4 AS 'Last 4' FROM orders_credit_auth WHERE order_id = " & formCheckout.formMain.orderID
        Dim dtCreditAuths As DataTable = New DataTable
        dtCreditAuths = dbSearch.SelectAll(sqlStr)
        With dgvCredit
            .DataSource = dtCreditAuths
        End With
        ' Clearing the selection makes the user pick a row before charging.
        dgvCredit.ClearSelection()
    End Sub

    Private Sub btnCombine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChargeSelected.Click
        ' Get SelectedRow
        Try
            ' With no row selected, SelectedRows(0) throws, so the Catch shows the prompt instead.
            ' A value that CInt cannot convert ends up there too.
            If dgvCredit.SelectedRows(0).Index >= 0 Then
                formCheckout.authID = CInt(dgvCredit.SelectedRows(0).Cells(0).Value)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            Using frm As frmDialog = New frmDialog("Please select a credit transactions.")
                frm.ShowDialog()
            End Using
        End Try
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub
End Class
