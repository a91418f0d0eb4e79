' Lists unredeemed reservation deposits in a grid and lets the user redeem one for a checkout
' form. On load, PopulateDeposits fills the grid, and CellFormatting rewrites each raw date and
' swaps each reservation ID for the customer's decrypted name with one query per cell. Redeeming
' marks the selected deposit with this terminal, passes its amount to formCheckout.newRedeemed and
' closes with OK. The caller must set formCheckout before showing the form.
Imports System.Data.SqlClient
Imports MELRATRA

Public Class frmDeposits

    Public formCheckout As frmCheckout

    Dim mSQL As String
    Dim mQuery As Query = New Query(CStr(Security.returnConnStr("")))

    Dim mConn As SqlConnection
    Dim mAdapter As SqlDataAdapter

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        frmLogin.setFormBackground(Me, True)

        'apply theme
        frmLogin.applyTheme(Me.Controls)

    End Sub

    Private Sub PopulateDeposits()

        Dim dt As New DataTable

        ' Only rows with redeemed = 'N' are listed. The reservation_id column is aliased 'Customer
        ' Name' so CellFormatting can find it by name and show a name in its place.
        mSQL = "SELECT deposit_id, reservation_id AS 'Customer Name', date AS 'Date', amount AS 'Deposit Amount' FROM customers_reservations_deposits WHERE redeemed = 'N'"

        Try

            mConn = New SqlClient.SqlConnection(CStr(Security.returnConnStr("")))
            mConn.Open()

            mAdapter = New SqlClient.SqlDataAdapter(mSQL, mConn)
            mAdapter.Fill(dt)
            mAdapter.Dispose()

            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            mConn.Dispose()
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        dgvReservations.DataSource = dt

        With dgvReservations
            ' Hides deposit_id, but it stays at index 0 because Button1_Click reads the ID from
            ' Cells(0).
            .Columns(0).Visible = False
        End With

        dgvReservations.ClearSelection()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If dgvReservations.SelectedRows.Count > 0 Then

            Dim depositId As Long = CLng(dgvReservations.SelectedRows(0).Cells(0).Value)

            ' The deposit is marked first and its amount read afterwards, so the amount handed to
            ' the checkout form belongs to a row already flagged as redeemed.
            mSQL = "UPDATE customers_reservations_deposits SET redeemed = 'Y', terminal = '" & Replace(My.Settings.terminal, "'", "''") & "' WHERE deposit_id = " & depositId
            mQuery.NonQuery(mSQL)

            mSQL = "SELECT amount FROM customers_reservations_deposits WHERE deposit_id = " & depositId
            formCheckout.newRedeemed = mQuery.SelectDecimal(mSQL, 0)

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frmDeposits_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        PopulateDeposits()

    End Sub

    Private Sub Button204_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button204.Click

        Try
            ' Past the last row the index is out of range and the empty Catch leaves the current
            ' cell as it is. Button215 does the same at the first row.
            dgvReservations.CurrentCell = dgvReservations.Rows(dgvReservations.CurrentRow.Index + 1).Cells(1)
        Catch
        End Try

    End Sub

    Private Sub Button215_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button215.Click

        Try
            dgvReservations.CurrentCell = dgvReservations.Rows(dgvReservations.CurrentRow.Index - 1).Cells(1)
        Catch
        End Try

    End Sub

    Private Sub dgvReservations_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvReservations.CellFormatting

        If dgvReservations.Columns(e.ColumnIndex).Name = "Date" Then
            ' Mid is 1-based: characters 5-6, 7-8 and 1-4 give month/day/year, and 9-10 and 11-12
            ' give hours:minutes, so the stored value is expected as year, month, day, hour and
            ' minute digits in a row.
            e.Value = Mid(CStr(e.Value), 5, 2) & "/" & Mid(CStr(e.Value), 7, 2) & "/" & Mid(CStr(e.Value), 1, 4) & " " & Mid(CStr(e.Value), 9, 2) & ":" & Mid(CStr(e.Value), 11, 2)
        ElseIf dgvReservations.Columns(e.ColumnIndex).Name = "Customer Name" Then

            ' A non-numeric cell becomes NULL, so the IN clause matches no customer.
            Dim reservationId As String = If(IsNumeric(e.Value), CStr(CLng(e.Value)), "NULL")

            mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id IN (SELECT customer_id FROM customers_reservations WHERE reservation_id = " & reservationId & ")"
            e.Value = mQuery.SelectString(mSQL, 0)

        End If

    End Sub

End Class
