' Builds and routes kitchen tickets for an order, and runs the form's timers and
' fingerprint-reader callbacks. SendKitchen reserves an order suffix and a kitchen ID. It may
' notify KDS stations and the expediter printer, builds one receipt per printer slot, then hands
' the array to Printers.PrintKitchen with printer names chosen by order method. tmrPrintLocked and
' tmrPrintLockedRestart switch each other on and off, so the stuck-spooler check pauses after it
' ends the spooler. tmrAllSched and tmrAutoClockOut act only on terminal "0001" and share the
' form-level conn, cmd and rdr fields: the first prints a daily list of orders due within a day,
' the second writes clock-out punches for shifts left open too long. OnComplete stores a captured
' fingerprint sample in fingerSample and hands it to ProcessFinger on a new thread.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Net.Mail
Imports MELRATRA
Imports Microsoft.SqlServer
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Partial Public Class frmLogin
    Inherits System.Windows.Forms.Form
    Implements DPFP.Capture.EventHandler

#Region "Fingerprint"
#End Region
#Region "Kitchen Receipt"
    ''' <summary>
    ''' Sends every kitchen output for orderID: KDS stations, the expo printer and up to numPrinters
    ''' station printers. method is a one-letter order-method code; it picks the printer set below,
    ''' and for "L" it makes the KDS calls pass 0 rather than "". The last step sets
    ''' orders_pending.sched_print to 'Y' for the order.
    ''' </summary>
    Public Sub SendKitchen(ByVal orderID As Integer, ByVal method As String)
        ' A printer name stays Nothing when method matches none of the codes below, yet all ten
        ' are still passed to PrintKitchen.
        Dim Printer1, Printer10, Printer2, Printer3, Printer4, Printer5, Printer6, Printer7, Printer8, Printer9 As String
        'The max suffix = the most times an item was added to that order. This is to identify the order.
        Dim sql As String = "SELECT MAX(order_suffix) FROM orders_kds_items WHERE order_id = '" & orderID & "'"
        ' The suffix is one past the highest suffix already stored for this order, e.g. a stored
        ' maximum of 2 makes this send suffix 3.
        Dim suffix As Integer = qry.SelectInteger(sql)
        suffix = suffix + 1

        ' KDS sends need both the shared kds_system setting to be "Y" and this terminal's own kds
        ' flag; the expo KDS call also needs a nonzero kds_expo.
        If qry.GetSetting("kds_system", "settings_pos", False) = "Y" And My.Settings.kds Then
            If method = "L" Then
                If qry.GetSettingNum("kds_expo", "settings_pos") <> 0 Then Order.SendKDSExpo(orderID, method, 0, suffix, False)
                ' Stations 1 to 6 are always tried, whatever numPrinters is set to.
                For kdsStation As Integer = 1 To 6
                    Order.SendKDS(orderID, method, kdsStation, 0, suffix, False)
                Next
            Else
                If qry.GetSettingNum("kds_expo", "settings_pos") <> 0 Then Order.SendKDSExpo(orderID, method, "", suffix, False)
                For kdsStation As Integer = 1 To 6
                    Order.SendKDS(orderID, method, kdsStation, "", suffix, False)
                Next
            End If
        End If

        ' Ten slots, indexes 0 to 9, one per printer slot; a slot skipped by the window branches
        ' below keeps Nothing.
        Dim receipts() As String = New String(9) {}

        'create kitchen id
        sql = "INSERT INTO orders_kitchen_id (terminal) VALUES ('" & My.Settings.terminal & "')"
        ' The insert must come before the select: the new row for this terminal becomes the
        ' highest kitchen_id read back, and that ID is stamped on every receipt and print job from
        ' this call.
        qry.NonQuery(sql)
        sql = "SELECT MAX(kitchen_id) AS kitchen_id FROM orders_kitchen_id WHERE terminal = '" & My.Settings.terminal & "'"
        Dim kitchenID As Integer = qry.SelectInteger(sql)

        ' Counts this order's pending_order rows routed to printer 1, 2 or 3 whose printed flag is
        ' N, E, W or X. The window receipt builders are skipped when the count is 0.
        sql = "SELECT COUNT(*) FROM pending_order WHERE (printer1 != 0 OR printer2 != 0 OR printer3 != 0) AND (printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X') AND id = " & orderID
        Dim numToPrint As Integer = qry.SelectInteger(sql)
        ' The expo ticket prints here at once only when an expo printer is named and
        ' expo_immediate is "Y".
        If qry.GetSetting("printer_expo", "settings_pos", False) <> "" And qry.GetSetting("expo_immediate", "settings_pos", False) = "Y" Then
            Dim expoReceipt As String = Order.CreateKitchenReceiptExpo(qry.GetSetting("restName", "settings_pos", False), chars, orderID, method, "Expediter", userID, My.Settings.terminal, kitchenID, numToPrint, "0", 0, False, "", "")
            Dim expoPrinter As String = qry.GetSetting("printer_expo", "settings_pos", False)
            ' One-character string holding character code 27 (ESC), used as the prefix of each
            ' control sequence put at the head of the ticket.
            Dim ESC As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1, ChrW(27))

            If expoReceipt <> "" Then
                ' Sequence numbers are kept per printer name: the next one is that printer's
                ' maximum plus one, e.g. 41 gives #42. It is stored before printing, so the
                ' following ticket on the same printer counts on from it.
                sql = "SELECT MAX(seq_num) FROM orders_kitchen_sequence WHERE printer_name = '" & expoPrinter & "'"
                Dim seqNum As Integer = qry.SelectInteger(sql)
                seqNum = seqNum + 1
                sql = "INSERT INTO orders_kitchen_sequence (printer_name, seq_num) VALUES ('" & expoPrinter & "'," & seqNum & ")"
                qry.NonQuery(sql)

                ' The numbered header line, with its ESC sequences, goes in front of the receipt
                ' body built above.
                expoReceipt = ESC.Value & "|cA" & ESC.Value & "|bC" & ESC.Value & "|4C #" & seqNum & vbCrLf & expoReceipt
                Printers.Print(qry.GetSetting("printer_expo", "settings_pos", False), expoReceipt, My.Settings.terminal, "", "N", kitchenID)
            End If
        End If

        ' a is the zero-based receipts index. i = a + 1 is the slot number used in the setting
        ' names and passed to the receipt builders.
        For a As Integer = 0 To CInt(My.Settings.numPrinters - 1)
            Dim station As String
            Dim stnSeat As String
            Dim windowSeat As String = "N"
            Dim i As Integer = a + 1
            Select Case i
                Case 1
                    station = qry.GetSetting("station1", "settings_pos", False)
                    stnSeat = qry.GetSetting("seatNum1", "settings_pos", False)
                    windowSeat = qry.GetSetting("win_drivers_1", "settings_pos", False)
                Case 2
                    station = qry.GetSetting("station2", "settings_pos", False)
                    stnSeat = qry.GetSetting("seatNum2", "settings_pos", False)
                    windowSeat = qry.GetSetting("win_drivers_2", "settings_pos", False)
                Case 3
                    station = qry.GetSetting("station3", "settings_pos", False)
                    stnSeat = qry.GetSetting("seatNum3", "settings_pos", False)
                    windowSeat = qry.GetSetting("win_drivers_3", "settings_pos", False)
                Case 4
                    station = qry.GetSetting("station4", "settings_pos", False)
                    stnSeat = qry.GetSetting("seatNum4", "settings_pos", False)
                    windowSeat = qry.GetSetting("win_drivers_4", "settings_pos", False)
                Case 5
                    station = qry.GetSetting("station5", "settings_pos", False)
                    stnSeat = qry.GetSetting("seatNum5", "settings_pos", False)
                    windowSeat = qry.GetSetting("win_drivers_5", "settings_pos", False)
                Case 6
                    station = qry.GetSetting("station6", "settings_pos", False)
                    stnSeat = qry.GetSetting("seatNum6", "settings_pos", False)
                    windowSeat = qry.GetSetting("win_drivers_6", "settings_pos", False)
                Case 7
                    station = qry.GetSetting("station7", "settings_pos", False)
                    stnSeat = qry.GetSetting("seatNum7", "settings_pos", False)
                    windowSeat = qry.GetSetting("win_drivers_7", "settings_pos", False)
                Case 8
                    station = qry.GetSetting("station8", "settings_pos", False)
                    stnSeat = qry.GetSetting("seatNum8", "settings_pos", False)
                    windowSeat = qry.GetSetting("win_drivers_8", "settings_pos", False)
                Case 9
                    station = qry.GetSetting("station9", "settings_pos", False)
                    stnSeat = qry.GetSetting("seatNum9", "settings_pos", False)
                    windowSeat = qry.GetSetting("win_drivers_9", "settings_pos", False)
                Case 10
                    station = qry.GetSetting("station10", "settings_pos", False)
                    stnSeat = qry.GetSetting("seatNum10", "settings_pos", False)
                    windowSeat = qry.GetSetting("win_drivers_10", "settings_pos", False)
            End Select
            ' Four builders are possible: by seat with window, by seat, window only, or plain, and
            ' plain splits again on kitchen_group to use the by-quantity builder. The window
            ' builders run only when numToPrint > 0; otherwise that slot stays Nothing.
            If stnSeat = "Y" Then
                If windowSeat = "Y" Then
                    If numToPrint > 0 Then receipts(a) = Order.CreateKitchenReceiptWindowsBySeat(orderID, method, a + 1, station, userID, My.Settings.terminal, kitchenID, numToPrint, 0, 0, False, "")
                Else
                    receipts(a) = Order.CreateKitchenReceiptBySeat(qry.GetSetting("restName", "settings_pos", False), chars, orderID, method, a + 1, station, userID, My.Settings.terminal, kitchenID, numToPrint, "0", 0, False, "", "N")
                End If
            Else
                If windowSeat = "Y" Then
                    If numToPrint > 0 Then receipts(a) = Order.CreateKitchenReceiptWindows(orderID, method, a + 1, station, userID, My.Settings.terminal, kitchenID, numToPrint, 0, 0, False, "")
                Else
                    If qry.GetSetting("kitchen_group", "settings_pos", False) = "Y" Then
                        receipts(a) = Order.CreateKitchenReceiptByQty(qry.GetSetting("restName", "settings_pos", False), chars, orderID, method, a + 1, station, userID, My.Settings.terminal, kitchenID, numToPrint, "0", 0, False, "")
                    Else
                        receipts(a) = Order.CreateKitchenReceipt(qry.GetSetting("restName", "settings_pos", False), chars, orderID, method, a + 1, station, userID, My.Settings.terminal, kitchenID, numToPrint, "0", 0, False, "", "")
                    End If
                End If
            End If
        Next
        ' Each method code, D, T, V, L, B, F, G or U, picks its own set of ten printer names from
        ' this terminal's settings.
        Dim order_method As String = method
        If order_method = "D" Then
            Printer1 = My.Settings.printer1_dinein
            Printer2 = My.Settings.printer2_dinein
            Printer3 = My.Settings.printer3_dinein
            Printer4 = My.Settings.printer4_dinein
            Printer5 = My.Settings.printer5_dinein
            Printer6 = My.Settings.printer6_dinein
            Printer7 = My.Settings.printer7_dinein
            Printer8 = My.Settings.printer8_dinein
            Printer9 = My.Settings.printer9_dinein
            Printer10 = My.Settings.printer10_dinein
        ElseIf order_method = "T" Then
            Printer1 = My.Settings.printer1_takeout
            Printer2 = My.Settings.printer2_takeout
            Printer3 = My.Settings.printer3_takeout
            Printer4 = My.Settings.printer4_takeout
            Printer5 = My.Settings.printer5_takeout
            Printer6 = My.Settings.printer6_takeout
            Printer7 = My.Settings.printer7_takeout
            Printer8 = My.Settings.printer8_takeout
            Printer9 = My.Settings.printer9_takeout
            Printer10 = My.Settings.printer10_takeout
        ElseIf order_method = "V" Then
            Printer1 = My.Settings.printer1_delivery
            Printer2 = My.Settings.printer2_delivery
            Printer3 = My.Settings.printer3_delivery
            Printer4 = My.Settings.printer4_delivery
            Printer5 = My.Settings.printer5_delivery
            Printer6 = My.Settings.printer6_delivery
            Printer7 = My.Settings.printer7_delivery
            Printer8 = My.Settings.printer8_delivery
            Printer9 = My.Settings.printer9_delivery
            Printer10 = My.Settings.printer10_delivery
        ElseIf order_method = "L" Then
            Printer1 = My.Settings.printer1_table
            Printer2 = My.Settings.printer2_table
            Printer3 = My.Settings.printer3_table
            Printer4 = My.Settings.printer4_table
            Printer5 = My.Settings.printer5_table
            Printer6 = My.Settings.printer6_table
            Printer7 = My.Settings.printer7_table
            Printer8 = My.Settings.printer8_table
            Printer9 = My.Settings.printer9_table
            Printer10 = My.Settings.printer10_table
        ElseIf order_method = "B" Then
            Printer1 = My.Settings.printer1_bar
            Printer2 = My.Settings.printer2_bar
            Printer3 = My.Settings.printer3_bar
            Printer4 = My.Settings.printer4_bar
            Printer5 = My.Settings.printer5_bar
            Printer6 = My.Settings.printer6_bar
            Printer7 = My.Settings.printer7_bar
            Printer8 = My.Settings.printer8_bar
            Printer9 = My.Settings.printer9_bar
            Printer10 = My.Settings.printer10_bar
        ElseIf order_method = "F" Then
            Printer1 = My.Settings.printer1_forhere
            Printer2 = My.Settings.printer2_forhere
            Printer3 = My.Settings.printer3_forhere
            Printer4 = My.Settings.printer4_forhere
            Printer5 = My.Settings.printer5_forhere
            Printer6 = My.Settings.printer6_forhere
            Printer7 = My.Settings.printer7_forhere
            Printer8 = My.Settings.printer8_forhere
            Printer9 = My.Settings.printer9_forhere
            Printer10 = My.Settings.printer10_forhere
        ElseIf order_method = "G" Then
            Printer1 = My.Settings.printer1_togo
            Printer2 = My.Settings.printer2_togo
            Printer3 = My.Settings.printer3_togo
            Printer4 = My.Settings.printer4_togo
            Printer5 = My.Settings.printer5_togo
            Printer6 = My.Settings.printer6_togo
            Printer7 = My.Settings.printer7_togo
            Printer8 = My.Settings.printer8_togo
            Printer9 = My.Settings.printer9_togo
            Printer10 = My.Settings.printer10_togo
        ElseIf order_method = "U" Then
            Printer1 = My.Settings.printer1_drivethru
            Printer2 = My.Settings.printer2_drivethru
            Printer3 = My.Settings.printer3_drivethru
            Printer4 = My.Settings.printer4_drivethru
            Printer5 = My.Settings.printer5_drivethru
            Printer6 = My.Settings.printer6_drivethru
            Printer7 = My.Settings.printer7_drivethru
            Printer8 = My.Settings.printer8_drivethru
            Printer9 = My.Settings.printer9_drivethru
            Printer10 = My.Settings.printer10_drivethru
        End If
        ' The receipt array is set on Printers before PrintKitchen is called; that call itself
        ' takes only the count, the printer names, the terminal and kitchenID.
        Printers._Receipt = receipts
        Printers.PrintKitchen(My.Settings.numPrinters, Printer1, Printer2, Printer3, Printer4, Printer5, Printer6, Printer7, Printer8, Printer9, Printer10, My.Settings.terminal, kitchenID)

        ' The flag is set after printing has been handed off, whether or not any slot had a
        ' receipt.
        sql = "UPDATE orders_pending SET sched_print = 'Y' WHERE id = " & orderID
        qry.NonQuery(sql)
    End Sub
