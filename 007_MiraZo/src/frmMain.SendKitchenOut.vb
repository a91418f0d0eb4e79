' Sends an order to kitchen output and handles the ticket-screen buttons that act on the current
' order. SendKitchenOut gets a kitchen id for this terminal, a close count and the next KDS ticket
' suffix. It then feeds the optional KDS stations and expediter printer, builds one receipt string
' per configured printer slot, and hands them with the order type's printer names to Printers. The
' send-all handler confirms, calls SendKitchen and refreshes the kitchen views. The edit and
' pick-up handlers take the ticket number from the clicked button's Tag. All of it reads and
' writes form-level state such as orderID, method, tableID, ticketID and SQL.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Net.Sockets
Imports GalleTia
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '***SHARED GLOBALS***
    '********************

    Private Sub SendKitchenOut(ByVal orderID As Integer, ByVal classify As String)
        ' The ten printer locals are named for dine-in but receive whichever order type's printer
        ' names the Select Case on method picks further down. Receipt has indexes 0 to 9, and the
        ' slot Select Case has ten branches, so numPrinters is expected to be at most 10.
        Dim printer1_dinein, printer2_dinein, printer3_dinein, printer4_dinein, printer5_dinein, printer6_dinein, printer7_dinein, printer8_dinein, printer9_dinein, printer10_dinein As String
        Dim Receipt(9) As String
        Dim i, kitchen_id, ticketNum As Integer
        Dim sent As String, closeNum As Integer

        ' An "Auto" classification is turned into an empty string before it reaches the receipt
        ' builders, so automatic sends carry no classification.
        If classify = "Auto" Then classify = ""

        ' A new row is inserted for this terminal, and MAX(kitchen_id) for the same terminal then
        ' reads it back. The two statements must run in this order. The resulting id ties the
        ' expediter print and the kitchen print job together. Quotes in the terminal value are
        ' doubled to keep the SQL literal intact.
        SQL = "INSERT INTO orders_kitchen_id (terminal) VALUES ('" & Replace(CStr(terminal), "'", "''") & "')"
        Query.NonQuery(SQL)

        SQL = "SELECT MAX(kitchen_id) AS kitchen_id FROM orders_kitchen_id WHERE terminal = '" & Replace(CStr(terminal), "'", "''") & "'"
        kitchen_id = Query.SelectInteger(SQL, 0)

        ' closeNum counts this order's pending rows whose printed flag is W or X. The count is
        ' passed to every receipt builder below.
        SQL = "SELECT COUNT(*) FROM pending_order WHERE (printed = 'W' OR printed = 'X') AND id = " & orderID
        closeNum = Query.SelectInteger(SQL, 0)

        ' The next KDS suffix is one above the highest stored for the order. For example, if
        ' order_suffix 2 already exists, this send uses 3.
        SQL = "SELECT MAX(order_suffix) FROM orders_kds_items WHERE order_id = '" & orderID & "'"
        ticketNum = Query.SelectInteger(SQL, 0)
        ticketNum = ticketNum + 1

        'KDS
        If Query.GetSetting("kds_system", "settings_pos", False, "") = "Y" And My.Settings.kds Then
            ' This block runs only when the shared kds_system setting is "Y" and this machine's
            ' kds setting is on. Table orders ("L") look up the table number from tableID; every
            ' other method sends an empty table string. In both branches the expo view is fed
            ' first when kds_expo is nonzero, and then stations 1 to 6.
            If method = "L" Then
                SQL = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
                Dim strTable As String = Query.SelectString(SQL, 0)

                If Query.GetSettingNum("kds_expo", "settings_pos") <> 0 Then
                    Order.SendKDSExpo(orderID, method, strTable, ticketNum, True)
                End If

                ' Six KDS stations are addressed in every case, independent of numPrinters, and
                ' each gets the same ticket suffix.
                For i = 1 To 6
                    Order.SendKDS(orderID, method, i, strTable, ticketNum, True)
                Next
            Else
                If Query.GetSettingNum("kds_expo", "settings_pos") <> 0 Then
                    Order.SendKDSExpo(orderID, method, "", ticketNum, True)
                End If

                For i = 1 To 6
                    Order.SendKDS(orderID, method, i, "", ticketNum, True)
                Next
            End If
        End If

        ' The expediter copy is printed here only when an expo printer name is configured and
        ' expo_immediate is "Y".
        If Query.GetSetting("printer_expo", "settings_pos", False, "") <> "" And Query.GetSetting("expo_immediate", "settings_pos", False, "") = "Y" Then
            sent = Order.CreateKitchenReceiptExpo(Query.GetSetting("restName", "settings_pos", False, ""), chars, orderID, method, "Expediter", userID, My.Settings.terminal, kitchen_id, closeNum, editInvoiceID, tableID, False, "", "")
            Dim strExpo As String = Query.GetSetting("printer_expo", "settings_pos", False, "")
            Dim EscChar As FixedLengthString = New FixedLengthString(1)
            EscChar.Value = ChrW(27)
            ' An empty expediter receipt means nothing is printed, and no sequence number is used
            ' up.
            If sent <> "" Then
                ' Sequence numbers are kept per printer name. The highest is read, one is added
                ' and a new row is stored. For example, if the printer's last seq_num is 41, this
                ' ticket is numbered 42.
                SQL = "SELECT MAX(seq_num) FROM orders_kitchen_sequence WHERE printer_name = '" & Replace(strExpo, "'", "''") & "'"
                Dim seq_num As Integer = Query.SelectInteger(SQL, 0)
                seq_num += 1
                SQL = "INSERT INTO orders_kitchen_sequence (printer_name, seq_num) VALUES ('" & Replace(strExpo, "'", "''") & "'," & seq_num & ")"
                Query.NonQuery(SQL)

                ' The sequence line is put in front of the receipt body, led by escape-prefixed
                ' control codes, so the ticket starts with, for example, " #42" followed by a line
                ' break.
                sent = EscChar.Value & "|cA" & EscChar.Value & "|bC" & EscChar.Value & "|4C #" & seq_num & vbCrLf & sent

                ' The print is tagged with kitchen_id so it matches the kitchen job sent later for
                ' this send.
                Printers.Print(Query.GetSetting("printer_expo", "settings_pos", False, ""), sent, My.Settings.terminal, "", "N", kitchen_id)
            End If
        End If

        ' Slot i fills Receipt(i) from the settings numbered i + 1. For example, i = 0 reads
        ' station1, seatNum1 and win_drivers_1, and passes printer number 1 to the builder.
        For i = 0 To My.Settings.numPrinters - 1
            Dim station, seatNum, win_drives_key As String
            ' win_drives_key starts as "N", but each Case below replaces it with the stored
            ' setting.
            win_drives_key = "N"

            Select Case i + 1
                Case 1
                    station = Query.GetSetting("station1", "settings_pos", False, "")
                    seatNum = Query.GetSetting("seatNum1", "settings_pos", False, "")
                    win_drives_key = Query.GetSetting("win_drivers_1", "settings_pos", False, "")
                Case 2
                    station = Query.GetSetting("station2", "settings_pos", False, "")
                    seatNum = Query.GetSetting("seatNum2", "settings_pos", False, "")
                    win_drives_key = Query.GetSetting("win_drivers_2", "settings_pos", False, "")
                Case 3
                    station = Query.GetSetting("station3", "settings_pos", False, "")
                    seatNum = Query.GetSetting("seatNum3", "settings_pos", False, "")
                    win_drives_key = Query.GetSetting("win_drivers_3", "settings_pos", False, "")
                Case 4
                    station = Query.GetSetting("station4", "settings_pos", False, "")
                    seatNum = Query.GetSetting("seatNum4", "settings_pos", False, "")
                    win_drives_key = Query.GetSetting("win_drivers_4", "settings_pos", False, "")
                Case 5
                    station = Query.GetSetting("station5", "settings_pos", False, "")
                    seatNum = Query.GetSetting("seatNum5", "settings_pos", False, "")
                    win_drives_key = Query.GetSetting("win_drivers_5", "settings_pos", False, "")
                Case 6
                    station = Query.GetSetting("station6", "settings_pos", False, "")
                    seatNum = Query.GetSetting("seatNum6", "settings_pos", False, "")
                    win_drives_key = Query.GetSetting("win_drivers_6", "settings_pos", False, "")
                Case 7
                    station = Query.GetSetting("station7", "settings_pos", False, "")
                    seatNum = Query.GetSetting("seatNum7", "settings_pos", False, "")
                    win_drives_key = Query.GetSetting("win_drivers_7", "settings_pos", False, "")
                Case 8
                    station = Query.GetSetting("station8", "settings_pos", False, "")
                    seatNum = Query.GetSetting("seatNum8", "settings_pos", False, "")
                    win_drives_key = Query.GetSetting("win_drivers_8", "settings_pos", False, "")
                Case 9
                    station = Query.GetSetting("station9", "settings_pos", False, "")
                    seatNum = Query.GetSetting("seatNum9", "settings_pos", False, "")
                    win_drives_key = Query.GetSetting("win_drivers_9", "settings_pos", False, "")
                Case 10
                    station = Query.GetSetting("station10", "settings_pos", False, "")
                    seatNum = Query.GetSetting("seatNum10", "settings_pos", False, "")
                    win_drives_key = Query.GetSetting("win_drivers_10", "settings_pos", False, "")
            End Select

            ' The builder is chosen in this order. A seatNum of "Y" splits the ticket by seat. A
            ' win_drivers value of "Y" then picks the Windows-driver variant. Otherwise a
            ' kitchen_group of "Y" groups items by quantity, and anything else gets the plain
            ' receipt.
            If seatNum = "Y" Then
                If win_drives_key = "Y" Then
                    ' The Windows-driver builders take no restaurant name or chars. They get 0
                    ' where the others get editInvoiceID, and False where the others pass True.
                    Receipt(i) = Order.CreateKitchenReceiptWindowsBySeat(orderID, method, i + 1, station, userID, My.Settings.terminal, kitchen_id, closeNum, 0, tableID, False, "")
                Else
                    Receipt(i) = Order.CreateKitchenReceiptBySeat(Query.GetSetting("restName", "settings_pos", False, ""), chars, orderID, method, i + 1, station, userID, My.Settings.terminal, kitchen_id, closeNum, editInvoiceID, tableID, True, classify, "N")
                End If
            Else
                If win_drives_key = "Y" Then
                    Receipt(i) = Order.CreateKitchenReceiptWindows(orderID, method, i + 1, station, userID, My.Settings.terminal, kitchen_id, closeNum, 0, tableID, False, "")
                Else
                    If Query.GetSetting("kitchen_group", "settings_pos", False, "") = "Y" Then
                        Receipt(i) = Order.CreateKitchenReceiptByQty(Query.GetSetting("restName", "settings_pos", False, ""), chars, orderID, method, i + 1, station, userID, My.Settings.terminal, kitchen_id, closeNum, editInvoiceID, tableID, True, classify)
                    Else
                        Receipt(i) = Order.CreateKitchenReceipt(Query.GetSetting("restName", "settings_pos", False, ""), chars, orderID, method, i + 1, station, userID, My.Settings.terminal, kitchen_id, closeNum, editInvoiceID, tableID, True, classify, "")
                    End If
                End If
            End If
        Next

        ' method picks the set of per-printer names. If method matches none of these eight codes,
        ' all ten names stay Nothing.
        Select Case method
            Case "D"
                printer1_dinein = My.Settings.printer1_dinein
                printer2_dinein = My.Settings.printer2_dinein
                printer3_dinein = My.Settings.printer3_dinein
                printer4_dinein = My.Settings.printer4_dinein
                printer5_dinein = My.Settings.printer5_dinein
                printer6_dinein = My.Settings.printer6_dinein
                printer7_dinein = My.Settings.printer7_dinein
                printer8_dinein = My.Settings.printer8_dinein
                printer9_dinein = My.Settings.printer9_dinein
                printer10_dinein = My.Settings.printer10_dinein
            Case "T"
                printer1_dinein = My.Settings.printer1_takeout
                printer2_dinein = My.Settings.printer2_takeout
                printer3_dinein = My.Settings.printer3_takeout
                printer4_dinein = My.Settings.printer4_takeout
                printer5_dinein = My.Settings.printer5_takeout
                printer6_dinein = My.Settings.printer6_takeout
                printer7_dinein = My.Settings.printer7_takeout
                printer8_dinein = My.Settings.printer8_takeout
                printer9_dinein = My.Settings.printer9_takeout
                printer10_dinein = My.Settings.printer10_takeout
            Case "V"
                printer1_dinein = My.Settings.printer1_delivery
                printer2_dinein = My.Settings.printer2_delivery
                printer3_dinein = My.Settings.printer3_delivery
                printer4_dinein = My.Settings.printer4_delivery
                printer5_dinein = My.Settings.printer5_delivery
                printer6_dinein = My.Settings.printer6_delivery
                printer7_dinein = My.Settings.printer7_delivery
                printer8_dinein = My.Settings.printer8_delivery
                printer9_dinein = My.Settings.printer9_delivery
                printer10_dinein = My.Settings.printer10_delivery
            Case "L"
                printer1_dinein = My.Settings.printer1_table
                printer2_dinein = My.Settings.printer2_table
                printer3_dinein = My.Settings.printer3_table
                printer4_dinein = My.Settings.printer4_table
                printer5_dinein = My.Settings.printer5_table
                printer6_dinein = My.Settings.printer6_table
                printer7_dinein = My.Settings.printer7_table
                printer8_dinein = My.Settings.printer8_table
                printer9_dinein = My.Settings.printer9_table
                printer10_dinein = My.Settings.printer10_table
            Case "B"
                printer1_dinein = My.Settings.printer1_bar
                printer2_dinein = My.Settings.printer2_bar
                printer3_dinein = My.Settings.printer3_bar
                printer4_dinein = My.Settings.printer4_bar
                printer5_dinein = My.Settings.printer5_bar
                printer6_dinein = My.Settings.printer6_bar
                printer7_dinein = My.Settings.printer7_bar
                printer8_dinein = My.Settings.printer8_bar
                printer9_dinein = My.Settings.printer9_bar
                printer10_dinein = My.Settings.printer10_bar
            Case "F"
                printer1_dinein = My.Settings.printer1_forhere
                printer2_dinein = My.Settings.printer2_forhere
                printer3_dinein = My.Settings.printer3_forhere
                printer4_dinein = My.Settings.printer4_forhere
                printer5_dinein = My.Settings.printer5_forhere
                printer6_dinein = My.Settings.printer6_forhere
                printer7_dinein = My.Settings.printer7_forhere
                printer8_dinein = My.Settings.printer8_forhere
                printer9_dinein = My.Settings.printer9_forhere
                printer10_dinein = My.Settings.printer10_forhere
            Case "G"
                printer1_dinein = My.Settings.printer1_togo
                printer2_dinein = My.Settings.printer2_togo
                printer3_dinein = My.Settings.printer3_togo
                printer4_dinein = My.Settings.printer4_togo
                printer5_dinein = My.Settings.printer5_togo
                printer6_dinein = My.Settings.printer6_togo
                printer7_dinein = My.Settings.printer7_togo
                printer8_dinein = My.Settings.printer8_togo
                printer9_dinein = My.Settings.printer9_togo
                printer10_dinein = My.Settings.printer10_togo
            Case "U"
                printer1_dinein = My.Settings.printer1_drivethru
                printer2_dinein = My.Settings.printer2_drivethru
                printer3_dinein = My.Settings.printer3_drivethru
                printer4_dinein = My.Settings.printer4_drivethru
                printer5_dinein = My.Settings.printer5_drivethru
                printer6_dinein = My.Settings.printer6_drivethru
                printer7_dinein = My.Settings.printer7_drivethru
                printer8_dinein = My.Settings.printer8_drivethru
                printer9_dinein = My.Settings.printer9_drivethru
                printer10_dinein = My.Settings.printer10_drivethru
        End Select

        ' PrintKitchen receives only the count and the printer names, so Receipt has to be placed
        ' in Printers._Receipt before that call.
        Printers._Receipt = Receipt
        Printers.PrintKitchen(My.Settings.numPrinters, printer1_dinein, printer2_dinein, printer3_dinein, printer4_dinein, printer5_dinein, printer6_dinein, printer7_dinein, printer8_dinein, printer9_dinein, printer10_dinein, My.Settings.terminal, kitchen_id, 0)
    End Sub

    ''' <summary>
    ''' Any answer other than Yes leaves without sending. The Finally block disposes the dialog on
    ''' both paths.
    ''' </summary>
    Private Sub Button262_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKitchenAll.Click
        Dim frmConfirm As New frmConfirm("Are you sure you want to send all items to the kitchen?", False, "", "")
        Try
            If frmConfirm.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        Finally
            frmConfirm.Dispose()
        End Try

        ' The kitchen item and kitchen-out views are refreshed before the confirmation message.
        ' The kitchen panel is hidden only after the message is dismissed.
        SendKitchen(orderID, "")
        ShowKitchenItems(orderID)
        ShowKitchenOut(orderID)

        Dim frmDiag As New frmDialog("All items sent to kitchen.")
        Try
            frmDiag.ShowDialog()
        Finally
            frmDiag.Dispose()
        End Try

        pnlKitchen.Visible = False
    End Sub

    ''' <summary>
    ''' Save and checkout buttons are shown for every order type except table orders ("L").
    ''' </summary>
    Private Sub ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs)
        If method <> "L" Then
            btnSaveOrder.Visible = True
            btnCheckout.Visible = True
        End If

        ' editOrder becomes True only when the order has a row in orders_pending; otherwise it
        ' keeps its earlier value.
        SQL = "SELECT null FROM orders_pending WHERE id = " & orderID
        If Query.NumRows(SQL) <> 0 Then editOrder = True

        ' The category page is reset to 1 so PopulateCategory starts from the first category.
        catNum = 1


        PopulateCategory()
        ' sender must be a Button, and its Tag carries the ticket number that the displays and
        ' ShowItems rely on.
        ticketID = CType(sender, Button).Tag
        btnTIcket.Text = ticketID
        btnTicketShow.Text = "Ticket #" & ticketID

        ShowItems(dgvCart, orderID, False, False)

        ' The view switches from the ticket list to the order entry panel, with the cart panel
        ' reset.
        pnlOrder.Visible = True
        btnCurrentOrder.Visible = False
        pnlCart.Visible = True

        pnlCartReset()
        pnlTickets.Visible = False
    End Sub

    Private Sub ClickPick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' ticketID is set and Cart.UpdateTickets runs before the confirmation, so both take effect
        ' even if the user declines.
        ticketID = CType(sender, Button).Tag
        Cart.UpdateTickets(orderID)

        Dim frmConfirm As New frmConfirm("Mark this ticket as picked up?", False, "", "")
        Try
            If frmConfirm.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        Finally
            frmConfirm.Dispose()
        End Try

        ' Delivery orders ("V" or "VP") mark the ticket, credit the driver and close the order
        ' once every ticket is picked up. Other methods only mark the ticket and the order.
        If method = "V" Or method = "VP" Then
            'Update order tickets
            SQL = "UPDATE orders_tickets SET picked_up = 'Y' WHERE ticket = " & ticketID & " AND order_id = " & orderID
            Query.NonQuery(SQL)
            'Credit driver
            SQL = "SELECT grand_total, invoice_id FROM orders WHERE order_id = " & orderID & " AND ticket = " & ticketID
            ' The same query is run twice. Column 0 is read as the grand total and column 1 as the
            ' invoice id, and both go to AddEmployeeTill for driverID.
            Till.AddEmployeeTill(My.Settings.terminal, driverID, 0, Query.SelectDecimal(SQL, 0), 0, 0, 0, 0, Query.SelectInteger(SQL, 1), 0, 0)

            ' When no ticket of the order is still 'N', the pending order is marked picked up with
            ' status 'C' and the delivery list is shown. Otherwise the ticket list is rebuilt.
            SQL = "SELECT null FROM orders_tickets WHERE picked_up = 'N' AND order_id = " & orderID
            If Query.NumRows(SQL) = 0 Then
                SQL = "UPDATE orders_pending SET picked_up = 'Y', status = 'C' WHERE id = " & orderID
                Query.NonQuery(SQL)

                PopulateDelivery()
                pnlDelivery.Visible = True
                pnlTickets.Visible = False
            Else
                PopulateTickets()
            End If
        Else
            'Update order tickets
            SQL = "UPDATE orders_tickets SET picked_up = 'Y' WHERE ticket = " & ticketID & " AND order_id = " & orderID
            ' Non-delivery pick-ups mark only the ticket here. No driver is credited.
            Query.NonQuery(SQL)

            SQL = "SELECT null FROM orders_tickets WHERE picked_up = 'N' AND order_id = " & orderID
            ' Once every ticket is picked up, the pending order gets picked_up = 'Y' without a
            ' status change and the take-out pending panel returns. Otherwise the ticket list is
            ' refreshed.
            If Query.NumRows(SQL) = 0 Then
                SQL = "UPDATE orders_pending SET picked_up = 'Y' WHERE id = " & orderID
                Query.NonQuery(SQL)

                PopulateTakeout()
                pnlTakeoutPending.Visible = True
                pnlTickets.Visible = False
            Else
                PopulateTickets()
            End If
        End If
    End Sub
End Class
