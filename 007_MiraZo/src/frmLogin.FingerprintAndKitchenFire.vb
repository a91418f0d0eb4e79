' Handles fingerprint sign-in, timed kitchen firing and the rebuild of the main form for the login
' screen. ProcessFinger turns the captured sample into a feature set with ExtractFeatures, checks
' it against the stored templates of active employees and, after a clock-in check, calls
' ShowMainForm. tmrFireKitchen_Tick runs only on terminal "0001". It either hands each kitchen's
' due order to FireOrder, which queues print jobs and marks pending_order rows fired, or moves due
' timed receipts into printer_receipts. ProcessFinger and the kitchen timer both reassign the
' form-level conn, cmd and rdr fields.
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports MELRATRA


Partial Public Class frmLogin
    Inherits System.Windows.Forms.Form

#Region " ( DigitalPersona )"
    ''' <summary>
    ''' Scans templates one by one, and the first verified match decides the user. When no template
    ''' matches, the method only closes its objects and returns, giving the user no message.
    ''' </summary>
    Protected Overridable Sub ProcessFinger()
        Dim featureSet As DPFP.FeatureSet = ExtractFeatures(fingerSample, DPFP.Processing.DataPurpose.Verification)

        ' ExtractFeatures returns Nothing for any capture feedback other than Good, so a poor
        ' sample never reaches the database.
        If Not featureSet Is Nothing Then
            Dim sql As String = Nothing
            Try
                conn = New SqlConnection(connStr)
                conn.Open()

                sql = "SELECT template, employee_id FROM employees_finger WHERE employee_id IN (SELECT employee_id FROM employees WHERE active = 'Y')"
                cmd = New SqlCommand(sql, conn)
                rdr = cmd.ExecuteReader()

                While rdr.Read
                    Dim referenceTemplateRaw() As Byte = rdr.GetValue(0)
                    Dim referenceTemplate As New DPFP.Template()
                    referenceTemplate.DeSerialize(referenceTemplateRaw)
                    Dim result As New DPFP.Verification.Verification.Result()

                    Verificator.Verify(featureSet, referenceTemplate, result)

                    ' The reader and command are closed here because both exits below leave from
                    ' inside the loop, and the Finally block only disposes the connection.
                    If result.Verified Then
                        userID = rdr.GetValue(1)
                        rdr.Close()
                        cmd.Dispose()

                        sql = "SELECT TOP 1 type FROM employees_clock WHERE employee_id = '" & userID & "' ORDER BY timestamp DESC"
                        ' Any latest clock type other than "I", including no clock rows at all,
                        ' falls through to the privilege check. A terminal_clock value of "N"
                        ' exempts the employee; any other value blocks the login.
                        If qry.SelectString(sql, 0) <> "I" Then
                            sql = "SELECT terminal_clock FROM employees_privaledges WHERE employee_id = '" & userID & "'"
                            If qry.SelectString(sql, 0) <> "N" Then
                                Dim dlg As New frmDialog("You must be clocked in to access this terminal!")
                                Try
                                    dlg.ShowDialog()
                                Finally
                                    dlg.Dispose()
                                End Try
                                ' Clears both input boxes so the rejected attempt leaves nothing
                                ' behind for the next user.
                                txtInput.Text = ""
                                txtCard.Text = ""
                                Exit Sub
                            End If
                        End If
                        ' Reached when the employee is clocked in or is exempt from the clock-in
                        ' rule.
                        ShowMainForm()

                        Exit Sub
                    End If
                End While

                ' Reached only when no active employee's template matched.
                rdr.Close()

                cmd.Dispose()
                conn.Close()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, sql)
            Finally
                conn.Dispose()
            End Try
        End If
    End Sub
