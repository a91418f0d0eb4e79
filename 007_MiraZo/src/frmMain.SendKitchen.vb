' Sends an order to the kitchen. It shows kitchen display screens first when they are enabled,
' then prints expediter and station tickets, and flags the order so it is not sent again. It also
' builds a card authorization slip as escape-coded printer text. PopulateTabs fills the open-tabs
' grid, and two button handlers scroll that grid one row at a time. Every query goes through the
' shared SQL field and the Query helper. The form fields method, tableID, terminal, userID,
' readyDate, editInvoiceID and chars supply the order context to SendKitchen and CreateAuthSlip,
' and userID also filters the tabs in PopulateTabs.
Imports Microsoft.VisualBasic.Compatibility
Imports MELRATRA
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False only when CheckRequired reports missing input, after showing that message in a
    ''' dialog. Otherwise it returns True, even when nothing is sent because the ready time is more
    ''' than two hours away. contEnd reaches only the plain CreateKitchenReceipt builder.
    ''' </summary>
    Private Function SendKitchen(ByVal orderid As Integer, Optional ByVal contEnd As String = "") As Boolean
        Dim req As String = CheckRequired(False)
        If req <> "" Then
            ' The dialog is disposed in Finally, so its window resources are released even if
            ' ShowDialog throws.
            Dim frmD As New frmDialog(req)
            Try
                frmD.ShowDialog()
            Finally
                frmD.Dispose()
            End Try
            Return False
        End If
        ' Both sides are 14-digit "yyyyMMddHHmmss" strings, so string order matches time order
        ' when readyDate uses that format. An order with no ready time, or one ready within 120
        ' minutes, is sent now. For example, a ready time 90 minutes out is below now plus 120 and
        ' is sent, while one three hours out skips all sending.
        If readyDate = "" Or readyDate < Format(Now.AddMinutes(120), "yyyyMMddHHmmss") Then
            ' PUT ORDER BACK ON KITCHEN PRINTER
            SQL = "SELECT MAX(order_suffix) FROM orders_kds_items WHERE order_id = '" & orderid & "'"
            ' Each resend of the same order gets a suffix one above the highest already stored in
            ' orders_kds_items, so screens can tell the batches apart.
            Dim count As Integer = Query.SelectInteger(SQL, 0)
            count = count + 1

            ' Screens are used only when the database setting is "Y" and this terminal's own kds
            ' setting is on. Both sides of And are always evaluated.
            If Query.GetSetting("kds_system", "settings_pos", False, "") = "Y" And My.Settings.kds Then
                ' Table orders ("L") look up the table number so the screens can show it. Every
                ' other method passes an empty string instead.
                If method = "L" Then
                    SQL = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
                    Dim tableNumStr As String = Query.SelectString(SQL, 0)
                    If Query.GetSettingNum("kds_expo", "settings_pos") <> 0 Then
                        '' Send To Expeditor
                        Order.SendKDSExpo(orderid, method, tableNumStr, count, False)
                    End If
                    ' The expediter screen, if configured, is sent first. Then each of screens 1
                    ' to 6 gets a call, and each call carries the same suffix.
                    For i As Integer = 1 To 6
                        Order.SendKDS(orderid, method, i, tableNumStr, count, False)
                    Next
                Else
                    If Query.GetSettingNum("kds_expo", "settings_pos") <> 0 Then
                        '' Send To Expeditor
                        Order.SendKDSExpo(orderid, method, "", count, False)
                    End If
                    For i As Integer = 1 To 6
                        Order.SendKDS(orderid, method, i, "", count, False)
                    Next
                End If

            End If
            ' Ten slots, indexes 0 to 9, hold receipts for printer numbers 1 to 10. A slot whose
            ' station produces no receipt stays Nothing.
            Dim receipt(9) As String

            ' A row is inserted for this terminal. The highest kitchen_id for the terminal is then
            ' read back as the id of that row, so both statements must stay together and in this
            ' order.
            SQL = "INSERT INTO orders_kitchen_id (terminal) VALUES ('" & terminal & "')"
            Query.NonQuery(SQL)
            SQL = "SELECT MAX(kitchen_id) AS kitchen_id FROM orders_kitchen_id WHERE terminal = '" & terminal & "'"
            Dim kitchenID As Integer = Query.SelectInteger(SQL, 0)

            ' Counts this order's pending_order rows that are assigned to printer 1, 2 or 3 and
            ' have status N, E, W or X. The count goes to every receipt builder, and
            ' Windows-driver receipts are built only when it is above zero.
            SQL = "SELECT COUNT(*) FROM pending_order WHERE (printer1 != 0 OR printer2 != 0 OR printer3 != 0) AND (printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X') AND id = " & orderid
            Dim printed As Integer = Query.SelectInteger(SQL, 0)

            ' The expediter ticket prints here only when an expo printer name is set and
            ' expo_immediate is "Y".
            If Query.GetSetting("printer_expo", "settings_pos", False, "") <> "" And Query.GetSetting("expo_immediate", "settings_pos", False, "") = "Y" Then
                Dim rec As String = Order.CreateKitchenReceiptExpo(Query.GetSetting("restName", "settings_pos", False, ""), chars, orderid, method, "Expediter", userID, My.Settings.terminal, kitchenID, printed, editInvoiceID, tableID, False, "", "")
                Dim expoPrinter As String = Query.GetSetting("printer_expo", "settings_pos", False, "")
                Dim esc As New Compatibility.VB6.FixedLengthString(1)
                esc.Value = Chr(27)
                If rec <> "" Then
                    ' Each expo printer keeps its own running number: the last seq_num plus one is
                    ' stored and printed. For example, a stored maximum of 41 gives a ticket
                    ' headed "#42".
                    SQL = "SELECT MAX(seq_num) FROM orders_kitchen_sequence WHERE printer_name = '" & expoPrinter & "'"
                    Dim seqNum As Integer = Query.SelectInteger(SQL, 0)
                    seqNum = seqNum + 1
                    SQL = "INSERT INTO orders_kitchen_sequence (printer_name, seq_num) VALUES ('" & expoPrinter & "'," & seqNum & ")"
                    Query.NonQuery(SQL)
                    ' The number header is built from the same ESC-prefixed formatting codes used
                    ' elsewhere in this file, and it is put in front of the receipt text.
                    Dim head As String = esc.Value & "|cA" & esc.Value & "|bC" & esc.Value & "|4C #" & seqNum & ControlChars.CrLf
                    rec = head & rec
                    Printers.Print(Query.GetSetting("printer_expo", "settings_pos", False, ""), rec, My.Settings.terminal, "", "N", kitchenID)
                End If
            End If

            ' numPrinters must stay at or below 10, to match the ten receipt slots and the ten
            ' settings cases below. Index i is zero-based, while the setting names and the station
            ' numbers passed on are i + 1.
            For i As Integer = 0 To My.Settings.numPrinters - 1 Step 1
                Dim seat As String
                Dim station As String
                ' win starts as "N"; station and seat get values only in the cases 1 to 10.
                Dim win As String = "N"

                Select Case i + 1
                    Case 1
                        station = Query.GetSetting("station1", "settings_pos", False, "")
                        seat = Query.GetSetting("seatNum1", "settings_pos", False, "")
                        win = Query.GetSetting("win_drivers_1", "settings_pos", False, "")
                    Case 2
                        station = Query.GetSetting("station2", "settings_pos", False, "")
                        seat = Query.GetSetting("seatNum2", "settings_pos", False, "")
                        win = Query.GetSetting("win_drivers_2", "settings_pos", False, "")
                    Case 3
                        station = Query.GetSetting("station3", "settings_pos", False, "")
                        seat = Query.GetSetting("seatNum3", "settings_pos", False, "")
                        win = Query.GetSetting("win_drivers_3", "settings_pos", False, "")
                    Case 4
                        station = Query.GetSetting("station4", "settings_pos", False, "")
                        seat = Query.GetSetting("seatNum4", "settings_pos", False, "")
                        win = Query.GetSetting("win_drivers_4", "settings_pos", False, "")
                    Case 5
                        station = Query.GetSetting("station5", "settings_pos", False, "")
                        seat = Query.GetSetting("seatNum5", "settings_pos", False, "")
                        win = Query.GetSetting("win_drivers_5", "settings_pos", False, "")
                    Case 6
                        station = Query.GetSetting("station6", "settings_pos", False, "")
                        seat = Query.GetSetting("seatNum6", "settings_pos", False, "")
                        win = Query.GetSetting("win_drivers_6", "settings_pos", False, "")
                    Case 7
                        station = Query.GetSetting("station7", "settings_pos", False, "")
                        seat = Query.GetSetting("seatNum7", "settings_pos", False, "")
                        win = Query.GetSetting("win_drivers_7", "settings_pos", False, "")
                    Case 8
                        station = Query.GetSetting("station8", "settings_pos", False, "")
                        seat = Query.GetSetting("seatNum8", "settings_pos", False, "")
                        win = Query.GetSetting("win_drivers_8", "settings_pos", False, "")
                    Case 9
                        station = Query.GetSetting("station9", "settings_pos", False, "")
                        seat = Query.GetSetting("seatNum9", "settings_pos", False, "")
                        win = Query.GetSetting("win_drivers_9", "settings_pos", False, "")
                    Case 10
                        station = Query.GetSetting("station10", "settings_pos", False, "")
                        seat = Query.GetSetting("seatNum10", "settings_pos", False, "")
                        win = Query.GetSetting("win_drivers_10", "settings_pos", False, "")
                End Select

                ' Four receipt layouts are chosen from two flags: split by seat or not, and
                ' Windows drivers or not. Windows-driver layouts are built only when printed > 0,
                ' and they pass 0 where the others pass editInvoiceID. Without seats or Windows
                ' drivers, kitchen_group "Y" selects the quantity-grouped layout; otherwise the
                ' plain layout is used.
                If seat = "Y" Then
                    If win = "Y" Then 'Win drivers, not Win, drivers.
                        If printed > 0 Then
                            receipt(i) = Order.CreateKitchenReceiptWindowsBySeat(orderid, method, (i + 1), station, userID, My.Settings.terminal, kitchenID, printed, 0, tableID, False, "")
                        End If
                    Else
                        receipt(i) = Order.CreateKitchenReceiptBySeat(Query.GetSetting("restName", "settings_pos", False, ""), chars, orderid, method, (i + 1), station, userID, My.Settings.terminal, kitchenID, printed, editInvoiceID, tableID, False, "", "N")
                    End If
                Else
                    If win = "Y" Then
                        If printed > 0 Then
                            receipt(i) = Order.CreateKitchenReceiptWindows(orderid, method, (i + 1), station, userID, My.Settings.terminal, kitchenID, printed, 0, tableID, False, "")
                        End If
                    Else
                        If Query.GetSetting("kitchen_group", "settings_pos", False, "") = "Y" Then
                            receipt(i) = Order.CreateKitchenReceiptByQty(Query.GetSetting("restName", "settings_pos", False, ""), chars, orderid, method, (i + 1), station, userID, My.Settings.terminal, kitchenID, printed, editInvoiceID, tableID, False, "")
                        Else
                            receipt(i) = Order.CreateKitchenReceipt(Query.GetSetting("restName", "settings_pos", False, ""), chars, orderid, method, (i + 1), station, userID, My.Settings.terminal, kitchenID, printed, editInvoiceID, tableID, False, "", contEnd)
                        End If
                    End If
                End If
            Next

            Dim printer1, printer2, printer3, printer4, printer5, printer6, printer7, printer8, printer9, printer10 As String
            ' Printer names come from per-method settings for the codes D, T, V, L, B, F, G and U.
            ' Any other method code leaves all ten names Nothing.
            Select Case method
                Case "D"
                    printer1 = My.Settings.printer1_dinein
                    printer2 = My.Settings.printer2_dinein
                    printer3 = My.Settings.printer3_dinein
                    printer4 = My.Settings.printer4_dinein
                    printer5 = My.Settings.printer5_dinein
                    printer6 = My.Settings.printer6_dinein
                    printer7 = My.Settings.printer7_dinein
                    printer8 = My.Settings.printer8_dinein
                    printer9 = My.Settings.printer9_dinein
                    printer10 = My.Settings.printer10_dinein
                Case "T"
                    printer1 = My.Settings.printer1_takeout
                    printer2 = My.Settings.printer2_takeout
                    printer3 = My.Settings.printer3_takeout
                    printer4 = My.Settings.printer4_takeout
                    printer5 = My.Settings.printer5_takeout
                    printer6 = My.Settings.printer6_takeout
                    printer7 = My.Settings.printer7_takeout
                    printer8 = My.Settings.printer8_takeout
                    printer9 = My.Settings.printer9_takeout
                    printer10 = My.Settings.printer10_takeout
                Case "V"
                    printer1 = My.Settings.printer1_delivery
                    printer2 = My.Settings.printer2_delivery
                    printer3 = My.Settings.printer3_delivery
                    printer4 = My.Settings.printer4_delivery
                    printer5 = My.Settings.printer5_delivery
                    printer6 = My.Settings.printer6_delivery
                    printer7 = My.Settings.printer7_delivery
                    printer8 = My.Settings.printer8_delivery
                    printer9 = My.Settings.printer9_delivery
                    printer10 = My.Settings.printer10_delivery
                Case "L"
                    printer1 = My.Settings.printer1_table
                    printer2 = My.Settings.printer2_table
                    printer3 = My.Settings.printer3_table
                    printer4 = My.Settings.printer4_table
                    printer5 = My.Settings.printer5_table
                    printer6 = My.Settings.printer6_table
                    printer7 = My.Settings.printer7_table
                    printer8 = My.Settings.printer8_table
                    printer9 = My.Settings.printer9_table
                    printer10 = My.Settings.printer10_table
                Case "B"
                    printer1 = My.Settings.printer1_bar
                    printer2 = My.Settings.printer2_bar
                    printer3 = My.Settings.printer3_bar
                    printer4 = My.Settings.printer4_bar
                    printer5 = My.Settings.printer5_bar
                    printer6 = My.Settings.printer6_bar
                    printer7 = My.Settings.printer7_bar
                    printer8 = My.Settings.printer8_bar
                    printer9 = My.Settings.printer9_bar
                    printer10 = My.Settings.printer10_bar
                Case "F"
                    printer1 = My.Settings.printer1_forhere
                    printer2 = My.Settings.printer2_forhere
                    printer3 = My.Settings.printer3_forhere
                    printer4 = My.Settings.printer4_forhere
                    printer5 = My.Settings.printer5_forhere
                    printer6 = My.Settings.printer6_forhere
                    printer7 = My.Settings.printer7_forhere
                    printer8 = My.Settings.printer8_forhere
                    printer9 = My.Settings.printer9_forhere
                    printer10 = My.Settings.printer10_forhere
                Case "G"
                    printer1 = My.Settings.printer1_togo
                    printer2 = My.Settings.printer2_togo
                    printer3 = My.Settings.printer3_togo
                    printer4 = My.Settings.printer4_togo
                    printer5 = My.Settings.printer5_togo
                    printer6 = My.Settings.printer6_togo
                    printer7 = My.Settings.printer7_togo
                    printer8 = My.Settings.printer8_togo
                    printer9 = My.Settings.printer9_togo
                    printer10 = My.Settings.printer10_togo
                Case "U"
                    printer1 = My.Settings.printer1_drivethru
                    printer2 = My.Settings.printer2_drivethru
                    printer3 = My.Settings.printer3_drivethru
                    printer4 = My.Settings.printer4_drivethru
                    printer5 = My.Settings.printer5_drivethru
                    printer6 = My.Settings.printer6_drivethru
                    printer7 = My.Settings.printer7_drivethru
                    printer8 = My.Settings.printer8_drivethru
                    printer9 = My.Settings.printer9_drivethru
                    printer10 = My.Settings.printer10_drivethru
            End Select

            ' PrintKitchen reads the receipts from the shared Printers._Receipt field, so that
            ' field must be assigned before the call. Slot i pairs with printer i + 1.
            Printers._Receipt = receipt
            Printers.PrintKitchen(My.Settings.numPrinters, printer1, printer2, printer3, printer4, printer5, printer6, printer7, printer8, printer9, printer10, My.Settings.terminal, kitchenID, 0)
            ' Update pending order so if user exits, it won't send the order to the kitchen
            SQL = "UPDATE orders_pending SET sched_print = 'Y' WHERE id = " & orderid
            Query.NonQuery(SQL)
            ' Rows in pending_order are marked printed only when kitchen_selection is "N".
            ' Otherwise their printed status is left as it is.
            If My.Settings.kitchen_selection = "N" Then
                SQL = "UPDATE pending_order SET printed = 'Y' WHERE id = " & orderid
                Query.NonQuery(SQL)
            End If

        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns the whole slip as one string of ESC-prefixed formatting codes and CRLF line breaks.
    ''' Nothing is printed here; the caller decides where it goes. copy becomes the closing
    ''' "&lt;copy&gt; COPY" line.
    ''' </summary>
    Public Function CreateAuthSlip(ByVal custName As String, ByVal cardNum As String, ByVal authCode As String, ByVal transID As Integer, ByVal orderID As Integer, ByVal ticketID As Integer, ByVal total As Decimal, ByVal result As String, ByVal copy As String)
        Dim esc As New Compatibility.VB6.FixedLengthString(1)
        esc.Value = Chr(27)

        Dim empName As String
        Dim empID As Integer = userID

        ' The employee first name is stored encrypted, so SQL Server's DECRYPTBYPASSPHRASE
        ' decrypts it and CONVERT turns it into text.
        SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) AS fname FROM employees WHERE employee_id = '" & empID & "'"
        empName = Query.SelectString(SQL, 0)

        ' One query is read four times by column index: name, both address lines, and receiptLine.
        ' The second address line comes out as "city, state zip", with zipcode converted to at
        ' most five characters.
        SQL = "SELECT restName, address1 + ' ' + address2 AS address1, city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) AS address2, receiptLine FROM settings_pos"

        Dim restName As String = Query.SelectString(SQL, 0)
        Dim address1 As String = Query.SelectString(SQL, 1)
        Dim address2 As String = Query.SelectString(SQL, 2)
        Dim receiptLine As String = Query.SelectString(SQL, 3)
        Dim header As String = esc.Value & "|cA" & esc.Value & "|bC" & restName & ControlChars.CrLf & address1 & ControlChars.CrLf & address2 & ControlChars.CrLf & ControlChars.CrLf

        Try
            ' Drops the first 11 characters, and the slip prints eleven X characters in their
            ' place. For a 16-digit number, 16 − 11 = 5, so the last five digits show.
            cardNum = cardNum.Substring(11, cardNum.Length - 11)
        Catch
        End Try

        ' "g" formats the date and time, and {0:c} below formats the total as currency, both using
        ' the current culture.
        Dim receipt As String = header & esc.Value & "|NOrder Number: " & orderID & ControlChars.CrLf & "Ticket Number: " & ticketID & ControlChars.CrLf & ControlChars.CrLf & "Status: " & result & ControlChars.CrLf & "Card Member: " & custName & ControlChars.CrLf & "Card Number: XXXXXXXXXXX" & cardNum & ControlChars.CrLf & "Trans ID: " & transID & ControlChars.CrLf & "Auth Code: " & authCode & ControlChars.CrLf & "Date/Time: " & Format(Now, "g") & ControlChars.CrLf & "Server: " & empName & ControlChars.CrLf & ControlChars.CrLf

        receipt = receipt & esc.Value & "|rAAUTHORIZED TOTAL: " & String.Format("{0:c}", total) & ControlChars.CrLf & ControlChars.CrLf
        receipt = receipt & esc.Value & "|NSIGNATURE: ______________________________" & ControlChars.CrLf & ControlChars.CrLf & esc.Value & "|cA" & copy & " COPY"
        receipt = receipt & esc.Value & "|fP"

        Return receipt

    End Function

    ''' <summary>
    ''' Clears tabID and then loads open tabs (status 'O'). Users without the all_tabs privilege see
    ''' only their own tabs. When tabs_only_terminal is set and tabsShowAll is off, only this
    ''' terminal's tabs are shown.
    ''' </summary>
    Public Sub PopulateTabs()

        tabID = Nothing

        Dim DT As DataTable
        Dim empFilter As String = ""
        If Not User.HasPrivaledge("all_tabs", userID) Then
            empFilter = "AND employee_id = " & userID
        End If
        dgvTabs.RowTemplate.Height = 40

        Dim terminalFilter As String = ""
        If My.Settings.tabs_only_terminal And Not tabsShowAll Then
            terminalFilter = "AND terminal = '" & My.Settings.terminal & "'"
        End If

        SQL = "SELECT tab_id, order_id AS 'Order ID', customer_fname + ' ' + customer_lname AS 'Customer Name', date AS 'Date Opened', terminal AS 'Terminal', employee_id AS 'Employee', total AS 'Total' FROM orders_tabs WHERE status = 'O' " & empFilter & " " & terminalFilter
        DT = New DataTable
        DT = Query.SelectAll(SQL)
        dgvTabs.DataSource = DT
        With dgvTabs
            ' These column indexes follow the SELECT order: 0 is tab_id, 4 is Terminal and 6 is
            ' Total. Reordering the SELECT changes which columns are hidden or resized.
            .Columns(0).Visible = False
            .Columns(4).Width = 75
            .Columns(6).Width = 75
        End With
    End Sub

    ''' <summary>
    ''' Scrolls up one row and stops at the top row. When the grid has no rows the index is -1, so
    ''' nothing happens.
    ''' </summary>
    Private Sub Button188_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button188.Click
        Dim rowIndex As Integer = dgvTabs.FirstDisplayedScrollingRowIndex
        If rowIndex > 0 Then
            dgvTabs.FirstDisplayedScrollingRowIndex = rowIndex - 1
        End If

    End Sub

    Private Sub Button189_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button189.Click
        Dim rowIndex As Integer = dgvTabs.FirstDisplayedScrollingRowIndex

        ' Scrolls down one row only while a next row exists. The >= 0 check skips an empty grid,
        ' whose index is -1.
        If rowIndex >= 0 AndAlso rowIndex + 1 < dgvTabs.Rows.Count Then
            dgvTabs.FirstDisplayedScrollingRowIndex = rowIndex + 1
        End If
    End Sub

End Class
