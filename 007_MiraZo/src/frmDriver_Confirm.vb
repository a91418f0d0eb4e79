' Shows a driver the pending delivery orders queued for this terminal and returns OK to send the
' driver out or Cancel to call off the delivery. On load it writes the driver's name from
' formMain.driverID, so formMain must be set before the form is shown. It then binds a grid of
' pending delivery orders linked to this terminal in orders_delivery_out. The grid holds raw ids
' and a null Total, and CellFormatting turns them into decrypted names, addresses, colour-coded
' ready times and currency totals built from formMain's cart items and options.
Imports MELRATRA

Public Class frmDriver_Confirm

    Private mSQL As String
    Private mQuery As New Query(Security.returnConnStr(""))
    Public formMain As frmMain
    Private myConn As SqlClient.SqlConnection
    Private myCommand As SqlClient.SqlCommand
    Private myReader As SqlClient.SqlDataReader
    Dim Cart As New Cart(Security.returnConnStr(""))

    Public Sub New()

        InitializeComponent()

        My.Forms.frmLogin.setFormBackground(Me, True)
        My.Forms.frmLogin.applyTheme(Me.Controls)

    End Sub

    Private Sub btnDriverOut_Click(sender As Object, e As EventArgs) Handles btnDriverOut.Click

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnCancelDelivery_Click(sender As Object, e As EventArgs) Handles btnCancelDelivery.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frmDriver_Confirm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE " & _
               "employee_id = " & formMain.driverID

        lblDriver.Text = "Driver: " & mQuery.SelectString(mSQL, 0)

        Dim dtPending As New DataTable
        ' Total is selected as null only to reserve a column that CellFormatting fills. The
        ' aliases double as the column names CellFormatting matches on, so renaming one stops its
        ' formatting.
        mSQL = "SELECT id AS 'Order ID', " &
               "terminal AS 'Terminal #', " &
               "customer_id AS 'Customer Name', " &
               "address_id AS 'Address', " &
               "null AS 'Total', " &
               "ready_date AS 'Ready Date / Time' " &
               "FROM orders_pending " &
               "WHERE method = 'V' AND status = 'P' AND id IN (SELECT order_id FROM orders_delivery_out WHERE terminal = '" & Replace(My.Settings.terminal, "'", "''") & "') ORDER BY ready_date"

        dtPending = mQuery.SelectAll(mSQL)
        dgvDelivery.DataSource = dtPending
        dgvDelivery.RowTemplate.Height = 40

        With dgvDelivery
            ' These indexes follow the SELECT order. Address (3) and Total (4) keep their default
            ' widths.
            .Columns.Item(0).Width = 50 '"Order ID"
            .Columns.Item(1).Width = 100 '"Terminal #"
            .Columns.Item(2).Width = 100 '"Customer"
            .Columns.Item(5).Width = 100 '"Ready Date / Time"
        End With

        dgvDelivery.ClearSelection()

        dgvDelivery.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)

    End Sub

    Private Sub dgvDelivery_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvDelivery.CellFormatting

        ' ready_date is compared as text in yyyyMMddHHmmss form. Because every part has a fixed
        ' width, string order matches time order.
        If dgvDelivery.Columns(e.ColumnIndex).Name = "Ready Date / Time" Then

            Dim nowTime As String = Format(Now(), "yyyyMMddHHmmss")
            Dim oneHourFromNow As String = Format(Now().AddHours(1), "yyyyMMddHHmmss")

            ' The colour is set on the whole row, not just this cell. A ready time between now and
            ' one hour from now keeps the default colour.
            If e.Value < nowTime Then
                ' if this order is past its preparation time, show it in red
                dgvDelivery.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
                dgvDelivery.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Red
            ElseIf e.Value > oneHourFromNow Then
                ' if this order is an hour or more to be prepared
                dgvDelivery.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Blue
                dgvDelivery.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Blue
            End If

            ' Reorders yyyyMMddHHmmss into MM/dd/yyyy HH:mm and drops the seconds. Only the shown
            ' text changes; the cell's stored value keeps the raw string.
            e.Value = Mid(e.Value, 5, 2) & "/" & Mid(e.Value, 7, 2) & "/" & Mid(e.Value, 1, 4) & " " & Mid(e.Value, 9, 2) & ":" & Mid(e.Value, 11, 2)

        ElseIf dgvDelivery.Columns(e.ColumnIndex).Name = "Total" Then

            ' An order can have several tickets, and each ticket's grand total is added into
            ' decGrandTotal.
            mSQL = "SELECT ticket FROM orders_tickets WHERE order_id = @order_id"

            Dim decGrandTotal As Decimal
            Try
                ' A new connection is opened each time a Total cell is formatted, which happens
                ' whenever that cell is repainted.
                myConn = New SqlClient.SqlConnection(Security.returnConnStr(""))
                myConn.Open()

                myCommand = New SqlClient.SqlCommand(mSQL, myConn)
                myCommand.Parameters.AddWithValue("@order_id", dgvDelivery.Rows(e.RowIndex).Cells(0).Value)
                myReader = myCommand.ExecuteReader()

                Do While myReader.Read
                    ' Cells(0) is the Order ID column.
                    decGrandTotal += Cart.GetGrandTotal(dgvDelivery.Rows(e.RowIndex).Cells(0).Value, formMain.cartItems, formMain.cartOptions, myReader.GetValue(0))
                Loop

                myReader.Close()
                myCommand.Dispose()

                myConn.Close()
                myConn.Dispose()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, mSQL)
                myConn.Dispose()
                ' If an exception occurs, the total is unknown, so the cell is left blank.
                e.Value = String.Empty
                Exit Sub
            End Try

            ' An order with no tickets shows as a zero amount in the current culture's currency
            ' format.
            e.Value = Format(decGrandTotal, "c")

        ElseIf dgvDelivery.Columns(e.ColumnIndex).Name = "Customer Name" Then

            ' Formatting replaces only the displayed text, so Cells("Customer Name").Value still
            ' holds the raw customer_id used here.
            mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = " & dgvDelivery.Rows(e.RowIndex).Cells("Customer Name").Value
            e.Value = mQuery.SelectString(mSQL, 0)

        ElseIf dgvDelivery.Columns(e.ColumnIndex).Name = "Address" Then

            ' As with the customer name, this reads the stored address_id. The result joins
            ' address1 and address2 with a space.
            mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)) FROM customers_addresses WHERE address_id = " & dgvDelivery.Rows(e.RowIndex).Cells("Address").Value
            e.Value = mQuery.SelectString(mSQL, 0)

        End If

    End Sub

End Class
