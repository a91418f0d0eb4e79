''' <summary>
''' Shows the completed transactions of one online gift card in a grid and prints its history slips.
''' The constructor builds a connection string for the online gift card database from settings. It
''' creates two query objects, one for that database and one for the POS database, plus order and
''' printer objects. Loading the form fills the grid, and cell formatting rewrites each displayed
''' value. Each print button asks CreateGiftcardHistory for text with a different cutoff timestamp
''' and sends it to the station printer.
''' </summary>
Public Class frmGiftcardOnline_History

    Private mGiftcardID As Integer
    Private mSQL As String
    Private mConnString As String
    Dim mQuery As AlviNia.Query
    Dim mQueryPOS As MELRATRA.Query
    Dim Order As AlviNia.Orders
    Dim Printer As MELRATRA.Printer

    Public Sub New(ByVal giftcardID As Integer)

        Me.mConnString = "server=" & My.Settings.online_gc_server & ";username=" & My.Settings.online_gc_username & ";password=" & My.Settings.online_gc_password & ";database=" & My.Settings.online_gc_database
        Me.mQuery = New AlviNia.Query(mConnString)
        Me.mQueryPOS = New MELRATRA.Query(CStr(MELRATRA.Security.returnConnStr("")))
        Me.Order = New AlviNia.Orders(mConnString)
        Me.Printer = New MELRATRA.Printer(CStr(MELRATRA.Security.returnConnStr("")))

        InitializeComponent()

        ' Stored here but first read when the Load event fills the grid, which happens after
        ' construction.
        mGiftcardID = giftcardID

    End Sub

    Private Sub PopulateHIstory()
        ' Only rows with status 'C' are shown, oldest first. The aliases become the grid column
        ' names that dgvHistory_CellFormatting matches on.
        mSQL = "SELECT date AS 'Date', amount AS 'Amount', employee_id AS 'Employee' FROM giftcards_trans WHERE giftcard_id = " & mGiftcardID & " AND status = 'C' ORDER BY date"

        Dim dt As New DataTable
        dt = mQuery.SelectAll(mSQL)

        With dgvHistory
            .DataSource = dt
        End With
    End Sub

    Private Sub frmGiftcard_History_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateHIstory()
    End Sub

    Private Sub dgvHistory_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvHistory.CellFormatting
        If Me.dgvHistory.Columns(e.ColumnIndex).Name = "Date" Then
            ' Treats the stored value as a digit string laid out year, month, day, hour, minute.
            ' Mid is 1-based, so "YYYYMMDDhhmm..." displays as "MM/DD/YYYY hh:mm". Seconds beyond
            ' position 12 are dropped. A shorter value yields empty pieces rather than an error.
            e.Value = Mid(e.Value, 5, 2) & "/" & Mid(e.Value, 7, 2) & "/" & Mid(e.Value, 1, 4) & " " & Mid(e.Value, 9, 2) & ":" & Mid(e.Value, 11, 2)
        End If

        If dgvHistory.Columns(e.ColumnIndex).Name = "Amount" Then
            ' Formats the amount as currency under the current culture.
            e.Value = String.Format("{0:c}", e.Value)
        End If

        If dgvHistory.Columns(e.ColumnIndex).Name = "Employee" Then
            ' Swaps the raw employee id for the employee's first and last name from the POS
            ' database. This query runs every time the cell is formatted. Single quotes in the id
            ' are doubled before it is embedded.
            mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = '" & Replace(Convert.ToString(e.Value), "'", "''") & "'"
            e.Value = mQueryPOS.SelectString(mSQL, 0)
        End If
    End Sub

    Private Sub btnCancel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel2.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub btnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManual.Click
        ' Passes an empty cutoff, unlike the timed buttons, which pass a timestamp.
        Dim printStr As String = CStr(Me.Order.CreateGiftcardHistory(mGiftcardID, ""))
        Me.Printer.Print(My.Settings.station_printer, printStr, My.Settings.terminal, "", "N", 0)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Cutoff is one day before now, in the same yyyyMMddHHmmss layout the Date column uses.
        Dim printStr As String = CStr(Me.Order.CreateGiftcardHistory(mGiftcardID, Format(Now.AddDays(-1), "yyyyMMddHHmmss")))
        Me.Printer.Print(My.Settings.station_printer, printStr, My.Settings.terminal, "", "N", 0)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Same as the one-day print, with a seven-day cutoff.
        Dim printStr As String = CStr(Me.Order.CreateGiftcardHistory(mGiftcardID, Format(Now.AddDays(-7), "yyyyMMddHHmmss")))
        Me.Printer.Print(My.Settings.station_printer, printStr, My.Settings.terminal, "", "N", 0)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Same pattern, with a thirty-day cutoff.
        Dim printStr As String = CStr(Me.Order.CreateGiftcardHistory(mGiftcardID, Format(Now.AddDays(-30), "yyyyMMddHHmmss")))
        Me.Printer.Print(My.Settings.station_printer, printStr, My.Settings.terminal, "", "N", 0)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Same pattern, with a 365-day cutoff.
        Dim printStr As String = CStr(Me.Order.CreateGiftcardHistory(mGiftcardID, Format(Now.AddDays(-365), "yyyyMMddHHmmss")))
        Me.Printer.Print(My.Settings.station_printer, printStr, My.Settings.terminal, "", "N", 0)
    End Sub
End Class
