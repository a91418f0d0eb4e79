''' <summary>
''' Lists card transactions that were approved offline but not yet batched or processed, lets the
''' operator switch the offline_credit POS setting, and resends each pending transaction through its
''' terminal's server. Load reads the setting to label the toggle button and fills the grid through
''' PopulateOffline. The processing click walks the grid, reading credit_id and trans_id from
''' columns 0 and 1 and writing the result into columns 4 and 5. Approved rows are marked
''' offline_processed, so the next load leaves them out.
''' </summary>
Public Class frmOfflineTrans
    Private qry As New MELRATRA.Query(CStr(MELRATRA.Security.returnConnStr("")))

    Public Sub New()
        InitializeComponent()
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub frmOfflineTrans_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any stored value other than Y is treated as disabled.
        If qry.GetSetting("offline_credit", "settings_pos", False, "") = "Y" Then
            lblStatus.Text = "Status: Enabled"
            btnToggle.Text = "Disable Offline"
            btnToggle.Tag = "btnColorRed"
        Else
            lblStatus.Text = "Status: Disabled"
            btnToggle.Text = "Enable Offline"
            btnToggle.Tag = "btnColorGreen"
        End If
        frmLogin.applyButtonTheme(btnToggle)
        PopulateOffline()
    End Sub

    Private Sub btnToggle_Click(sender As Object, e As EventArgs) Handles btnToggle.Click
        ' The button caption, not the stored setting, decides the direction, so this relies on
        ' Load having set the caption from the database.
        If btnToggle.Text = "Enable Offline" Then
            qry.NonQuery("UPDATE settings_pos SET offline_credit = 'Y'")
            Using msg = New frmDialog("Offline processing of transactions has been turned on.")
                msg.ShowDialog()
            End Using
            lblStatus.Text = "Status: Enabled"
            btnToggle.Text = "Disable Offline"
            btnToggle.Tag = "btnColorRed"
        Else
            qry.NonQuery("UPDATE settings_pos SET offline_credit = 'N'")
            Using msg = New frmDialog("Offline processing of transactions has been turned off.")
                msg.ShowDialog()
            End Using
            lblStatus.Text = "Status: Disabled"
            btnToggle.Text = "Enable Offline"
            btnToggle.Tag = "btnColorGreen"
        End If
        frmLogin.applyButtonTheme(btnToggle)
    End Sub

    Private Sub PopulateOffline()
        ' The column order is relied on by the processing loop, which uses index 0 for credit_id,
        ' 1 for trans_id, 4 for Status and 5 for Auth Code. Every loaded row starts with the
        ' Status Pending.
        Dim sql = "SELECT credit_id, trans_id AS 'Transaction ID', amount AS 'Order Amount', tip AS 'Tip Added', 'Pending' AS 'Status', '' AS 'Auth Code' " & _
                  "FROM orders_credit WHERE approved = 'A' AND batched = 'N' AND offline = 'Y' AND offline_processed = 'N'"
        Dim dt As New DataTable
        dt = qry.SelectAll(sql)
        With dgvOffline
            .DataSource = dt
            ' credit_id stays in the grid for lookups but is hidden from the operator.
            .Columns(0).Visible = False
        End With
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Done is hidden during the run so it cannot close the form mid-loop, and it is restored
        ' after the loop ends.
        btnDone.Enabled = False
        btnDone.Visible = False
        For Each row As DataGridViewRow In dgvOffline.Rows
            ' Only Pending rows are sent, so a second run skips rows that already show Approved or
            ' an error text.
            If row.Cells(4).Value = "Pending" Then
                row.Cells(4).Value = "Processing"
                ' The loop runs on the UI thread and the sleep blocks it, so the grid is repainted
                ' here to show Processing.
                Me.Update()
                Threading.Thread.Sleep(1000)
                Dim api = New GalleTia.API()
                Dim didError = False
                ' The terminal is looked up per row, so each transaction goes to the server
                ' registered for its own terminal.
                Dim sql = "SELECT ocpp_term FROM orders_credit WHERE credit_id = " & row.Cells(0).Value
                Dim terminal = qry.SelectString(sql, 0)
                sql = "SELECT server_path FROM ocpp_servers WHERE terminal = '" & Replace(terminal, "'", "''") & "'"
                api.SetServer(qry.SelectString(sql, 0), terminal)
                ' If the connection fails, the row keeps showing Processing and nothing is
                ' written.
                If api.OpenConn Then
                    Dim OfflineMode As GalleTia.API.OfflineMode = Nothing
                    Dim resp = api.ProcessOffline(row.Cells(1).Value)
                    api.CloseConn()

                    ' CAPTURED and APPROVED both count as success. Any other status is shown with
                    ' its response text and leaves the database unchanged.
                    Select Case Trim(resp._status)
                        Case "CAPTURED", "APPROVED"
                            sql = "UPDATE orders_credit SET auth_code = '" & Replace(resp._authCode, "'", "''") & "', offline_processed = 'Y' WHERE credit_id = " & row.Cells(0).Value
                            qry.NonQuery(sql)
                            row.Cells(4).Value = "Approved"
                            row.Cells(5).Value = resp._authCode
                        Case Else
                            row.Cells(4).Value = resp._status & " " & resp._textResponse
                    End Select
                End If
            End If
        Next
        btnDone.Visible = True
        btnDone.Enabled = True
    End Sub

End Class