#End Region
#Region "Printer Locked"
    ''' <summary>
    ''' A row of this terminal still open two minutes after it was written means the spooler is
    ''' stuck: it is ended so tmrPrintServer starts it again, and tmrPrintLockedRestart re-arms
    ''' this check after its delay.
    ''' </summary>
    Private Sub tmrPrintLocked_Tick(sender As Object, e As EventArgs) Handles tmrPrintLocked.Tick
        Dim sql As String = "SELECT COUNT(*) FROM printer_receipts WHERE status = 'O' AND terminal = @terminal AND time < @time"
        Try
            Using c As New SqlConnection(connStrQk), cmdLocked As New SqlCommand(sql, c)
                cmdLocked.Parameters.AddWithValue("@terminal", My.Settings.terminal)
                ' The cutoff is two minutes ago in yyyyMMddHHmmss form; e.g. at 14:05:30 it ends
                ' in 140330, so only rows older than that count.
                cmdLocked.Parameters.AddWithValue("@time", Format(Now.AddMinutes(-2), "yyyyMMddHHmmss"))
                c.Open()
                If CInt(cmdLocked.ExecuteScalar()) > 0 Then
                    ' Every winprtspl process on the machine is ended, and so is the printSpooler
                    ' process this form holds if it is still running.
                    For Each p As Process In Process.GetProcessesByName("winprtspl")
                        p.Kill()
                    Next
                    If printSpooler IsNot Nothing AndAlso Not printSpooler.HasExited Then printSpooler.Kill()
                    ' The check switches itself off so it does not end the processes again on
                    ' every tick; tmrPrintLockedRestart switches it back on.
                    tmrPrintLocked.Enabled = False
                    tmrPrintLockedRestart.Enabled = True
                End If
            End Using
        Catch ex As Exception
            ' On any error the query text is logged and the tick ends, with the timer left
            ' enabled.
            AppEventLog(ex, sql)
        End Try
    End Sub
#End Region
#Region "Scheduled Orders"
    Private Sub tmrAllSched_Tick(sender As Object, e As EventArgs) Handles tmrAllSched.Tick
        ' Runs at most once per calendar day and only on terminal 0001. scheduled_order_last holds
        ' the last run day as yyyyMMdd. The current HHmm must also be above print_scheduled_time,
        ' compared as text, e.g. "1430" > "1400".
        If My.Settings.terminal = "0001" And My.Settings.scheduled_order_last <> Format(Now, "yyyyMMdd") And Format(Now, "HHmm") > qryQk.GetSetting("print_scheduled_time", "settings_pos", False) Then
            Dim ticket As String = ""
            ' The window runs from now to the same time tomorrow, with both bounds written as
            ' yyyyMMddHHmmss numbers without quotes.
            Dim sql As String = "SELECT id, method FROM orders_pending WHERE ready_date BETWEEN " & Format(Now, "yyyyMMddHHmmss") & " AND " & Format(Now.AddDays(1), "yyyyMMddHHmmss")
            Try
                conn = New SqlConnection(connStr)
                conn.Open()
                cmd = New SqlCommand(sql, conn)
                rdr = cmd.ExecuteReader() 'execute the sql command on the database

                'ticket list
                While rdr.Read() 'loop through each order to get info
                    ' Each due order adds one ticket from Order.CreateTicketScheduled, set apart
                    ' by two line breaks; because ticket starts empty, the first ticket also gets
                    ' two leading line breaks.
                    ticket = ticket & vbCrLf & vbCrLf & Order.CreateTicketScheduled(42, rdr.GetValue(0), 1, My.Settings.terminal, 0, 0, 0, 0, 0, 0)
                End While

                rdr.Close()
                cmd.Dispose()
                conn.Close()
                conn.Dispose()
            Catch ex As Exception
                AppEventLog(ex, sql)
                conn.Dispose()
            End Try

            ' When no orders are due nothing prints, but the day is still recorded below, so the
            ' check waits until tomorrow.
            If ticket <> "" Then Printers.Print(qry.GetSetting("print_scheduled_printer", "settings_pos", False), ticket, My.Settings.terminal, "1", "N")

            ' The day is recorded and saved even after a caught error, so a failed run is not
            ' retried the same day.
            My.Settings.scheduled_order_last = Format(Now, "yyyyMMdd")
            My.Settings.Save()
        End If
    End Sub
#End Region
#Region "Printer Locked Restart"
    ''' <summary>
    ''' Turns the lock check back on and switches itself off, so its interval is the pause after the
    ''' spooler was ended.
    ''' </summary>
    Private Sub tmrPrintLockedRestart_Tick(sender As Object, e As EventArgs) Handles tmrPrintLockedRestart.Tick
        tmrPrintLocked.Enabled = True
        tmrPrintLockedRestart.Enabled = False
    End Sub
#End Region
#Region "Restart"
    ''' <summary>
    ''' Ends every winprtspl and ObtaDorProc process and the held printSpooler, sets okToClose, then
    ''' starts a new copy of this executable before exiting the current one.
    ''' </summary>
    Private Sub Button1_Click_8(sender As Object, e As EventArgs) Handles btnRestart.Click
        Dim prs() As Process
        Dim pr As Process

        prs = Process.GetProcessesByName("winprtspl")
        For Each pr In prs
            pr.Kill()
        Next
        If printSpooler IsNot Nothing AndAlso Not printSpooler.HasExited Then printSpooler.Kill()

        prs = Process.GetProcessesByName("ObtaDorProc")
        For Each pr In prs
            pr.Kill()
        Next

        okToClose = True
        Process.Start(Application.ExecutablePath)
        Application.Exit()
    End Sub
#End Region
#Region "Auto Clock Out"
    ''' <summary>
    ''' Only terminal 0001 runs this. For each active employee the latest punch is read; if it is a
    ''' clock-in older than auto_clock_out hours, a clock-out punch is written and the employee's
    ''' table sections are cleared.
    ''' </summary>
    Private Sub tmrAutoClockOut_Tick(sender As Object, e As EventArgs) Handles tmrAutoClockOut.Tick
        If My.Settings.terminal = "0001" Then
            Dim sql As String = "SELECT employee_id FROM employees WHERE active = 'Y'"
            Dim timeLast, timeNow, diff As Integer
            Try
                conn = New SqlConnection(connStr)
                conn.Open()
                cmd = New SqlCommand(sql, conn)
                rdr = cmd.ExecuteReader() 'execute the sql command on the database

                Do While rdr.Read()
                    sql = "SELECT TOP 1 type, timestamp FROM employees_clock WHERE employee_id = " & rdr.GetValue(0) & " ORDER BY timestamp DESC"
                    ' The latest punch type must be "I"; the same query is then run again through
                    ' SelectInteger to get that punch's timestamp.
                    If qry.SelectString(sql) = "I" Then
                        timeLast = qry.SelectInteger(sql, 1)
                        timeNow = CInt(Time.returnTimeStamp(Now))
                        diff = timeNow - timeLast
                        ' Treats the difference as seconds and turns it into hours, e.g. 36000
                        ' gives 10. Storing the Double in an Integer rounds it, so 5400 (1.5
                        ' hours) becomes 2.
                        diff = (diff / 60) / 60
                        ' Only strictly more hours than the setting trigger a clock-out; an equal
                        ' count does not.
                        If diff > qry.GetSettingNum("auto_clock_out", "settings_pos") Then
                            ' The clock-out is stamped five minutes after the clock-in, not at the
                            ' current time, e.g. a clock-in of 1000000 gives 1000300.
                            Dim clockOut As Integer = timeLast + 300 '5 minutes
                            sql = "INSERT INTO employees_clock (employee_id, timestamp, type, terminal, datetime_punch) " & _
                                    "VALUES ('" & rdr.GetValue(0) & "','" & clockOut & "', 'O', 'auto', CURRENT_TIMESTAMP)"
                            qry.NonQuery(sql)
                            ' Section rows held by this employee are set back to employee 0.
                            sql = "UPDATE tables_assign_sections SET employee_id = 0 WHERE employee_id = " & rdr.GetValue(0)
                            qry.NonQuery(sql)
                        End If
                    End If
                Loop

                rdr.Close()
                conn.Close()
                conn.Dispose()
            Catch ex As Exception
                conn.Dispose()
                AppEventLog(ex, sql)
            End Try
        End If
    End Sub
