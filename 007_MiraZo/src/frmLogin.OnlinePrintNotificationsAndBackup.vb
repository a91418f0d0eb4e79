' Runs the login form's background housekeeping: timer ticks hand work to BackgroundWorkers that
' check online orders, relay notifications to a MySQL server, back up the SQL Server database and
' sync schedule punches, while one tick probes the database connection directly. PrintOnline turns
' each waiting online order into a customer receipt, an optional expediter ticket and per-station
' kitchen tickets, prints them, archives the receipt and advances the order's status.
' NotificationsCheck copies each outstanding notification to the remote table, then reads an XML
' reply keyed by the new row id to mark it complete, retried or failed. PrintOnline and the
' connection probe reuse the shared form fields conn and cmd, while the notification and schedule
' workers open their own local connections.
Imports MELRATRA
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Xml

Partial Public Class frmLogin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles every orders_pending row with status 'R' and ends each one by setting it to 'P'. The
    ''' shared rdr stays open on conn for the whole loop, so every nested query goes through qry or
    ''' through the separate insConn instead of conn.
    ''' </summary>
    Private Sub PrintOnline()
        Dim strSQL As String = "SELECT id, method, customer_id, address_id, paid " & _
                               "FROM orders_pending WHERE status = 'R'"

        Dim oID As Integer
        Dim orderR As String

        Try
            conn = New SqlConnection(connStr)
            conn.Open()

            cmd = New SqlCommand(strSQL, conn)
            rdr = cmd.ExecuteReader()
            While rdr.Read()
                oID = rdr.GetValue(0)
                ' Column positions follow the SELECT: 0 id, 1 method, 2 customer_id, 3 address_id,
                ' 4 paid. The method in column 1 is reused below for the kitchen tickets and for
                ' the 'T' check.
                orderR = Order.CreateTempReceipt(oID, "Online", rdr.GetString(1), rdr.GetValue(2), rdr.GetValue(3))
                strSQL = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & oID & "'"
                ' The order's lookup_id from orders_lookup is passed to Print together with the
                ' station printer named in My.Settings.
                Printers.Print(My.Settings.station_printer, orderR, "Online", qry.SelectInteger(strSQL, 0), "Y", 0)

                Dim iCount As Integer = 1
                strSQL = "SELECT MAX(kitchen_id) AS kitchen_id FROM orders_kitchen_id "
                ' The highest kitchen_id is read once per order and passed to the expediter
                ' ticket, every station ticket and PrintKitchen, so all tickets of one order carry
                ' the same value.
                Dim kID As Integer = qry.SelectInteger(strSQL, 0)

                strSQL = "SELECT COUNT(*) FROM pending_order WHERE (printer1 != 0 OR printer2 != 0 OR printer3 != 0) AND (printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X') AND id = " & oID
                ' Counts the order's pending_order lines that route to at least one of printer1–3
                ' and whose printed flag is N, E, W or X. For example, three lines with printer1 =
                ' 2 and printed = 'N', plus one line with all printers 0, give 3.
                Dim itemTotal As Integer = qry.SelectInteger(strSQL, 0)

                ' An expediter ticket is built only when printer_expo names a printer and
                ' expo_immediate is 'Y'. VB's And evaluates both GetSetting calls even when the
                ' first test fails. An empty ticket string skips printing.
                If qry.GetSetting("printer_expo", "settings_pos", False, "") <> "" And qry.GetSetting("expo_immediate", "settings_pos", False, "") = "Y" Then
                    Dim expoTicket As String = Order.CreateKitchenReceiptExpo(qry.GetSetting("restName", "settings_pos", False, ""), 32, oID, rdr.GetString(1), "Expediter", 0, "Online", kID, itemTotal, "0", 0, False, "", "")
                    If expoTicket <> "" Then
                        Printers.Print(qry.GetSetting("printer_expo", "settings_pos", False, ""), expoTicket, "Online", "", "N", 0)
                    End If
                End If

                ' receiptK has ten slots (0 to 9), one for each station setting up to 10.
                Dim receiptK(9) As String
                Dim station As String
                Dim winDrivers As String

                ' Slot i holds the ticket for station i+1, so i = 0 reads station1 and
                ' win_drivers_1. winDrivers is reset to "N" on each pass, so only an explicit 'Y'
                ' selects CreateKitchenReceiptWindows. Any other value, including empty, uses
                ' CreateKitchenReceipt.
                For i As Integer = 0 To My.Settings.numPrinters - 1
                    Dim s As Integer = (i + 1)
                    winDrivers = "N"
                    Select Case s
                        Case 1
                            station = qry.GetSetting("station1", "settings_pos", False, "")
                            winDrivers = qry.GetSetting("win_drivers_1", "settings_pos", False, "")
                        Case 2
                            station = qry.GetSetting("station2", "settings_pos", False, "")
                            winDrivers = qry.GetSetting("win_drivers_2", "settings_pos", False, "")
                        Case 3
                            station = qry.GetSetting("station3", "settings_pos", False, "")
                            winDrivers = qry.GetSetting("win_drivers_3", "settings_pos", False, "")
                        Case 4
                            station = qry.GetSetting("station4", "settings_pos", False, "")
                            winDrivers = qry.GetSetting("win_drivers_4", "settings_pos", False, "")
                        Case 5
                            station = qry.GetSetting("station5", "settings_pos", False, "")
                            winDrivers = qry.GetSetting("win_drivers_5", "settings_pos", False, "")
                        Case 6
                            station = qry.GetSetting("station6", "settings_pos", False, "")
                            winDrivers = qry.GetSetting("win_drivers_6", "settings_pos", False, "")
                        Case 7
                            station = qry.GetSetting("station7", "settings_pos", False, "")
                            winDrivers = qry.GetSetting("win_drivers_7", "settings_pos", False, "")
                        Case 8
                            station = qry.GetSetting("station8", "settings_pos", False, "")
                            winDrivers = qry.GetSetting("win_drivers_8", "settings_pos", False, "")
                        Case 9
                            station = qry.GetSetting("station9", "settings_pos", False, "")
                            winDrivers = qry.GetSetting("win_drivers_9", "settings_pos", False, "")
                        Case 10
                            station = qry.GetSetting("station10", "settings_pos", False, "")
                            winDrivers = qry.GetSetting("win_drivers_10", "settings_pos", False, "")
                    End Select
                    If winDrivers = "Y" Then
                        receiptK(i) = Order.CreateKitchenReceiptWindows(oID, rdr.GetString(1), s, station, 0, "Online", kID, itemTotal, "0", 0, False, "")
                    Else
                        receiptK(i) = Order.CreateKitchenReceipt(qry.GetSetting("restName", "settings_pos", False, ""), 32, oID, rdr.GetString(1), s, station, 0, "Online", kID, itemTotal, "0", 0, False, "", "")
                    End If
                Next

                ' PrintKitchen receives only the printer count and the ten settings_online printer
                ' names, not the tickets. _Receipt therefore has to be assigned first.
                Printers._Receipt = receiptK
                Printers.PrintKitchen(My.Settings.numPrinters, qry.GetSetting("printer1", "settings_online", False, ""), qry.GetSetting("printer2", "settings_online", False, ""), qry.GetSetting("printer3", "settings_online", False, ""), qry.GetSetting("printer4", "settings_online", False, ""), qry.GetSetting("printer5", "settings_online", False, ""), qry.GetSetting("printer6", "settings_online", False, ""), qry.GetSetting("printer7", "settings_online", False, ""), qry.GetSetting("printer8", "settings_online", False, ""), qry.GetSetting("printer9", "settings_online", False, ""), qry.GetSetting("printer10", "settings_online", False, ""), "Online", kID, 0)

                strSQL = "INSERT INTO orders_receipts (receiptR, invoice_id) VALUES (@receiptR, @invoice_id)"
                ' A second connection is needed because conn is still busy with the open rdr.
                Using insConn As New SqlConnection(connStr)
                    insConn.Open()
                    ' The receipt is kept under the order's invoice (0 while the order is unpaid).
                    Dim invoiceID As Object
                    Using invCmd As New SqlCommand("SELECT invoice_id FROM orders WHERE order_id = @order_id", insConn)
                        invCmd.Parameters.AddWithValue("@order_id", oID)
                        invoiceID = invCmd.ExecuteScalar()
                    End Using
                    Using insCmd As New SqlCommand(strSQL, insConn)
                        insCmd.Parameters.AddWithValue("@receiptR", orderR)
                        ' ExecuteScalar returns Nothing when no orders row matches, and If then
                        ' substitutes 0. A NULL invoice_id comes back as DBNull, which is not
                        ' Nothing, so it is passed through unchanged.
                        insCmd.Parameters.AddWithValue("@invoice_id", If(invoiceID, 0))
                        insCmd.ExecuteNonQuery()
                    End Using
                End Using

                ' Both branches set orders_pending to 'P'. Only a paid ('Y') order whose method is
                ' 'T' also has orders.status set to 'P'. Once the row leaves 'R', later calls no
                ' longer select it.
                If rdr.GetString(4) = "Y" Then
                    strSQL = "UPDATE orders_pending SET status = 'P' WHERE id = '" & oID & "'"
                    qry.NonQuery(strSQL)
                    If rdr.GetString(1) = "T" Then
                        strSQL = "UPDATE orders SET status = 'P' WHERE order_id = '" & oID & "'"
                        qry.NonQuery(strSQL)
                    End If
                Else
                    strSQL = "UPDATE orders_pending SET status = 'P' WHERE id = '" & oID & "'"
                    qry.NonQuery(strSQL)
                End If
            End While
            ' Reached only after every row is handled. On an exception the catch logs and disposes
            ' conn, and the row in progress plus any rows after it keep status 'R' for a later
            ' call.
            rdr.Close()
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
            AppEventLog(ex, "")
            conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' RunWorkerAsync throws InvalidOperationException while the worker is still busy. The catch
    ''' logs it, so a tick that lands during a running pass is skipped.
    ''' </summary>
    Private Sub tmrOnlineOrders_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOnlineOrders.Tick
        Try
            bgwOnlineOrders.RunWorkerAsync()
        Catch ex As Exception
            AppEventLog(ex, "")
        End Try
    End Sub
    Private Sub bgwOnlineOrders_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwOnlineOrders.DoWork
        OnlineOrderCheck()
    End Sub

    ''' <summary>
    ''' Same overlap handling as tmrOnlineOrders_Tick: a busy worker makes the tick log and skip.
    ''' </summary>
    Private Sub tmrNotificationServer_Tick(sender As System.Object, e As System.EventArgs) Handles tmrNotificationServer.Tick
        Try
            bgwNotificationServer.RunWorkerAsync()
        Catch ex As Exception
            AppEventLog(ex, "")
        End Try
    End Sub

    Private Sub bgwNotificationServer_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwNotificationServer.DoWork
        NotificationsCheck()
    End Sub

    ''' <summary>
    ''' Runs only on the terminal named in settings_notifications and only when active is 'Y'. The
    ''' MySQL connection string has pooling off, so each Open makes a new physical connection. For
    ''' each notifications_send row with status 'O', the row is inserted remotely, the new id is
    ''' fetched and the XML reply for that id is read. A reply of "S" marks the row 'C'; any other
    ''' reply or any error counts as a failed attempt.
    ''' </summary>
    Private Sub NotificationsCheck()
        Dim q As New Query(connStr)
        If q.GetSetting("terminal", "settings_notifications", False, "") = My.Settings.terminal And q.GetSetting("active", "settings_notifications", False, "") = "Y" Then
            My.Settings.run_notifications = False
            My.Settings.Save()

            Dim strSQL As String = ""
            Dim msID As Integer
            Dim action_request As String

            Dim connStrMy As String
            Dim server As String = q.GetSetting("db_server", "settings_notifications", False, "")
            Dim username As String = q.GetSetting("db_username", "settings_notifications", False, "")
            Dim password As String = q.GetSetting("db_password", "settings_notifications", False, "")
            Dim database As String = q.GetSetting("db_database", "settings_notifications", False, "")
            connStrMy = "server=" & server & ";username=" & username & ";password=" & password & ";database=" & database & ";pooling=false"

            Dim qMy As New QueryMySQL(connStrMy)

            strSQL = "SELECT id, email, subject, message, retry FROM notifications_send WHERE status = 'O'"
            Dim conn As SqlConnection
            Try
                conn = New SqlConnection(connStr)
                conn.Open()

                Dim cmd As New SqlCommand(strSQL, conn)
                Dim rdr As SqlDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    Dim n_email As String = rdr.GetString(1)
                    Dim n_subject As String = rdr.GetString(2)
                    Dim n_text As String = rdr.GetString(3)
                    ' s_retry counts earlier failed attempts. Each failure raises it by one until
                    ' it is 2, and the next failure sets status 'F'. A row therefore gets three
                    ' attempts: retry 0 → 1, 1 → 2, then 'F'.
                    Dim s_retry As Integer = rdr.GetValue(4)

                    Dim mysqlConn As New MySqlConnection(connStrMy)
                    Dim mysqlCmd As MySqlCommand
                    Dim strSQLm As String = "INSERT INTO notifications (email, subject, message) VALUES (@email, @subject, @message)"
                    Try
                        mysqlConn.Open()
                        mysqlCmd = New MySqlCommand(strSQLm, mysqlConn)
                        mysqlCmd.Parameters.AddWithValue("@email", n_email)
                        mysqlCmd.Parameters.AddWithValue("@subject", n_subject)
                        mysqlCmd.Parameters.AddWithValue("@message", n_text)
                        mysqlCmd.ExecuteNonQuery()
                        mysqlCmd.Dispose()

                        ' MySQL keeps LAST_INSERT_ID per connection, so it has to run on mysqlConn
                        ' before that connection closes. msID keeps the value from the last row
                        ' read.
                        mysqlCmd = New MySqlCommand("SELECT LAST_INSERT_ID() FROM notifications", mysqlConn)
                        Dim mysqlreader As MySqlDataReader = mysqlCmd.ExecuteReader()
                        While mysqlreader.Read
                            msID = mysqlreader.GetValue(0)
                        End While
                        mysqlreader.Close()
                        mysqlCmd.Dispose()
                        mysqlConn.Close()
                        mysqlConn.Dispose()
                    Catch ex As Exception
                        ErrorLog.AppEventLog(ex, strSQLm)

                        'Mark for failure if retries have been exhausted
                        mysqlConn.Dispose()
                        ' After marking the row, the Return ends the whole pass, so any remaining
                        ' 'O' rows wait for the next tick.
                        If s_retry >= 2 Then
                            strSQL = "UPDATE notifications_send SET status = 'F' WHERE id = " & rdr.GetValue(0)
                            q.NonQuery(strSQL)
                        Else
                            strSQL = "UPDATE notifications_send SET retry = " & (s_retry + 1) & " WHERE id = " & rdr.GetValue(0)
                            q.NonQuery(strSQL)
                        End If

                        rdr.Close()
                        cmd.Dispose()
                        conn.Close()
                        conn.Dispose()
                        Return
                    End Try

                    Try
                        action_request = ""
                        ' The reply is read from the action_path setting with msID appended. DTDs
                        ' are ignored and insignificant whitespace is skipped, which keeps node
                        ' positions fixed. The value of the fourth node read (index 3) becomes
                        ' action_request. A reply with fewer nodes leaves it empty, and that
                        ' counts as a failure below.
                        Using reader As New XmlTextReader(CStr(q.GetSetting("action_path", "settings_notifications", False, "")) & msID)
                        reader.DtdProcessing = DtdProcessing.Ignore
                        reader.WhitespaceHandling = WhitespaceHandling.Significant
                        Dim i As Integer = 0
                        While reader.Read()
                            If i = 3 Then
                                action_request = reader.Value
                            End If

                            i += 1
                        End While
                        End Using

                    Catch ex As Exception
                        ' Same retry-or-fail marking and early end of the pass as a failed insert.
                        ErrorLog.AppEventLog(ex, "")

                        'Mark for failure if retries have been exhausted
                        If s_retry >= 2 Then
                            strSQL = "UPDATE notifications_send SET status = 'F' WHERE id = " & rdr.GetValue(0)
                            q.NonQuery(strSQL)
                        Else
                            strSQL = "UPDATE notifications_send SET retry = " & (s_retry + 1) & " WHERE id = " & rdr.GetValue(0)
                            q.NonQuery(strSQL)
                        End If

                        rdr.Close()
                        cmd.Dispose()
                        conn.Close()
                        conn.Dispose()
                        Return
                    End Try

                    'Mark current notification as complete
                    If action_request = "S" Then
                        ' Only an exact "S" completes the row; a value such as "s" or " S" takes
                        ' the retry branch.
                        strSQL = "UPDATE notifications_send SET status = 'C' WHERE id = " & rdr.GetValue(0)
                        q.NonQuery(strSQL)
                    Else
                        'Mark for failure if retries have been exhausted
                        If s_retry >= 2 Then
                            strSQL = "UPDATE notifications_send SET status = 'F' WHERE id = " & rdr.GetValue(0)
                            q.NonQuery(strSQL)
                        Else
                            strSQL = "UPDATE notifications_send SET retry = " & (s_retry + 1) & " WHERE id = " & rdr.GetValue(0)
                            q.NonQuery(strSQL)
                        End If
                    End If

                End While
                rdr.Close()
                cmd.Dispose()
                conn.Close()
                conn.Dispose()
            Catch ex As Exception
                ' Errors outside the two inner handlers are logged with the last SQL text built in
                ' this method.
                ErrorLog.AppEventLog(ex, strSQL)
                conn.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Liveness probe on connStrQk that opens a connection, runs SELECT null and closes. Only an
    ''' exception whose message contains the SQL Server network-error text leads to the dialog path;
    ''' all other errors are just logged.
    ''' </summary>
    Private Sub tmrConnection_Tick(sender As Object, e As EventArgs) Handles tmrConnection.Tick
        Dim strSQL As String = "SELECT null"
        Try
            conn = New SqlConnection(connStrQk)
            conn.Open()

            cmd = New SqlCommand(strSQL, conn)
            cmd.ExecuteScalar()
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
            conn.Dispose()
            AppEventLog(ex, strSQL)

            If ex.Message.Contains("A network-related or instance-specific error occurred while establishing a connection to SQL Server.") Then
                ' StopTimers runs before the modal frmConnectionIssue, and StartTimers runs only
                ' after ShowDialog returns. If ShowDialog throws, StartTimers is skipped and the
                ' dialog is still disposed.
                StopTimers()

                Dim c As New frmConnectionIssue
                Try
                    c.ShowDialog()
                    StartTimers()
                Finally
                    c.Dispose()
                End Try
            End If
        End Try

    End Sub

    Private Sub tmrBackup_Tick(sender As Object, e As EventArgs) Handles tmrBackup.Tick
        ' The timer disables itself before starting the worker, so each enabling yields one
        ' backup. Nothing in this method turns tmrBackup back on.
        tmrBackup.Enabled = False
        Try
            bgwBackup.RunWorkerAsync()
        Catch ex As Exception
            AppEventLog(ex, "")
        End Try
    End Sub

    Private Sub bgwBackup_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwBackup.DoWork
        BackupSystem()
    End Sub
    ''' <summary>
    ''' Backups go under backup_location\oc-backups, one folder per run named by the yyyyMMddHHmmss
    ''' time. Old folders are pruned first. SQL Server then writes a full backup to that folder as
    ''' the database name plus ".Bak", so the path has to be reachable by the SQL Server service.
    ''' </summary>
    Private Sub BackupSystem()
        Try
            Dim backup_location As String = qry.GetSetting("backup_location", "settings_backup", False, "")
            ' A missing or empty backup_location stops here with a message box, and nothing is
            ' created.
            If Not IO.Directory.Exists(backup_location) Then
                MessageBox.Show("Backup Path is not accessible!", "Backup Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            backup_location &= "\oc-backups"

            If Not IO.Directory.Exists(backup_location) Then
                IO.Directory.CreateDirectory(backup_location)
            End If

            '########## Delete extra backup #########
            Try
                Dim Process_select_Backup_Dir As Boolean = True
                Do While Process_select_Backup_Dir = True
                    ' Folder names are yyyyMMddHHmmss stamps, so a string sort puts the oldest
                    ' first. With num_retain 5 and six folders, two oldest are deleted (6 → 5 → 4)
                    ' and the loop stops at 4, leaving room for the new backup to make 5. Pruning
                    ' errors are logged and the backup still runs.
                    Dim backup_file As String() = IO.Directory.GetDirectories(backup_location)
                    Array.Sort(backup_file)
                    Dim backup_no As Integer = backup_file.Length
                    If backup_no >= qry.GetSettingNum("num_retain", "settings_backup") Then
                        IO.Directory.Delete(backup_file(0), True)
                    Else
                        Process_select_Backup_Dir = False
                    End If
                Loop
            Catch ex As Exception
                AppEventLog(ex, "")
            End Try

            '########## Backup DB ##########

            backup_location &= "\" & Format(Now, "yyyyMMddHHmmss")

            If Not IO.Directory.Exists(backup_location) Then
                IO.Directory.CreateDirectory(backup_location)
            End If

            ' WITH FORMAT writes a new media header and overwrites any media set already in the
            ' target file. Each run uses a fresh folder, so the file is normally new anyway.
            Dim strSQL As String = "BACKUP DATABASE @database TO DISK = @disk WITH FORMAT, MEDIANAME = 'Z_SQLServerBackups', NAME = @name;"

            Dim SQLConn As New SqlConnection(connStr)
            Try
                SQLConn.Open()
                Dim cmdB As New SqlCommand(strSQL, SQLConn)
                cmdB.Parameters.AddWithValue("@database", My.Settings.database)
                cmdB.Parameters.AddWithValue("@disk", backup_location & "\" & My.Settings.database & ".Bak")
                cmdB.Parameters.AddWithValue("@name", "Full Backup of " & My.Settings.database)
                ' CommandTimeout is in seconds, so 6000 allows the backup up to 100 minutes.
                cmdB.CommandTimeout = 6000
                cmdB.ExecuteNonQuery()
                cmdB.Dispose()
                SQLConn.Close()
            Finally
                SQLConn.Dispose()
            End Try
        Catch ex As Exception
            AppEventLog(ex, "")
        End Try

    End Sub

    Private Sub tmrSG_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrSG.Tick
        Try
            bgwSG.RunWorkerAsync()
        Catch ex As Exception
            AppEventLog(ex, "")
        End Try
    End Sub

    Private Sub tmrSGPunch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrSGPunch.Tick
        Try
            bgwSGPunch.RunWorkerAsync()
        Catch ex As Exception
            AppEventLog(ex, "")
        End Try
    End Sub

    Private Sub tmrSGPunchRetry_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrSGPunchRetry.Tick
        Try
            bgwSGPunchRetry.RunWorkerAsync()
        Catch ex As Exception
            AppEventLog(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' The pole display's idle message, shown once when the display has been left alone.
    ''' </summary>
    Private Sub tmrDemo_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrDemo.Tick
        ' The timer disables itself first, so the idle message is sent once per enabling, even if
        ' DisplayDemo throws.
        tmrDemo.Enabled = False
        Try
            VFDDisplay.DisplayDemo(My.Settings.pole_display_line1, My.Settings.pole_display_line2, My.Settings.pole_display_blink)
        Catch ex As Exception
            AppEventLog(ex, "")
        End Try
    End Sub

    Private Sub bgwSG_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwSG.DoWork
        ' Schedule sync runs only when schedule is 'Y' and this terminal is "0001"; any error is
        ' logged.
        If qry.GetSetting("schedule", "settings_pos", False, "") = "Y" And My.Settings.terminal = "0001" Then
            Try
                Dim q As New ScheduleGofer(connStr, My.Settings.terminal)
                q.SyncSchedule()
            Catch ex As Exception
                AppEventLog(ex, "")
            End Try
        End If
    End Sub

    Private Sub bgwSGPunch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwSGPunch.DoWork
        ' Each employees_clock row with sg_sync 'O' is sent to SendPunch by its clock_id. A single
        ' ScheduleGofer is created, and only when the reader has rows.
        If qry.GetSetting("schedule", "settings_pos", False, "") = "Y" And My.Settings.terminal = "0001" Then
            Dim strSQL As String = "SELECT [clock_id] FROM [employees_clock] WHERE [sg_sync] = 'O'"
            Dim conn As New SqlConnection(connStr)
            Try
                conn.Open()
                Dim cmd As New SqlCommand(strSQL, conn)
                Dim rdr As SqlDataReader = cmd.ExecuteReader()
                If rdr.HasRows Then
                    Dim sg As New ScheduleGofer(connStr, My.Settings.terminal)
                    While rdr.Read()
                        sg.SendPunch(rdr.GetValue(0))
                    End While
                End If
                rdr.Close()
                cmd.Dispose()
                conn.Close()
            Catch ex As Exception
                AppEventLog(ex, strSQL)
            Finally
                conn.Dispose()
            End Try
        End If
    End Sub

    Private Sub bgwSGPunchRetry_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwSGPunchRetry.DoWork
        ' Same flow as bgwSGPunch_DoWork, but for rows whose sg_sync is 'P'.
        If qry.GetSetting("schedule", "settings_pos", False, "") = "Y" And My.Settings.terminal = "0001" Then
            Dim strSQL As String = "SELECT [clock_id] FROM [employees_clock] WHERE [sg_sync] = 'P'"
            Dim conn As New SqlConnection(connStr)
            Try
                conn.Open()
                Dim cmd As New SqlCommand(strSQL, conn)
                Dim rdr As SqlDataReader = cmd.ExecuteReader()
                If rdr.HasRows Then
                    Dim sg As New ScheduleGofer(connStr, My.Settings.terminal)
                    While rdr.Read()
                        sg.SendPunch(rdr.GetValue(0))
                    End While
                End If
                rdr.Close()
                cmd.Dispose()
                conn.Close()
            Catch ex As Exception
                AppEventLog(ex, strSQL)
            Finally
                conn.Dispose()
            End Try
        End If
    End Sub
End Class
