' Lists tablet connection records in a grid and lets the user connect or disconnect each tablet.
' The load handler builds the columns, and PopulateTablets fills them from tablet_connections.
' Clicks on the button column update the allow flag through mQuery and then reload the grid.
' Connecting is limited by two settings in settings_tablet: a maximum number of connected tablets,
' and a timestamp before which new connections are refused. The CellFormatting handler turns the
' stored codes into the text the user sees.
Imports MELRATRA

Public Class frmTablets


    Dim myConnString As String = CStr(MELRATRA.Security.returnConnStr(""))
    Private mQuery As New Query(myConnString)

    ''' <summary>
    ''' Shared by the grid load and the click handler, and passed to the error log so a failure
    ''' records the statement that caused it.
    ''' </summary>
    Dim mSQL As String
    Dim mConn As New SqlClient.SqlConnection(myConnString)
    Dim mCommand As SqlClient.SqlCommand
    Dim mReader As SqlClient.SqlDataReader

    Public Sub New()
        InitializeComponent()
        ' Styles this form through the default frmLogin instance, so every form gets the same
        ' background and theme.
        My.Forms.frmLogin.setFormBackground(Me, True)
        My.Forms.frmLogin.applyTheme(Me.Controls)
    End Sub

    ''' <summary>
    ''' Clears the grid and fills it again on each call, opening a new connection each time. Rows
    ''' are added in column order: blank button cell, tablet_id, MAC, last_connected, allow. The
    ''' query's null Action column is skipped.
    ''' </summary>
    Public Sub PopulateTablets()

        dgvTablets.Rows.Clear()

        mSQL = "SELECT tablet_id, null AS 'Action', mac_address AS 'MAC Address', last_connected AS 'Last Connected', allow AS 'Connected' " & _
            "FROM tablet_connections ORDER BY last_connected DESC"

        Try

            mConn = New SqlClient.SqlConnection(myConnString)
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader

            Dim rowToAdd As String()
            Do While mReader.Read

                rowToAdd = {"", mReader.GetValue(0), mReader.GetString(2), mReader.GetString(3), mReader.GetString(4)}
                dgvTablets.Rows.Add(rowToAdd)

            Loop

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()

        Catch ex As Exception
            ' Errors are logged, not thrown, so a failed load leaves the grid empty or partly
            ' filled.
            ErrorLog.AppEventLog(ex, mSQL)
        Finally
            mConn.Dispose()
        End Try


    End Sub

    Private Sub btnBottom2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBottom2.Click
        Dim itemCount = dgvTablets.RowCount
        ' Example: with 30 rows, the first visible row becomes 10, so the last 20 rows are shown.
        ' With 22 rows or fewer, nothing changes.
        If itemCount > 22 Then
            dgvTablets.FirstDisplayedScrollingRowIndex = itemCount - 20
        End If
    End Sub

    Private Sub btnDown2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown2.Click
        ' Moves the view one row toward the top, stopping at row 0.
        Dim scrollIndex = dgvTablets.FirstDisplayedScrollingRowIndex
        If scrollIndex <> 0 Then
            dgvTablets.FirstDisplayedScrollingRowIndex = scrollIndex - 1
        End If
    End Sub

    Private Sub btnUp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp2.Click
        Dim scrollIndex = dgvTablets.FirstDisplayedScrollingRowIndex
        dgvTablets.FirstDisplayedScrollingRowIndex = scrollIndex + 1
    End Sub

    Private Sub btnTop2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTop2.Click
        dgvTablets.FirstDisplayedScrollingRowIndex = 0
    End Sub

    Private Sub dgvTablets_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvTablets.CellFormatting
        If dgvTablets.Columns(e.ColumnIndex).Name = "action" Then
            ' Cell 4 holds the raw allow code. Both the button label and the Connected? text are
            ' derived from it.
            If dgvTablets.Rows(e.RowIndex).Cells(4).Value = "Y" Then
                e.Value = "Disconnect"
            Else
                e.Value = "Connect"
            End If
        ElseIf dgvTablets.Columns(e.ColumnIndex).Name = "last_connected" Then
            ' Reorders a yyyyMMddHHmmss-style digit string into MM/dd/yyyy HH:mm by character
            ' position. Seconds are dropped.
            e.Value = Mid(e.Value, 5, 2) & "/" & Mid(e.Value, 7, 2) & "/" & Mid(e.Value, 1, 4) & " " & Mid(e.Value, 9, 2) & ":" & Mid(e.Value, 11, 2)
        ElseIf dgvTablets.Columns(e.ColumnIndex).Name = "allow" Then
            If dgvTablets.Rows(e.RowIndex).Cells(4).Value = "Y" Then
                e.Value = "Yes"
            Else
                e.Value = "No"
            End If
        End If

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmTablets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim btnColumn As New DataGridViewButtonColumn
        ' The button column is added first so it sits at index 0. The index-based widths and the
        ' column check in CellClick rely on this.
        Me.dgvTablets.Columns.Add(btnColumn)

        With btnColumn
            .HeaderText = "Action"
            .Text = "Click Here"
            .Name = "action"
            .UseColumnTextForButtonValue = True
        End With

        With Me.dgvTablets
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)
            .RowTemplate.Height = 40
            .Columns.Add("tablet_id", "Tablet ID")
            .Columns.Add("mac", "MAC Address")
            .Columns.Add("last_connected", "Last Connected")
            .Columns.Add("allow", "Connected?")
            ' Hides tablet_id. CellClick still reads the hidden cell to target the UPDATE.
            .Columns(1).Visible = False
            .Columns(0).Width = 150
            .Columns(4).Width = 150
            .Columns(3).Width = 200
        End With

        PopulateTablets()
    End Sub

    Private Sub dgvTablets_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTablets.CellClick
        ' Only the button column counts, and RowIndex >= 0 skips clicks on the header.
        If e.ColumnIndex = 0 AndAlso e.RowIndex >= 0 Then
            If dgvTablets.Rows(e.RowIndex).Cells(4).Value = "Y" Then
                Dim frmConfirm1 As New frmConfirm("Are you sure you wish to disconnect tablet with MAC Address: " & dgvTablets.Rows(e.RowIndex).Cells(2).Value & "?", False, "", "")
                If frmConfirm1.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                Else
                    mSQL = "UPDATE tablet_connections SET allow = 'N' WHERE tablet_id = " & dgvTablets.Rows(e.RowIndex).Cells(1).Value
                    mQuery.NonQuery(mSQL)
                    PopulateTablets()
                End If
            Else
                'check max allowed connections

                'check if connection time has passed
                mSQL = "SELECT COUNT(*) FROM tablet_connections WHERE allow = 'Y'"
                ' Counts connected tablets before any change. The limit check below uses this
                ' count, and so does the lock set after a successful connect.
                Dim connectedCount As Integer = mQuery.SelectInteger(mSQL, 0)

                Dim maxConnections As Integer = CInt(mQuery.GetSettingNum("max_connections", "settings_tablet"))

                If connectedCount >= maxConnections Then
                    Using frmDialog1 As New frmDialog("You have reached your maximum allowed tablet connections.  Please disconnect a device to continue connecting this one.")
                        frmDialog1.ShowDialog()
                    End Using
                    Exit Sub
                End If

                Dim ifAllowDate As String = CStr(mQuery.GetSetting("new_connection_allowed", "settings_tablet", False, ""))

                ' Both values are fixed-width yyyyMMddHHmmss strings, so string order matches time
                ' order. A future value means the lock is still active.
                If ifAllowDate > Format(Now, "yyyyMMddHHmmss") Then
                    Dim displayDate = Mid(ifAllowDate, 5, 2) & "/" & Mid(ifAllowDate, 7, 2) & "/" & Mid(ifAllowDate, 1, 4) & " " & Mid(ifAllowDate, 9, 2) & ":" & Mid(ifAllowDate, 11, 2)
                    Using frmDialog1 As New frmDialog("Unable to connect a new device at this time.  New connections will be allowed at " & displayDate & ".")
                        frmDialog1.ShowDialog()
                    End Using
                    Exit Sub
                End If

                Dim frmConfirm1 As New frmConfirm("Are you sure you wish to connect tablet with MAC Address: " & dgvTablets.Rows(e.RowIndex).Cells(2).Value & "?", False, "", "")
                Using frmConfirm1
                    If frmConfirm1.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                        Exit Sub
                    End If
                End Using

                mSQL = "UPDATE tablet_connections SET allow = 'Y' WHERE tablet_id = " & dgvTablets.Rows(e.RowIndex).Cells(1).Value
                mQuery.NonQuery(mSQL)

                ' Sets the lock only when this connection fills the last slot. Example: with a
                ' maximum of 5 and 4 already connected, this connect reaches 5, and a timeout of
                ' 3600 sets new_connection_allowed one hour ahead. If a tablet is then
                ' disconnected, the freed slot still cannot be reused until that time.
                If connectedCount + 1 = maxConnections Then
                    Dim newConnectionTimeout As Integer = CInt(mQuery.GetSettingNum("new_connection_timeout", "settings_tablet"))
                    Dim dateAdd = Now().AddSeconds(newConnectionTimeout)
                    Dim formattedDate = Format(dateAdd, "yyyyMMddHHmmss")
                    mSQL = "UPDATE settings_tablet SET new_connection_allowed = " & formattedDate
                    mQuery.NonQuery(mSQL)
                End If
                PopulateTablets()
            End If
        End If
    End Sub

End Class