#End Region
    ''' <summary>
    ''' The caller's purpose is passed through to the extractor. The feature set is kept only when
    ''' the extractor reports Good feedback.
    ''' </summary>
    Protected Function ExtractFeatures(ByVal Sample As DPFP.Sample, ByVal Purpose As DPFP.Processing.DataPurpose) As DPFP.FeatureSet
        Dim extractor As New DPFP.Processing.FeatureExtraction()
        Dim feedback As DPFP.Capture.CaptureFeedback = DPFP.Capture.CaptureFeedback.None
        Dim features As New DPFP.FeatureSet()

        extractor.CreateFeatureSet(Sample, Purpose, feedback, features)
        If (feedback = DPFP.Capture.CaptureFeedback.Good) Then
            Return features
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Exceptions from the capture device are swallowed, and StopCapture does the same, so a
    ''' missing or failing reader leaves the form running.
    ''' </summary>
    Protected Sub StartCapture()
        If Not Capturer Is Nothing Then
            Try
                Capturer.StartCapture()
            Catch ex As Exception
            End Try
        End If
    End Sub
    Protected Sub StopCapture()
        If Not Capturer Is Nothing Then
            Try
                Capturer.StopCapture()
            Catch ex As Exception
            End Try
        End If
    End Sub
#Region " ( Finger Capture )"
    ''' <summary>
    ''' Clicking the form restarts capture by stopping before starting, then registers the form
    ''' again as the capture event handler. Nothing is registered when Capturer is Nothing.
    ''' </summary>
    Private Sub frmLogin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        StopCapture()
        StartCapture()
        If Not Capturer Is Nothing Then
            Capturer.EventHandler = Me
        End If
    End Sub
