' Lists the deposits recorded against one reservation and takes new ones through a point-of-sale
' checkout. The constructor stores the reservation id and fills the grid. Button2 reads an amount
' from a dialog and works out the item price and tax code from the deposit_tax setting. It then
' adds a one-line order and opens checkout, and only an OK checkout stores the deposit row and
' refreshes the grid. The caller must set formMain before Button2 is used.
Imports MELRATRA

Public Class frmReservations_Deposits
    Private mQuery As New Query(Security.returnConnStr(""))

    Private mSQL As String
    Private mReservationID As Integer
    Public depositAmount As Decimal
    Public formMain As frmMain

    Public Sub New(reservationID As Integer)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)

        mReservationID = reservationID
        PopulateDeposits()
    End Sub

    Public Sub PopulateDeposits()
        ' Rows are ordered by the date text; this works because it is written as yyyyMMddHHmmss.
        mSQL = "SELECT deposit_id, date AS 'Date', amount as 'Amount' FROM customers_reservations_deposits WHERE reservation_id = " & mReservationID & " ORDER BY date"
        Dim dt As New DataTable
        dt = mQuery.SelectAll(mSQL)
        With dgvReservations
            .DataSource = dt
            ' Column 0 is deposit_id, which is kept in the table but hidden from view.
            .Columns(0).Visible = False
        End With
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        mSQL = "SELECT customer_id FROM customers_reservations WHERE reservation_id = " & mReservationID
        Dim customerID As Integer = mQuery.SelectInteger(mSQL, 0)

        Using x As New frmReservation_Deposit_Amt
            x.formReservation_Deposits = Me
            If x.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim cart As New Cart(Security.returnConnStr(""))
                Dim orders As New Orders(Security.returnConnStr(""))
                Dim orderid As Integer = orders.CreateOrderID(My.Settings.terminal)

                Dim uniqueid As Integer = orders.GetUniqueID(My.Settings.terminal)
                Dim taxCode As Integer
                ' This is the default for any deposit_tax value other than Y, N or R: the full
                ' amount with tax code 0.
                Dim taxAmount As Decimal = depositAmount

                If mQuery.GetSetting("deposit_tax", "settings_pos", False, "") = "Y" Then
                    'Tax flat amount
                    taxAmount = depositAmount
                    taxCode = mQuery.GetSettingNum("deposit_taxcode", "settings_pos")
                ElseIf mQuery.GetSetting("deposit_tax", "settings_pos", False, "") = "N" Then
                    taxAmount = depositAmount
                    taxCode = 0
                ElseIf mQuery.GetSetting("deposit_tax", "settings_pos", False, "") = "R" Then
                    mSQL = "SELECT taxrate FROM menu_taxcodes WHERE taxcode_id = " & mQuery.GetSettingNum("deposit_taxcode", "settings_pos")
                    Dim TaxRate As Decimal = mQuery.SelectDecimal(mSQL, 0)
                    ' This removes included tax at the code's rate and floors the result to cents.
                    ' For example, 100 at 8% gives 100/1.08 = 92.5925…, and floor(9259.25)/100
                    ' gives 92.59.
                    taxAmount = Math.Floor((depositAmount / ((TaxRate / 100) + 1)) * 100) / 100

                    taxCode = mQuery.GetSettingNum("deposit_taxcode", "settings_pos")
                End If

                ' The price passed here is taxAmount, the net or full figure chosen above.
                cart.AddCustomItem(orderid, taxAmount, uniqueid, My.Settings.terminal, "Reservation Deposit", 0, 0, 0, taxCode, 1, -1)

                ' A null formMain fails here, so the caller must assign it first.
                formMain.orderID = orderid
                formMain._Method = "A"

                Using y As New frmCheckout
                    y.chars = 42
                    y.chars1 = 32
                    y.chars2 = 32
                    y.chars3 = 32
                    y.chars4 = 32
                    y.chars5 = 32
                    y.chars6 = 32
                    y._CustID = customerID
                    y._OrderID = orderid
                    y._Terminal = My.Settings.terminal

                    y.formMain = formMain

                    If y.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' The row stores the gross depositAmount, not the item price, and only
                        ' after checkout returns OK.
                        mSQL = "INSERT INTO customers_reservations_deposits (reservation_id, date, amount, employee_id) VALUES (" & mReservationID & ",'" & Format(Now, "yyyyMMddHHmmss") & "'," & depositAmount & "," & formMain._UserID & ")"
                        mQuery.NonQuery(mSQL)
                        PopulateDeposits()
                    End If
                End Using
            End If
        End Using
    End Sub

    Private Sub dgvReservations_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvReservations.CellFormatting
        If dgvReservations.Columns(e.ColumnIndex).Name = "Date" Then
            ' This reslices the stored yyyyMMddHHmmss text as MM/dd/yyyy HH:mm by character
            ' position.
            e.Value = Mid(e.Value, 5, 2) & "/" & Mid(e.Value, 7, 2) & "/" & Mid(e.Value, 1, 4) & " " & Mid(e.Value, 9, 2) & ":" & Mid(e.Value, 11, 2)
        ElseIf dgvReservations.Columns(e.ColumnIndex).Name = "Amount" Then
            e.Value = Format(e.Value, "c")
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Closing always reports OK to the caller, whether or not a deposit was added.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
