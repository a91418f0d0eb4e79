' Shows a kitchen-ticket history screen: a station filter combo, a grid of printed kitchen
' receipts, and a cart grid with the order items behind the selected ticket. Load builds the cart
' columns, fills the station list (id 0 means every station), then loads receipts filtered by that
' station. Clicking a receipt row loads its pending items, each followed by its option rows, using
' the ticket number as the lookup key. A resend button copies the selected receipt into a new
' printer_receipts row, and pairs of buttons scroll either grid by one or twenty rows.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports MELRATRA.Query

Public Class frmKitchenReceipts

    ''' <summary>
    ''' Read once when the form is built and shared by ShowItems and the Query helper below.
    ''' </summary>
    Dim mConnString As String = MELRATRA.Security.returnConnStr("")
    ''' <summary>
    ''' Connection, command and reader fields are reused by PopulatePrinters and ShowItems, so each
    ''' call overwrites the previous call's objects.
    ''' </summary>
    Dim mConn As SqlConnection
    Dim mCommand As SqlCommand
    Dim mReader As SqlDataReader
    Dim mSQL As String
    Dim Query As New MELRATRA.Query(mConnString)
    Dim orderID As Integer


    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' The background and theme are applied right after InitializeComponent so that the
        ' designer-created controls already exist when they are styled.
        frmLogin.setFormBackground(Me, False)
        frmLogin.applyTheme(Me.Controls)
        ' Add any initialization after the InitializeComponent() call.

    End Sub



    ''' <summary>
    ''' Fills the station combo and selects its first entry, which PopulateReceipts needs because it
    ''' reads SelectedItem.
    ''' </summary>
    Public Sub PopulatePrinters()

        cmbPrinters.Items.Clear()

        ' The entry with id 0 always comes first; PopulateReceipts treats id 0 as no station
        ' filter.
        Dim PrinterCategory As New Category(0, "-- ALL STATIONS --")
        cmbPrinters.Items.Add(PrinterCategory)

        ' Printers whose kitchen_id is 0 are left out because that id is already taken by the
        ' all-stations entry.
        mSQL = "SELECT display_name, kitchen_id FROM printers WHERE kitchen_id <> 0 ORDER BY display_name"

        Try
            'Connect to BP_Name
            mConn = New SqlConnection(MELRATRA.Security.returnConnStr(""))

            'Open Connection
            mConn.Open()

            'Initialize Command
            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()

            'Loop for reading data 
            While mReader.Read
                ' Column 1 (kitchen_id) becomes the category id and column 0 (display_name)
                ' becomes the text shown in the combo.
                PrinterCategory = New Category(CInt(mReader.GetValue(1)), mReader.GetString(0))
                cmbPrinters.Items.Add(PrinterCategory)
            End While

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()


        Catch ex As SqlException

            MessageBox.Show("I regret to inform you that there has been an error. " & vbCrLf & "If you see this message again, please contact technical support. " & vbCrLf & "Error Description: " & ex.Message)
            ErrorLog.AppEventLog(ex, "")
        Finally
            ' On the normal path these objects were already closed above, and on a SqlException
            ' this is what releases them.
            If mReader IsNot Nothing Then mReader.Close()
            If mCommand IsNot Nothing Then mCommand.Dispose()
            If mConn IsNot Nothing Then mConn.Dispose()
        End Try


        ' Moving the index from -1 to 0 raises SelectedIndexChanged, so the receipt list is loaded
        ' here as well as by the explicit call in Load.
        cmbPrinters.SelectedIndex = 0

    End Sub

    Private Sub frmKitchenReceipts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'LOAD CART DATAGRID STUFF AND SETTINGS
        With dgvCart

            .BorderStyle = BorderStyle.FixedSingle
            .Columns.Add("id", "Unique ID")
            .Columns.Add("Seat", "S")
            .Columns.Add("qty", "#")
            .Columns.Add("name", "Item Name")
            .Columns.Add("price", "Price")
            .Columns.Add("total", "Total")
            .Columns.Add("itemID", "Item ID")


            ' Only the narrow columns get widths; Item Name keeps the default width, and hidden
            ' columns 0 (Unique ID) and 6 (Item ID) still hold values.
            .Columns(1).Width = 10
            .Columns(2).Width = 20
            .Columns(4).Width = 25
            .Columns(5).Width = 25

            .Columns(0).Visible = False
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(6).Visible = False

            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable

        End With

        'load printers
        PopulatePrinters()

        'Populate item list
        PopulateReceipts()

    End Sub

    ''' <summary>
    ''' Rebuilds the receipt grid for the selected station and clears the cart, so no items are
    ''' shown until a row is clicked.
    ''' </summary>
    Public Sub PopulateReceipts()

        dgvCart.Rows.Clear()

        Dim printerID As Integer = CInt(CType(cmbPrinters.SelectedItem, Category)._CatID)
        Dim whereclause As String = ""
        ' A non-zero id limits receipts to printers of that kitchen; id 0 still requires the
        ' printer_name to exist in printers.
        If printerID <> 0 Then
            whereclause = "AND printer_name IN (SELECT printer_name FROM printers WHERE kitchen_id = " & printerID & ")"
        Else
            whereclause = "AND printer_name IN (SELECT printer_name FROM printers)"
        End If

        ' The aliases matter because CellFormatting matches the Time and Status columns by name,
        ' and it also reads redirect by position 6.
        mSQL = "SELECT receipt_id, time AS 'Time', printer_name AS 'Printer', status AS 'Status', terminal AS 'Terminal', kitchen_id AS 'Ticket #', redirect FROM printer_receipts WHERE receipt != '' " & whereclause & " ORDER BY time DESC"

        Dim dt As New DataTable
        Dim templateRow As DataGridViewRow
        templateRow = dgvReceipts.RowTemplate
        ' The template height only affects rows created after it is set, which is why it is set
        ' before the DataSource is bound.
        templateRow.Height = 40

        dt = Query.SelectAll(mSQL)
        dgvReceipts.DataSource = dt
        ' receipt_id (column 0) and redirect (column 6) are hidden but kept, because resend reads
        ' Cells(0) and formatting reads Cells(6).
        dgvReceipts.Columns(0).Visible = False
        dgvReceipts.Columns(6).Visible = False

        ' Selecting row 0 throws when the query returned no rows, and the empty Catch lets the
        ' list simply stay empty.
        Try
            dgvReceipts.Rows(0).Selected = True
        Catch
        End Try

    End Sub

    Private Sub dgvReceipts_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvReceipts.CellFormatting

        If dgvReceipts.Columns(e.ColumnIndex).Name = "Time" Then
            ' Time is stored as a yyyyMMddHHmmss string, so characters 9-10 are the hour and 11-12
            ' the minutes; a stamp ending in 140532 shows as 14:05.
            e.Value = Mid(e.Value, 9, 2) & ":" & Mid(e.Value, 11, 2)
        ElseIf dgvReceipts.Columns(e.ColumnIndex).Name = "Status" Then

            ' A redirect flag of Y overrides the status code, and codes not listed here are shown
            ' unchanged.
            If dgvReceipts.Rows(e.RowIndex).Cells(6).Value = "Y" Then
                e.Value = "Redirected"
            ElseIf e.Value = "C" Then
                e.Value = "Printed"
            ElseIf e.Value = "E" Then
                e.Value = "Error"
            ElseIf e.Value = "I" Then
                e.Value = "Error - Ignored"
            ElseIf e.Value = "O" Then
                e.Value = "In Queue"
            End If

        End If

    End Sub

    Private Sub cmbPrinters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPrinters.SelectedIndexChanged
        PopulateReceipts()
    End Sub

    ''' <summary>
    ''' Lists pending items with eod_status 'O' for one ticket number, newest first, and adds each
    ''' item's option rows directly below it.
    ''' </summary>
    Public Sub ShowItems(ByVal kitchenID As Double)

        dgvCart.Rows.Clear()

        Dim dt As New DataTable

        ' A DataTable buffers the items so the first reader is closed before the per-item option
        ' queries open their own connections.
        dt.Columns.Add("Unique ID")
        dt.Columns.Add("Seat")
        dt.Columns.Add("QTY")
        dt.Columns.Add("Item Name")
        dt.Columns.Add("Price")
        dt.Columns.Add("Total")
        dt.Columns.Add("Item ID")

        mSQL = "SELECT unique_id, quantity, item_name, price, itemID, seat FROM pending_order WHERE eod_status = 'O' AND kitchen_id = " & kitchenID & " ORDER BY timestamp DESC"
        Dim itemID As Integer
        Dim row As DataRow

        Try
            'Connect to BP_Name
            mConn = New SqlConnection(mConnString)

            'Open Connection
            mConn.Open()

            'Initialize Command
            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()

            'Loop for reading data
            While mReader.Read

                ' Sums the option prices of this item so that its line total includes its
                ' modifiers.
                Dim modSQL As String = "SELECT sum(price) AS total_price FROM pending_options WHERE unique_id = '" & mReader.GetValue(0) & "'"
                Dim modTotal As Decimal = Query.SelectDecimal(modSQL, 0)

                itemID = mReader.GetValue(4)
                row = dt.NewRow
                row(0) = mReader.GetValue(0)
                row(1) = mReader.GetValue(5)
                row(2) = Convert.ToDouble(mReader.GetDecimal(1))
                row(3) = mReader.GetValue(2)
                row(4) = mReader.GetValue(3)
                ' Total is qty × (item price + option sum), so qty 2, price 5.00 and options 1.50
                ' give 13.00, formatted as currency.
                row(5) = Format(mReader.GetValue(1) * (mReader.GetValue(3) + modTotal), "c")
                row(6) = mReader.GetValue(4)
                dt.Rows.Add(row)


            End While

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlException

            MessageBox.Show("I regret to inform you that there has been an error. " & vbCrLf & "If you see this message again, please contact technical support. " & vbCrLf & "Error Description: " & ex.Message)

            ErrorLog.AppEventLog(ex, "")
            mConn.Dispose()
        End Try


        ' i tracks the index of the next cart row, so after each Add, Rows(i) is the row that was
        ' just appended.
        Dim i As Integer = 0

        For Each row In dt.Rows

            ' unique_id is converted to Integer here and used as the key for the item's option
            ' rows.
            Dim posOrderRcpID As Integer = row(0)
            Dim ln As String() = New String() {row(0), row(1), row(2), row(3), row(4), row(5), row(6)}
            dgvCart.Rows.Add(ln)
            i += 1

            mSQL = "SELECT unique_id, option_name, price, modifier, qty_mod FROM pending_options WHERE unique_id = '" & posOrderRcpID & "' ORDER BY modifier DESC"
            Try
                'Connect to BP_Name
                mConn = New SqlConnection(mConnString)

                'Open Connection
                mConn.Open()

                'Initialize Command
                mCommand = New SqlCommand(mSQL, mConn)
                mReader = mCommand.ExecuteReader()

                'Loop for reading data
                While mReader.Read

                    Dim modName As String = ""
                    ' The modifier text is wrapped in dashes and a non-zero qty_mod is appended,
                    ' so modifier NO with qty 2 on ONION reads "-NO- 2 ONION".
                    If mReader.GetString(3) <> "" Then
                        modName = "-" & mReader.GetString(3) & "- "
                    End If
                    If mReader.IsDBNull(4) = False Then
                        If mReader.GetValue(4) <> 0 Then
                            modName &= mReader.GetValue(4) & " "
                        End If
                    End If

                    ' Option rows leave seat, qty and total blank and carry the parent item's Item
                    ' ID in hidden column 6.
                    Dim row2 As String() = New String() {mReader.GetValue(0), Nothing, Nothing, modName & mReader.GetValue(1), mReader.GetValue(2), Nothing, row(6)}

                    dgvCart.Rows.Add(row2)
                    ' Green bold text marks option rows apart from the item rows above them.
                    dgvCart.Rows(i).DefaultCellStyle.ForeColor = Color.Green
                    dgvCart.Rows(i).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    i += 1
                End While

                mReader.Close()
                mCommand.Dispose()
                mConn.Close()
                mConn.Dispose()

            Catch ex As SqlException

                MessageBox.Show("I regret to inform you that there has been an error. " & vbCrLf & "If you see this message again, please contact technical support. " & vbCrLf & "Error Description: " & ex.Message)
                mConn.Dispose()
                ErrorLog.AppEventLog(ex, "")
            End Try

        Next


        dgvCart.ClearSelection()

    End Sub

    Private Sub dgvReceipts_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvReceipts.CellClick

        If e.RowIndex < 0 Then Exit Sub
        ' Column 5 is the Ticket # (kitchen_id) column, which is the key ShowItems filters
        ' pending_order by; header clicks (row -1) are ignored.
        ShowItems(CDbl(dgvReceipts.Rows(e.RowIndex).Cells(5).Value))

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Closes the form with an OK result for the caller.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Moves the first visible receipt row down by one, stopping at the last row.
    ''' </summary>
    Private Sub btnUp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp3.Click
        Dim x As Integer = dgvReceipts.FirstDisplayedScrollingRowIndex
        If x + 1 < dgvReceipts.Rows.Count Then
            dgvReceipts.FirstDisplayedScrollingRowIndex = x + 1
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim x As Integer = dgvCart.FirstDisplayedScrollingRowIndex
        If x + 1 < dgvCart.Rows.Count Then
            dgvCart.FirstDisplayedScrollingRowIndex = x + 1
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim x As Integer = dgvCart.FirstDisplayedScrollingRowIndex
        If dgvCart.Rows.Count > 0 Then
            ' Jumps the cart view 20 rows down, clamped to the last row.
            dgvCart.FirstDisplayedScrollingRowIndex = Math.Min(dgvCart.Rows.Count - 1, x + 20)
        End If

    End Sub

    Private Sub btnTop3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTop3.Click
        Dim x As Integer = dgvReceipts.FirstDisplayedScrollingRowIndex
        If dgvReceipts.Rows.Count > 0 Then
            ' Jumps the receipt view 20 rows down, clamped to the last row.
            dgvReceipts.FirstDisplayedScrollingRowIndex = Math.Min(dgvReceipts.Rows.Count - 1, x + 20)
        End If
    End Sub

    Private Sub btnDown3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown3.Click
        Dim x As Integer = dgvReceipts.FirstDisplayedScrollingRowIndex
        If x > 0 Then
            dgvReceipts.FirstDisplayedScrollingRowIndex = x - 1
        End If
    End Sub

    Private Sub btnBottom3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottom3.Click
        Dim x As Integer = dgvReceipts.FirstDisplayedScrollingRowIndex
        If x > 0 Then
            ' Jumps the receipt view 20 rows up, clamped at row 0.
            dgvReceipts.FirstDisplayedScrollingRowIndex = Math.Max(0, x - 20)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim x As Integer = dgvCart.FirstDisplayedScrollingRowIndex
        If x > 0 Then
            dgvCart.FirstDisplayedScrollingRowIndex = x - 1
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim x As Integer = dgvCart.FirstDisplayedScrollingRowIndex
        If x > 0 Then
            dgvCart.FirstDisplayedScrollingRowIndex = Math.Max(0, x - 20)
        End If
    End Sub

    ''' <summary>
    ''' Resends the selected ticket after the user answers Yes; nothing is inserted without a
    ''' selected row.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click

        Dim theForm As New frmConfirm("Are you sure you wish to resend the selected kitchen ticket?", False, "", "")

        Try
            If theForm.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        Finally
            theForm.Dispose()
        End Try

        If dgvReceipts.SelectedRows.Count = 0 Then Exit Sub

        mSQL = "SELECT printer_name, receipt, kitchen_id FROM printer_receipts WHERE receipt_id = " & dgvReceipts.SelectedRows(0).Cells(0).Value
        ' The right-hand side is evaluated with mSQL still holding the SELECT, so the same query
        ' runs three times to fetch the printer, receipt text and ticket number before mSQL is
        ' replaced by the INSERT. The copy gets the current time stamp, type K and this terminal's
        ' name.
        mSQL = "INSERT INTO printer_receipts (time, printer_name, receipt, type, terminal, kitchen_id) VALUES ('" & Format(Now(), "yyyyMMddHHmmss") & "','" & Query.EscapeString(Query.SelectString(mSQL, 0)) & "','" & Query.EscapeString(Query.SelectString(mSQL, 1)) & "','K','" & Query.EscapeString(My.Settings.terminal) & "','" & Query.SelectInteger(mSQL, 2) & "')"
        Query.NonQuery(mSQL)
        ' Reloads the list so the new copy shows at the top, since rows are ordered by time
        ' descending.
        PopulateReceipts()

    End Sub


    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        ' Opens the kitchen stations dialog modally, and the form is disposed even if ShowDialog
        ' throws.
        Dim theForm As New frmKitchenStations

        Try
            theForm.ShowDialog()

        Finally
            theForm.Dispose()
        End Try

    End Sub
End Class
