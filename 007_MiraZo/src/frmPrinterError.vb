' Shows one failed print job from printer_receipts and lets the user resolve it. The constructor
' stores the receipt ID, and Load reads that row's printer, time and type into the labels and
' keeps the type in mType. Two buttons reset every status-E row for the same printer, one behind
' an optional password prompt. Button1 lists printers filtered by mType, and Button3 moves this
' receipt alone to the chosen one; each action closes with OK.
Imports System.Data.SqlClient
Imports MELRATRA

Public Class frmPrinterError

    Private mConnString As String = MELRATRA.Security.returnConnStr("")
    Private mQuery As Query = New Query(mConnString)
    Private mSQL As String
    Private mReceiptID As Integer
    ''' <summary>
    ''' Set in Load and read by Button1 to filter printers, so Load must run first.
    ''' </summary>
    Private mType As String

    Public formLogin As frmLogin

    Private mConn As SqlConnection = New SqlConnection(mConnString)
    Private mCommand As SqlCommand
    Private mReader As SqlDataReader

    Sub New(ByVal receiptID As Integer)
        ' This call is required by the designer.
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)

        mReceiptID = receiptID
    End Sub

    Private Sub frmPrinterError_Load( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
    Handles MyBase.Load

        Dim printerName As String
        Dim dateTime As String
        Dim type As String

        mSQL = "SELECT printer_name, time, type " + _
                "FROM printer_receipts " + _
                "WHERE receipt_id = '" & mReceiptID & "'"

        printerName = mQuery.SelectString(mSQL, 0)

        ' The time text is sliced by position: characters 5–6, 7–8 and 1–4 form the date joined by
        ' slashes, then 9–10 and 11–12 form hours:minutes; too short a value yields empty pieces.
        dateTime = Mid(mQuery.SelectString(mSQL, 1), 5, 2) & "/" & _
                    Mid(mQuery.SelectString(mSQL, 1), 7, 2) & "/" & _
                    Mid(mQuery.SelectString(mSQL, 1), 1, 4) & " " & _
                    Mid(mQuery.SelectString(mSQL, 1), 9, 2) & ":" & _
                    Mid(mQuery.SelectString(mSQL, 1), 11, 2)

        mType = mQuery.SelectString(mSQL, 2)

        ' Any code other than P or K leaves type as Nothing, so the label shows only its prefix.
        If mQuery.SelectString(mSQL, 2) = "P" Then
            type = "Receipt"
        ElseIf mQuery.SelectString(mSQL, 2) = "K" Then
            type = "Kitchen"
        End If

        lblPrinter.Text = "Printer: " & printerName
        lblTime.Text = "Time: " & dateTime
        lblType.Text = "Receipt Type: " & type

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The password prompt appears only when this setting is Y; cancelling it exits before any
        ' row changes.
        If mQuery.GetSetting("override_printer_error", "settings_pos", False, "") = "Y" Then
            Dim pwf As frmPassword = New frmPassword("Ignore Printer Error?", 0, "None", "printer_error", True, "")
            pwf.formLogin = Me.formLogin
            Try
                If pwf.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            Finally
                pwf.Dispose()
            End Try
        End If
        ' The subquery resolves this receipt's printer, so every status-E row on that printer is
        ' set to I, not only this one.
        mSQL = "UPDATE printer_receipts SET status = 'I' " + _
                "WHERE printer_name = " + _
                    "(SELECT printer_name FROM printer_receipts " + _
                    "WHERE receipt_id = '" & mReceiptID & "') AND status = 'E'"

        mQuery.NonQuery(mSQL)
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        ' Same printer-wide update as Button2, but sets O and asks for no password.
        mSQL = "UPDATE printer_receipts SET status = 'O'  " + _
                "WHERE printer_name = " + _
                    "(SELECT printer_name FROM printer_receipts " + _
                    "WHERE receipt_id = '" & mReceiptID & "') AND status = 'E'"

        mQuery.NonQuery(mSQL)
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim category As Category

        ' Type P jobs are offered only printers of type R; other types see every printer.
        If mType = "P" Then
            mSQL = "SELECT printer_name FROM printers WHERE type = 'R'"
        Else
            mSQL = "SELECT printer_name FROM printers"
        End If

        Try

            mConn = New SqlConnection(MELRATRA.Security.returnConnStr(""))
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()

            While mReader.Read
                ' Category serves only to carry the printer name, which Button3 reads back from
                ' _CatName.
                category = New Category(0, mReader.GetString(0))
                cmbPrinters.Items.Add(category)
            End While

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            AppEventLog(ex, "")
            mConn.Dispose()
        End Try

        ' Without a selection Button3 exits, so the first printer is preselected.
        If cmbPrinters.Items.Count > 0 Then cmbPrinters.SelectedIndex = 0
        pnlRedirect.Visible = True

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If cmbPrinters.SelectedItem Is Nothing Then Exit Sub
        ' Single quotes in the name are doubled before it enters the SQL text; only this receipt's
        ' row is changed and flagged as redirected.
        mSQL = "UPDATE printer_receipts SET printer_name = '" & Replace(DirectCast(cmbPrinters.SelectedItem, Category)._CatName, "'", "''") & "', " + _
                "status = 'O', redirect = 'Y' " + _
                "WHERE receipt_id = '" & mReceiptID & "'"
        mQuery.NonQuery(mSQL)
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
