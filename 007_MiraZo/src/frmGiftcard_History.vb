''' <summary>
''' Shows the completed transactions of one gift card in a grid and prints its history for chosen
''' periods. The constructor stores the card id, and the Load handler uses it to query the
''' transaction table and bind the result to the grid. CellFormatting then rewrites each Date,
''' Amount and Employee cell for display, running one extra query per Employee cell. The print
''' buttons pass the same id, plus an optional cutoff timestamp, to the order and printer helpers.
''' </summary>
Public Class frmGiftcard_History

    Dim mGiftcardID As Integer
    Dim mSQL As String
    Dim mQuery As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    Dim Order As New MELRATRA.Orders(MELRATRA.Security.returnConnStr(""))
    Dim Printer As New MELRATRA.Printer(MELRATRA.Security.returnConnStr(""))

    Public Sub New(ByVal giftcardID As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mGiftcardID = giftcardID

    End Sub

    ''' <summary>
    ''' Only rows with status 'C' are selected, oldest first. The column aliases Date, Amount and
    ''' Employee are the exact names the CellFormatting handler matches on, so renaming them turns
    ''' that formatting off.
    ''' </summary>
    Private Sub PopulateHIstory()

        mSQL = "SELECT date AS 'Date', amount AS 'Amount', employee_id AS 'Employee' " & _
               "FROM giftcards_trans " & _
               "WHERE giftcard_id = " & CStr(mGiftcardID) & " AND status = 'C' " & _
               "ORDER BY date"

        Dim dt As New DataTable
        ' The table returned by SelectAll replaces the empty one created above.
        dt = mQuery.SelectAll(mSQL)

        With dgvHistory
            .DataSource = dt
        End With

    End Sub


    Private Sub frmGiftcard_History_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Load runs after the constructor has set mGiftcardID, so the query sees the right card.
        Call PopulateHIstory()

    End Sub

    Private Sub dgvHistory_CellFormatting(ByVal sender As Object, _
                                                  ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) _
                                                  Handles dgvHistory.CellFormatting
        ' Expects the stored value as a digit string laid out year(1-4), month(5-6), day(7-8),
        ' hour(9-10), minute(11-12), and shows it as month/day/year hour:minute; seconds are
        ' dropped.
        If dgvHistory.Columns(e.ColumnIndex).Name = "Date" Then
            e.Value = Mid(CStr(e.Value), 5, 2) & "/" & Mid(CStr(e.Value), 7, 2) & "/" & Mid(CStr(e.Value), 1, 4) & " " & Mid(CStr(e.Value), 9, 2) & ":" & Mid(CStr(e.Value), 11, 2)
        End If

        If dgvHistory.Columns(e.ColumnIndex).Name = "Amount" Then
            ' Formats the amount as currency using the current culture.
            e.Value = String.Format("{0:c}", e.Value)
        End If

        If dgvHistory.Columns(e.ColumnIndex).Name = "Employee" Then
            ' Looks up the employee id for every formatted cell, decrypting first and last name in
            ' SQL and joining them with a space; single quotes in the id are doubled.
            mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = '" & Replace(Convert.ToString(e.Value), "'", "''") & "'"
            e.Value = mQuery.SelectString(mSQL, 0)
        End If

    End Sub

    Private Sub btnCancel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel2.Click
        ' Returns OK to the caller even though the button is named as a cancel.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManual.Click
        ' Passes an empty string where the other buttons pass a cutoff timestamp.
        Printer.Print(My.Settings.station_printer, Order.CreateGiftcardHistory(mGiftcardID, ""), My.Settings.terminal, "", "N", 0)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The cutoff is now minus one day, written as yyyyMMddHHmmss, the same layout the grid's
        ' Date cells are parsed from.
        Printer.Print(My.Settings.station_printer, Order.CreateGiftcardHistory(mGiftcardID, Format(Now.AddDays(-1), "yyyyMMddHHmmss")), My.Settings.terminal, "", "N", 0)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Printer.Print(My.Settings.station_printer, Order.CreateGiftcardHistory(mGiftcardID, Format(Now.AddDays(-7), "yyyyMMddHHmmss")), My.Settings.terminal, "", "N", 0)
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Printer.Print(My.Settings.station_printer, Order.CreateGiftcardHistory(mGiftcardID, Format(Now.AddDays(-30), "yyyyMMddHHmmss")), My.Settings.terminal, "", "N", 0)
    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Printer.Print(My.Settings.station_printer, Order.CreateGiftcardHistory(mGiftcardID, Format(Now.AddDays(-365), "yyyyMMddHHmmss")), My.Settings.terminal, "", "N", 0)
    End Sub
End Class
