' Sends due scheduled orders and tablet orders to kitchen screens and printers. On terminal
' "0001", a timer tick finds scheduled pending orders that are ready within three hours and not
' yet scheduled-printed. For each, it picks a lead time from the order subtotal band, and once the
' current time passes the ready time minus that lead, it resets the printed flag, calls
' SendKitchen and sets sched_print to 'Y'. SendKitchenTablet sends an order to KDS screens,
' reserves a kitchen id, may print an expediter slip, builds one receipt per configured printer
' and passes them to Printers.PrintKitchen with tablet printers from GetTabletPrinter. Both paths
' set sched_print to 'Y' so the timer does not select the order again.
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Text
Imports System.Data.SqlClient
Imports System.Media
Imports MELRATRA

Partial Public Class frmLogin
    Inherits System.Windows.Forms.Form

#Region " Timers "

    Private Sub tmrSchedOrders_Tick(sender As Object, e As EventArgs) Handles tmrSchedOrders.Tick
        Dim sql As String
        Dim orderCart As Cart
        Dim orderID As Integer
        Dim orderDate As String
        Dim orderType As String
        Dim cartItems As DataTable
        Dim cartOptions As DataTable
        Dim dOrderDate As Date
        Dim dNow As Date
        Dim sDateString As String
        Dim subTotal As Decimal
        Dim leadTimeSetting As String
        Dim minsBeforeSched As Integer

        ' Only the terminal whose setting is "0001" polls for scheduled orders; on every other
        ' terminal each tick does nothing.
        If My.Settings.terminal = "0001" Then
            ' ready_date is text in yyyyMMddHHmmss form, and equal-width timestamps sort like
            ' times, so the string comparison works as a time cutoff. For example, at 17:30 the
            ' cutoff is 20:30, so an order ready at 20:00 is selected. Empty and '0' dates are
            ' excluded.
            sql = "SELECT id, ready_date, method FROM orders_pending WHERE scheduled = 'Y' AND ready_date < '" & Format(Now.AddHours(3), "yyyyMMddHHmmss") & "' AND sched_print = 'N' AND ready_date <> '' AND ready_date <> '0'"
            Try
                conn = New SqlConnection(connStr)
                conn.Open()

                cmd = New SqlCommand(sql, conn)
                rdr = cmd.ExecuteReader()
                ' The reader stays open for the whole loop, and the qry.NonQuery updates run
                ' between reads.
                Do While rdr.Read()
                    orderCart = New Cart(connStr)
                    orderID = rdr.GetValue(0)
                    orderDate = rdr.GetString(1)
                    orderType = rdr.GetString(2)

                    orderCart.LoadCart(cartItems, cartOptions, orderID)

                    ' The subtotal chooses the lead-time setting through half-open bands. For
                    ' example, 25.00 fails the < 10 and < 20 tests and passes < 30, giving
                    ' "sched_30". Exactly 100 falls to "sched_over".
                    subTotal = orderCart.GetSubTotal(orderID, cartItems, cartOptions, 0, True)
                    If subTotal < 10 Then
                        leadTimeSetting = "sched_10"
                    ElseIf subTotal < 20 Then
                        leadTimeSetting = "sched_20"
                    ElseIf subTotal < 30 Then
                        leadTimeSetting = "sched_30"
                    ElseIf subTotal < 40 Then
                        leadTimeSetting = "sched_40"
                    ElseIf subTotal < 50 Then
                        leadTimeSetting = "sched_50"
                    ElseIf subTotal < 100 Then
                        leadTimeSetting = "sched_100"
                    Else
                        leadTimeSetting = "sched_over"
                    End If

                    ' The lead time is a number of minutes read from settings_pos under the chosen
                    ' band name.
                    minsBeforeSched = qry.GetSettingNum(leadTimeSetting, "settings_pos")

                    ' ready_date must hold at least 12 characters laid out as yyyyMMddHHmm.
                    ' Seconds are dropped. The string is rebuilt as day/month/year hour:minute and
                    ' parsed in that layout. A shorter value throws, which ends this tick.
                    sDateString = (orderDate.Substring(6, 2) & "/" & orderDate.Substring(4, 2) & "/" & orderDate.Substring(0, 4) & " " & orderDate.Substring(8, 2) & ":" & orderDate.Substring(10, 2))
                    dOrderDate = Date.ParseExact(sDateString, "dd/MM/yyyy HH:mm", Globalization.CultureInfo.InvariantCulture)
                    ' dNow is the release moment, not the current time. For example, a ready time
                    ' of 18:00 with a lead of 45 minutes gives 17:15.
                    dNow = dOrderDate.AddMinutes(-minsBeforeSched)

                    ' Both sides use the same 14-digit format, so string order matches time order.
                    ' The test is strict, so at exactly 17:15:00 the order waits for a later tick.
                    If Format(Now, "yyyyMMddHHmmss") > Format(dNow, "yyyyMMddHHmmss") Then
                        ' The printed flag is reset to 'N' before SendKitchen runs.
                        sql = "UPDATE pending_order SET printed = 'N' WHERE id = " & orderID
                        qry.NonQuery(sql)

                        SendKitchen(orderID, orderType)

                        ' Setting sched_print to 'Y' takes the order out of the SELECT on later
                        ' ticks. If anything before this throws, the flag stays 'N' and the order
                        ' is picked up again on the next tick.
                        sql = "UPDATE orders_pending SET sched_print = 'Y' WHERE id = '" & orderID & "'"
                        qry.NonQuery(sql)
                    End If
                Loop
                ' The reader, command and connection are closed only on the success path. The
                ' Catch block disposes only the connection.
                rdr.Close()
                cmd.Dispose()
                conn.Close()
                conn.Dispose()
            Catch ex As Exception
                ' The log entry holds whichever statement was last assigned to sql, which may be
                ' one of the UPDATEs rather than the SELECT.
                ErrorLog.AppEventLog(ex, sql)
                conn.Dispose()
            End Try
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Sends one order to the kitchen. method is a one-letter order type, terminal and table_id are
    ''' passed through to receipt building, and autoIncrement ties every receipt and print call in
    ''' this run together.
    ''' </summary>
    Public Sub SendKitchenTablet(ByVal orderID As Integer, ByVal method As String, ByVal terminal As String, ByVal table_id As Integer)

        Dim sql As String

        'Update suffix Order and send to Kds
        Dim suffix As Integer
        Dim user_id As Integer
        Dim autoIncrement As Integer
        Dim receipt() As String

        ' The new suffix is one more than the highest suffix already sent for this order, so a
        ' lookup that returns 0 gives a first suffix of 1.
        sql = "SELECT MAX(order_suffix) FROM orders_kds_items WHERE order_id = '" & orderID & "'"
        suffix = qry.SelectInteger(sql, 0)
        suffix = suffix + 1

        sql = "SELECT TOP 1 user_id FROM pending_order WHERE id = " & orderID
        user_id = qry.SelectInteger(sql, 0)

        'Send to Kds
        If qry.GetSetting("kds_system", "settings_pos", False, "") = "Y" And My.Settings.kds Then

            ' Table orders ("L") pass 0 as the fourth argument, while all other methods pass "".
            ' In both branches the expo screen is optional and screens 1 to 6 are always called.
            If method = "L" Then
                If qry.GetSettingNum("kds_expo", "settings_pos") <> 0 Then
                    Order.SendKDSExpo(orderID, method, 0, suffix, False)
                End If
                For i As Integer = 1 To 6
                    Order.SendKDS(orderID, method, i, 0, suffix, False)
                Next
            Else
                If qry.GetSettingNum("kds_expo", "settings_pos") <> 0 Then
                    Order.SendKDSExpo(orderID, method, "", suffix, False)
                End If
                For i As Integer = 1 To 6
                    Order.SendKDS(orderID, method, i, "", suffix, False)
                Next
            End If
        End If

        ' Ten slots, 0 to 9. Printer i writes to slot i - 1.
        ReDim receipt(9)
        ' A row is inserted for this terminal, and then the largest kitchen_id for the terminal is
        ' read back as this run's id.
        sql = "INSERT INTO orders_kitchen_id (terminal) VALUES ('" & My.Settings.terminal & "')"

        qry.NonQuery(sql)

        sql = "SELECT MAX(kitchen_id) AS kitchen_id FROM orders_kitchen_id WHERE terminal = '" & My.Settings.terminal & "'"
        autoIncrement = qry.SelectInteger(sql, 0)

        Dim numCents As Integer

        ' numCents counts this order's rows that route to at least one of printer1 to printer3 and
        ' whose printed flag is N, E, W or X. When it is 0, the Windows-driver receipts below are
        ' skipped.
        sql = "SELECT COUNT(*) FROM pending_order WHERE (printer1 != 0 OR printer2 != 0 OR printer3 != 0) AND (printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X') AND id = " & orderID
        numCents = qry.SelectInteger(sql, 0)

        ' The expediter slip prints only when an expo printer name is set and expo_immediate is
        ' "Y".
        If qry.GetSetting("printer_expo", "settings_pos", False, "") <> "" And qry.GetSetting("expo_immediate", "settings_pos", False, "") = "Y" Then
            Dim receipt1 As String
            Dim printer As String

            receipt1 = Order.CreateKitchenReceiptExpo(qry.GetSetting("restName", "settings_pos", False, ""), chars, orderID, method, "Expediter", user_id, terminal, autoIncrement, numCents, 0, 0, False, "", "")
            printer = qry.GetSetting("printer_expo", "settings_pos", False, "")
            ' esc holds a single ESC character. It leads each control code in the header line.
            Dim esc As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)
            esc.Value = Chr(27)

            'If there is a print job
            If receipt1 <> "" Then
                Dim sequence As Integer

                ' Each printer keeps its own running sequence. For example, if the last number for
                ' the printer is 41, then 42 is stored and printed as "#42".
                sql = "SELECT MAX(seq_num) FROM orders_kitchen_sequence WHERE printer_name = '" & printer & "'"
                sequence = qry.SelectInteger(sql, 0)
                sequence = sequence + 1

                sql = "INSERT INTO orders_kitchen_sequence (printer_name, seq_num) VALUES ('" & printer & "'," & sequence & ")"
                qry.NonQuery(sql)

                ' The header line with the sequence number goes in front of the receipt text, so
                ' it prints first.
                receipt1 = esc.Value & "|cA" & esc.Value & "|bC" & esc.Value & "|4C #" & sequence & vbNewLine & receipt1

                Printers.Print(qry.GetSetting("printer_expo", "settings_pos", False, ""), receipt1, My.Settings.terminal, "", "N", autoIncrement)
            End If
        End If

        Dim j As Integer

        ' i is the 1-based printer number that chooses the station, seat and driver settings for
        ' printer j + 1.
        For j = 0 To My.Settings.numPrinters - 1
            Dim i As Integer = j + 1
            Dim current_station As String
            Dim current_seat As String
            Dim winDrivers As String

            winDrivers = "N"

            Select Case i
                Case 1
                    current_station = qry.GetSetting("station1", "settings_pos", False, "")
                    current_seat = qry.GetSetting("seatNum1", "settings_pos", False, "")
                    winDrivers = qry.GetSetting("win_drivers_1", "settings_pos", False, "")
                Case 2
                    current_station = qry.GetSetting("station2", "settings_pos", False, "")
                    current_seat = qry.GetSetting("seatNum2", "settings_pos", False, "")
                    winDrivers = qry.GetSetting("win_drivers_2", "settings_pos", False, "")
                Case 3
                    current_station = qry.GetSetting("station3", "settings_pos", False, "")
                    current_seat = qry.GetSetting("seatNum3", "settings_pos", False, "")
                    winDrivers = qry.GetSetting("win_drivers_3", "settings_pos", False, "")
                Case 4
                    current_station = qry.GetSetting("station4", "settings_pos", False, "")
                    current_seat = qry.GetSetting("seatNum4", "settings_pos", False, "")
                    winDrivers = qry.GetSetting("win_drivers_4", "settings_pos", False, "")
                Case 5
                    current_station = qry.GetSetting("station5", "settings_pos", False, "")
                    current_seat = qry.GetSetting("seatNum5", "settings_pos", False, "")
                    winDrivers = qry.GetSetting("win_drivers_5", "settings_pos", False, "")
                Case 6
                    current_station = qry.GetSetting("station6", "settings_pos", False, "")
                    current_seat = qry.GetSetting("seatNum6", "settings_pos", False, "")
                    winDrivers = qry.GetSetting("win_drivers_6", "settings_pos", False, "")
                Case 7
                    current_station = qry.GetSetting("station7", "settings_pos", False, "")
                    current_seat = qry.GetSetting("seatNum7", "settings_pos", False, "")
                    winDrivers = qry.GetSetting("win_drivers_7", "settings_pos", False, "")
                Case 8
                    current_station = qry.GetSetting("station8", "settings_pos", False, "")
                    current_seat = qry.GetSetting("seatNum8", "settings_pos", False, "")
                    winDrivers = qry.GetSetting("win_drivers_8", "settings_pos", False, "")
                Case 9
                    current_station = qry.GetSetting("station9", "settings_pos", False, "")
                    current_seat = qry.GetSetting("seatNum9", "settings_pos", False, "")
                    winDrivers = qry.GetSetting("win_drivers_9", "settings_pos", False, "")

                Case 10
                    current_station = qry.GetSetting("station10", "settings_pos", False, "")
                    current_seat = qry.GetSetting("seatNum10", "settings_pos", False, "")
                    winDrivers = qry.GetSetting("win_drivers_10", "settings_pos", False, "")

            End Select

            ' Four receipt builders are chosen from two flags, seat mode and Windows drivers. The
            ' Windows-driver builders run only when numCents > 0, so otherwise the slot stays
            ' empty. Without drivers, seat mode uses the by-seat builder, and otherwise
            ' kitchen_group = "Y" picks the by-quantity layout.
            If current_seat = "Y" Then
                If winDrivers = "Y" Then
                    If numCents > 0 Then
                        receipt(i - 1) = Order.CreateKitchenReceiptWindowsBySeat(orderID, method, i, current_station, user_id, terminal, autoIncrement, numCents, 0, table_id, False, "")
                    End If
                Else
                    receipt(i - 1) = Order.CreateKitchenReceiptBySeat(qry.GetSetting("restName", "settings_pos", False, ""), chars, orderID, method, i, current_station, user_id, terminal, autoIncrement, numCents, 0, table_id, False, "", contEnd)
                End If
            Else
                If winDrivers = "Y" Then
                    If numCents > 0 Then
                        receipt(i - 1) = Order.CreateKitchenReceiptWindows(orderID, method, i, current_station, user_id, terminal, autoIncrement, numCents, 0, table_id, False, "")
                    End If
                Else
                    If qry.GetSetting("kitchen_group", "settings_pos", False, "") = "Y" Then
                        receipt(i - 1) = Order.CreateKitchenReceiptByQty(qry.GetSetting("restName", "settings_pos", False, ""), chars, orderID, method, i, current_station, user_id, terminal, autoIncrement, numCents, 0, table_id, False, "")
                    Else
                        receipt(i - 1) = Order.CreateKitchenReceipt(qry.GetSetting("restName", "settings_pos", False, ""), chars, orderID, method, i, current_station, user_id, terminal, autoIncrement, numCents, 0, table_id, False, "", contEnd)
                    End If
                End If
            End If
        Next j

        ' Each tablet printer name is looked up for stations 1 to 10, in the column that matches
        ' this order's method.
        Dim tabletprinter1 As String = GetTabletPrinter(1, method)
        Dim tabletprinter2 As String = GetTabletPrinter(2, method)
        Dim tabletprinter3 As String = GetTabletPrinter(3, method)
        Dim tabletprinter4 As String = GetTabletPrinter(4, method)
        Dim tabletprinter5 As String = GetTabletPrinter(5, method)
        Dim tabletprinter6 As String = GetTabletPrinter(6, method)
        Dim tabletprinter7 As String = GetTabletPrinter(7, method)
        Dim tabletprinter8 As String = GetTabletPrinter(8, method)
        Dim tabletprinter9 As String = GetTabletPrinter(9, method)
        Dim tabletprinter10 As String = GetTabletPrinter(10, method)

        ' Printers._Receipt must be set before PrintKitchen, because the receipts are passed only
        ' through it and not as an argument.
        Printers._Receipt = receipt
        Printers.PrintKitchen(My.Settings.numPrinters, tabletprinter1, tabletprinter2, tabletprinter3, tabletprinter4, tabletprinter5, tabletprinter6, tabletprinter7, tabletprinter8, tabletprinter9, tabletprinter10, My.Settings.terminal, autoIncrement, 0)

        ' The order is marked as scheduled-printed so that tmrSchedOrders_Tick skips it.
        sql = "UPDATE orders_pending SET sched_print = 'Y' WHERE id = " & orderID
        qry.NonQuery(sql)

    End Sub

    ''' <summary>
    ''' Maps the one-letter method code to a column of tablet_printers and returns that column's
    ''' value for the given station. Only the eight codes listed have a column.
    ''' </summary>
    Private Function GetTabletPrinter(ByVal stationID As Integer, ByVal method As String)
        Dim sql As String
        Dim methodStr As String = ""

        Select Case method
            Case "D"
                methodStr = "dine_in"
            Case "T"
                methodStr = "takeout"
            Case "V"
                methodStr = "delivery"
            Case "L"
                methodStr = "table_order"
            Case "B"
                methodStr = "bar"
            Case "F"
                methodStr = "for_here"
            Case "G"
                methodStr = "to_go"
            Case "U"
                methodStr = "drive_thru"
        End Select

        ' For example, method "T" and station 3 produce SELECT takeout FROM tablet_printers WHERE
        ' station = 3.
        sql = "SELECT " & methodStr & " FROM tablet_printers WHERE station = " & stationID

        Return qry.SelectString(sql, 0)
    End Function

End Class