#End Region
#Region "Fingerprint Reader"
    ''' <summary>
    ''' The sample goes into the shared fingerSample field before ProcessFinger starts on a new
    ''' thread. SetApartmentState must be called before Start, because .NET rejects it once a thread
    ''' is running.
    ''' </summary>
    Public Sub OnComplete(ByVal Capture As Object, ByVal ReaderSerialNumber As String, ByVal Sample As DPFP.Sample) Implements DPFP.Capture.EventHandler.OnComplete
        fingerSample = Sample
        Dim processThread As Threading.Thread = New Threading.Thread(AddressOf ProcessFinger)
        processThread.SetApartmentState(Threading.ApartmentState.STA)
        processThread.Start()

    End Sub

    ''' <summary>
    ''' This and the touch, connect and disconnect handlers are required by
    ''' DPFP.Capture.EventHandler and take no action.
    ''' </summary>
    Public Sub OnFingerGone(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnFingerGone
    End Sub

    Public Sub OnFingerTouch(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnFingerTouch
    End Sub

    Public Sub OnReaderConnect(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnReaderConnect
    End Sub

    Public Sub OnReaderDisconnect(ByVal Capture As Object, ByVal ReaderSerialNumber As String) Implements DPFP.Capture.EventHandler.OnReaderDisconnect
    End Sub

    Public Sub OnSampleQuality(ByVal Capture As Object, ByVal ReaderSerialNumber As String, ByVal CaptureFeedback As DPFP.Capture.CaptureFeedback) Implements DPFP.Capture.EventHandler.OnSampleQuality
        ' No action follows from the feedback value, whether or not it is Good.
        If CaptureFeedback = DPFP.Capture.CaptureFeedback.Good Then Return
    End Sub

#End Region

End Class