#End Region
#Region "Kitchen Monitor"
    Private Sub tmrFireKitchen_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFireKitchen.Tick
        Dim sql As String = Nothing
        'Checking if the current terminal is supposed to fire kitchen orders
        If My.Settings.terminal = "0001" And qryQk.GetSetting("fire_send", "settings_pos", False, "") = "Y" Then
            ' Groups due, unfired orders by kitchen and picks the lowest id in each group, so each
            ' kitchen gets one FireOrder per tick. Rows whose time_to_fire is 0 are skipped. For
            ' example, due ids 12 and 15 in kitchen 3 give FireOrder(3, 12).
            sql = "SELECT kitchen_id, MIN(id) AS id FROM pending_order WHERE time_to_fire < " & Time.returnTimeStamp(Now) & " AND time_to_fire <> 0 AND fired = 'N' GROUP BY kitchen_id"
            Try
                conn = New SqlConnection(connStr)
                conn.Open()

                cmd = New SqlCommand(sql, conn)
                rdr = cmd.ExecuteReader()
                While rdr.Read
                    ' FireOrder opens its own connection, so this reader stays open while each
                    ' kitchen is processed.
                    FireOrder(rdr.GetValue(0), rdr.GetValue(1))
                End While

                rdr.Close()
                cmd.Dispose()
                conn.Close()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, sql)
            Finally
                conn.Dispose()
            End Try
        ElseIf My.Settings.terminal = "0001" And qryQk.GetSetting("fire_send", "settings_pos", False, "") = "N" And My.Settings.kitchen_selection = "A" Then
            'Checking if printer_receipts_timed has receipts to send to printer_receipts based on time
            sql = "SELECT time, printer_name, receipt, type, terminal, kitchen_id, receipt_id FROM printer_receipts_timed WHERE time_to_print < " & Time.returnTimeStamp(Now) & " AND status = 'O'"
            Try
                conn = New SqlConnection(connStr)
                conn.Open()

                cmd = New SqlCommand(sql, conn)
                rdr = cmd.ExecuteReader()
                ' Each due row with status 'O' is copied into printer_receipts and then set to
                ' 'C', so later ticks skip it. If the insert throws, the loop ends before the
                ' update, the row stays 'O', and it is tried again on a later tick. Only the
                ' receipt text is escaped.
                While rdr.Read
                    sql = "INSERT INTO printer_receipts (time, printer_name, receipt, type, terminal, kitchen_id) VALUES ('" & rdr.GetValue(0) & "','" & rdr.GetString(1) &
                    "','" & qry.EscapeString(rdr.GetString(2)) & "','" & rdr.GetString(3) & "','" & rdr.GetString(4) & "','" & rdr.GetValue(5) & "')"
                    qry.NonQuery(sql)
                    sql = "UPDATE printer_receipts_timed SET status = 'C' WHERE receipt_id = " & rdr.GetValue(6)
                    qry.NonQuery(sql)
                End While

                rdr.Close()
                cmd.Dispose()
                conn.Close()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, sql)
            Finally
                conn.Dispose()
            End Try
        End If

        'Finished checking printer_receipts_timed
    End Sub

    ''' <summary>
    ''' Builds the ticket text once from orderID. It then adds one "K" job to printer_receipts for
    ''' each row that printer_receipts already holds for this kitchen, reusing that row's
    ''' printer_name. The new rows carry no kitchen_id.
    ''' </summary>
    Public Sub FireOrder(ByVal kitchenID As Integer, ByVal orderID As Integer)
        Dim connection As SqlConnection = Nothing
        Dim command As SqlCommand
        Dim connString As String = Security.returnConnStr("")
        Dim reader As SqlDataReader
        Dim sql As String

        Dim Orders As New Orders(connString)
        Dim printString As String = Orders.CreateKitchenFire(orderID)

        sql = "SELECT printer_name FROM printer_receipts WHERE kitchen_id = '" & kitchenID & "'"

        Try
            connection = New SqlConnection(connString)
            connection.Open()
            command = New SqlCommand(sql, connection)
            reader = command.ExecuteReader()

            While reader.Read
                Dim timestamp As String
                ' A 14-digit local timestamp, taken again for each printer row.
                timestamp = Format(Now, "yyyyMMddHHmmss")
                Dim type As String = "K"
                sql = "INSERT INTO printer_receipts (time, printer_name, receipt, type, terminal) VALUES ('" & timestamp & "','" & reader.GetString(0) & "','" & qry.EscapeString(printString) & "','" & type & "','" & My.Settings.terminal & "')"
                qry.NonQuery(sql)
            End While

            reader.Close()
            command.Dispose()
            connection.Close()

            ' This runs only when queuing did not raise an error, and it marks every row of this
            ' kitchen ticket as fired.
            sql = "UPDATE pending_order SET fired = 'Y', time_fired = " & Time.returnTimeStamp(Now) & " WHERE kitchen_id = " & kitchenID
            qry.NonQuery(sql)
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, sql)
        Finally
            connection.Dispose()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Sends a full BACKUP DATABASE for the configured database to a .Bak file named after it in
    ''' the current working directory. WITH FORMAT writes a new media set over any existing backup
    ''' in that file.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sql As String = "BACKUP DATABASE " & My.Settings.database & " TO DISK = '" & System.Environment.CurrentDirectory & "\" & My.Settings.database &
            ".Bak' WITH FORMAT, MEDIANAME = 'Z_sqlStrServerBackups', NAME = 'Full Backup of " & My.Settings.database & "';"

        qry.NonQuery(sql)
    End Sub
#Region " (MainForm Create)"
    ''' <summary>
    ''' Builds a fresh main form only while the old one is hidden, mainLoaded is True and started is
    ''' 1. Clearing mainLoaded and started afterwards stops later ticks from rebuilding it again
    ''' until both flags are set once more.
    ''' </summary>
    Private Sub tmrLoader_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLoader.Tick
        If mainForm.Visible = False And mainLoaded = True And started = 1 Then
            mainForm = New frmMain
            If qry.GetSetting("caller_id", "settings_pos", False, "") = "Y" Then
                ' The caller-ID form receives the new main form only when the caller_id setting is
                ' "Y".
                formCallerID.formMain = mainForm
            End If
            ' The new instance starts with its sign-off timer disabled and holds a reference back
            ' to this login form.
            mainForm.tmrSignOff.Enabled = False
            mainForm.formLogin = Me
            mainLoaded = False
            started = 0
        End If
    End Sub
#End Region
End Class
