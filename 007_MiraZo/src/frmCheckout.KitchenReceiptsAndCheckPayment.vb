' Sends an order to the kitchen, prints customer receipts, and handles keypad entry and check
' payments on the checkout form. SendKitchen pushes the order to KDS screens when they are enabled
' and reserves a kitchen batch id for this terminal. It can also print an expediter ticket, then
' builds one kitchen receipt per configured station into receiptK and hands the array, with the
' printer names for the order method, to Printers.PrintKitchen. The keypad handlers build the
' amount in txtInput. The check handler reads that amount, lowers the form's shared balance and
' then calls CheckBalance. Both receipt methods print the form's receiptR text to the station
' printer.
Imports MELRATRA

Imports System.Drawing.Printing
Imports System

Partial Public Class frmCheckout
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works on the form's orderID, tableID and formMain._Method. invoiceID is only a label, passed
    ''' to the KDS and receipt builders. Each call adds one orders_kitchen_id row, may add one
    ''' expediter sequence row, and ends by setting sched_print on the order.
    ''' </summary>
    Sub SendKitchen(ByVal invoiceID As String)

        Dim nSeq As Integer

        Dim kitchenID As Integer

        ' Each send to the KDS gets a new round number: the highest suffix already stored for this
        ' order plus one. For example, if earlier sends stored suffixes 1 and 2, this send uses 3.
        ' All KDS calls below share this value.
        SQL = "SELECT MAX(order_suffix) FROM orders_kds_items WHERE order_id = '" & orderID & "'"
        Dim order_suffix As Integer = mQuery.SelectInteger(SQL, 0)
        order_suffix += 1

        '++ Balanced Order Number 2.0 ++ feature ==================================================================
        If Query.GetSetting("kds_system", "settings_pos", False, "") = "Y" And My.Settings.kds Then

            ' Table orders ("L", the same code that selects the printerN_table settings below)
            ' label KDS tickets with the table number looked up from tableID. Other methods use
            ' invoiceID as the label and send an empty label to the expo screen.
            If formMain._Method = "L" Then

                Dim table_number As String
                SQL = "SELECT table_number FROM tables_info WHERE table_id = '" & tableID & "'"
                table_number = Query.SelectString(SQL, 0)

                ' The expo screen is sent to only when kds_expo is nonzero, and before the station
                ' screens.
                If Query.GetSettingNum("kds_expo", "settings_pos") <> 0 Then
                    Order.SendKDSExpo(orderID, formMain._Method, table_number, order_suffix, False)
                End If

                ' KDS stations are numbered 1 through 6, and every station gets the same label and
                ' suffix, so all screens show this round the same way.
                For nSeq = 1 To 6
                    Order.SendKDS(orderID, formMain._Method, nSeq, table_number, order_suffix, False)
                Next

            Else

                If Query.GetSettingNum("kds_expo", "settings_pos") <> 0 Then
                    Order.SendKDSExpo(orderID, formMain._Method, "", order_suffix, False)
                End If

                For nSeq = 1 To 6
                    Order.SendKDS(orderID, formMain._Method, nSeq, invoiceID, order_suffix, False)
                Next
            End If

        End If
        '++ eof Order Number feature ++==================================================================

        Dim i As Integer = 1

        Dim printer1 As String
        Dim printer2 As String
        Dim printer3 As String
        Dim printer4 As String
        Dim printer5 As String
        Dim printer6 As String
        Dim printer7 As String
        Dim printer8 As String
        Dim printer9 As String
        Dim printer10 As String

        'get kitchen id
        SQL = "INSERT INTO orders_kitchen_id (terminal) VALUES ('" & Replace(My.Settings.terminal, "'", "''") & "')"
        ' Inserting a row and then reading the highest kitchen_id for the terminal reserves a new
        ' batch id for this send. The read depends on ids increasing with each insert. The id goes
        ' to every receipt builder and print call below, so all output from one send carries the
        ' same id.
        Query.NonQuery(SQL)
        SQL = "SELECT MAX(kitchen_id) AS kitchen_id FROM orders_kitchen_id WHERE terminal = '" & Replace(terminal, "'", "''") & "'"
        kitchenID = Query.SelectInteger(SQL, 0)

        Dim countParts As Integer
        ' Counts the order's lines routed to printer 1, 2 or 3 whose printed flag is N, E, W or X.
        ' The count is passed to every receipt builder.
        SQL = "SELECT COUNT(*) FROM pending_order WHERE (printer1 != 0 OR printer2 != 0 OR printer3 != 0) AND (printed = 'N' OR printed = 'E' OR printed = 'W' OR printed = 'X') AND id = " & orderID
        countParts = Query.SelectInteger(SQL, 0)

        'finally, go through each kitchen items and create kitchen receipt
        Dim printerExpo As String
        Dim nextSeq As Integer
        Dim station As String

        Dim esc As Char


        'handle expediter
        If Query.GetSetting("printer_expo", "settings_pos", False, "") <> "" And Query.GetSetting("expo_immediate", "settings_pos", False, "") = "Y" Then
            ' The expediter ticket is printed here only when an expo printer is named and
            ' expo_immediate is "Y". An empty result prints nothing and uses no sequence number.
            Dim sOutput As String = Order.CreateKitchenReceiptExpo(Query.GetSetting("restName", "settings_pos", False, ""), chars, orderID, formMain._Method, "Expediter", formMain._UserID, My.Settings.terminal, kitchenID, countParts, invoiceID, 0, False, "", "")
            Dim printer As String = Query.GetSetting("printer_expo", "settings_pos", False, "")
            esc = Chr(27)

            If sOutput <> "" Then
                ' Each printer has its own ticket number: the highest seq_num stored for it plus
                ' one, saved straight away so the next ticket goes on from it. For example, if the
                ' last stored number is 41, this ticket is headed #42.
                SQL = "SELECT MAX(seq_num) FROM orders_kitchen_sequence WHERE printer_name = '" & Replace(printer, "'", "''") & "'"
                nextSeq = Query.SelectInteger(SQL, 0)
                nextSeq += 1
                SQL = "INSERT INTO orders_kitchen_sequence (printer_name, seq_num) VALUES ('" & Replace(printer, "'", "''") & "'," & nextSeq & ")"
                Query.NonQuery(SQL)
                ' A line of ESC-prefixed printer codes followed by "#" and the sequence number is
                ' put ahead of the receipt text.
                sOutput = esc & "|cA" & esc & "|bC" & esc & "|4C #" & nextSeq & vbCrLf & _
                    sOutput
                Printers.Print(Query.GetSetting("printer_expo", "settings_pos", False, ""), sOutput, My.Settings.terminal, "", "N", kitchenID)
            End If

        End If

        ' Fills receiptK(0) through receiptK(numPrinters - 1), and slot i holds station i + 1.
        ' Only stations 1 to 10 have settings cases.
        For i = 0 To My.Settings.numPrinters - 1
            nextSeq = i + 1
            ' Only a win_drivers_n value of exactly "Y" selects the Windows-driver builder. Any
            ' other value, including this default, uses the text builder, which also gets restName
            ' and chars.
            station = "N"
            Select Case nextSeq
                Case 1
                    printerExpo = Query.GetSetting("station1", "settings_pos", False, "")
                    station = Query.GetSetting("win_drivers_1", "settings_pos", False, "")
                Case 2
                    printerExpo = Query.GetSetting("station2", "settings_pos", False, "")
                    station = Query.GetSetting("win_drivers_2", "settings_pos", False, "")
                Case 3
                    printerExpo = Query.GetSetting("station3", "settings_pos", False, "")
                    station = Query.GetSetting("win_drivers_3", "settings_pos", False, "")
                Case 4
                    printerExpo = Query.GetSetting("station4", "settings_pos", False, "")
                    station = Query.GetSetting("win_drivers_4", "settings_pos", False, "")
                Case 5
                    printerExpo = Query.GetSetting("station5", "settings_pos", False, "")
                    station = Query.GetSetting("win_drivers_5", "settings_pos", False, "")
                Case 6
                    printerExpo = Query.GetSetting("station6", "settings_pos", False, "")
                    station = Query.GetSetting("win_drivers_6", "settings_pos", False, "")
                Case 7
                    printerExpo = Query.GetSetting("station7", "settings_pos", False, "")
                    station = Query.GetSetting("win_drivers_7", "settings_pos", False, "")
                Case 8
                    printerExpo = Query.GetSetting("station8", "settings_pos", False, "")
                    station = Query.GetSetting("win_drivers_8", "settings_pos", False, "")
                Case 9
                    printerExpo = Query.GetSetting("station9", "settings_pos", False, "")
                    station = Query.GetSetting("win_drivers_9", "settings_pos", False, "")
                Case 10
                    printerExpo = Query.GetSetting("station10", "settings_pos", False, "")
                    station = Query.GetSetting("win_drivers_10", "settings_pos", False, "")
            End Select

            If station = "Y" Then
                receiptK(i) = Order.CreateKitchenReceiptWindows(orderID, formMain._Method, i + 1, printerExpo, formMain._UserID, My.Settings.terminal, kitchenID, countParts, invoiceID, 0, False, "")
            Else
                receiptK(i) = Order.CreateKitchenReceipt(Query.GetSetting("restName", "settings_pos", False, ""), chars, orderID, formMain._Method, nextSeq, printerExpo, formMain._UserID, My.Settings.terminal, kitchenID, countParts, invoiceID, 0, False, "", "")
            End If

        Next

        ' The method code chooses which group of application settings gives the ten printer names;
        ' for example, "T" reads printerN_takeout. A code that matches no case leaves all ten
        ' names unassigned.
        Select Case formMain._Method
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

        ' The receipts reach Printers through _Receipt, because the PrintKitchen call itself
        ' carries only the count, the names, the terminal and the kitchen id. So this assignment
        ' has to come first.
        Printers._Receipt = receiptK

        Printers.PrintKitchen(My.Settings.numPrinters, _
                printer1, printer2, _
                printer3, printer4, printer5, printer6, _
                printer7, printer8, printer9, printer10, _
                My.Settings.terminal, kitchenID, 0)

        ' Runs only after the kitchen output has been handed off, marking the order as scheduled
        ' for printing.
        SQL = "UPDATE orders_pending SET sched_print = 'Y' WHERE id = " & orderID
        Query.NonQuery(SQL)

    End Sub

    ''' <summary>
    ''' When prompt_receipt is "Y", the receipt prints only if the user answers Yes and
    ''' station_printer is not empty. When it is not "Y", the receipt prints straight away and that
    ''' empty check is not made.
    ''' </summary>
    Private Sub PrintCustomerReceipt()

        If Query.GetSetting("prompt_receipt", "settings_pos", False, "") = "Y" Then


            Dim frm As frmConfirm
            frm = New frmConfirm("Print Customer Receipt?", False, "", "")

            ' Finally disposes of the dialog even if ShowDialog or Print throws.
            Try
                If frm.ShowDialog() = DialogResult.Yes Then
                    If My.Settings.station_printer <> "" Then
                        Printers.Print(My.Settings.station_printer, receiptR, My.Settings.terminal, "", "Y", 0)
                    End If
                End If
            Finally
                frm.Dispose()
            End Try
        Else
            Printers.Print(My.Settings.station_printer, receiptR, My.Settings.terminal, "", "Y", 0)
        End If

    End Sub

    ''' <summary>
    ''' Prints only when prompt_receipt is "Y" and the user confirms; with prompting off, this
    ''' method prints nothing. The order's lookup_id is padded on the left with zeros to six units
    ''' of DATALENGTH. For example, single-byte text "42" becomes "000042" and is passed to Print
    ''' with the receipt.
    ''' </summary>
    Private Sub PrintTakeoutReceipt()
        If Query.GetSetting("prompt_receipt", "settings_pos", False, "") = "Y" Then
            Dim frm As frmConfirm
            frm = New frmConfirm("Print Customer Receipt?", False, "", "")
            Try
                If frm.ShowDialog() = DialogResult.Yes Then
                    Dim sOutput As String
                    SQL = "SELECT REPLICATE('0', 6 - DATALENGTH(lookup_id)) + lookup_id FROM orders_lookup WHERE order_id = '" & orderID & "'"
                    ' A non-empty string returned by Print is shown to the user in a message box.
                    sOutput = Printers.Print(My.Settings.station_printer, receiptR, My.Settings.terminal, Query.SelectString(SQL, 0), "Y", 0)
                    If sOutput <> "" Then
                        MessageBox.Show(sOutput)
                    End If
                End If
            Finally
                frm.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Each digit key adds one character to txtInput, which holds the tender amount as text until
    ''' the check handler parses it.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text += "1"
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text += "2"
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text += "3"
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text += "0"
    End Sub

    ''' <summary>
    ''' Clears the amount being entered.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text = ""
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text += "7"
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text += "8"
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text += "9"
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text += "6"
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text += "5"
    End Sub

    ''' <summary>
    ''' A decimal point is added only once, and a point typed first becomes "0.". For example,
    ''' pressing ".", "5" gives "0.5".
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If InStr(txtInput.Text, ".") = 0 Then
            If txtInput.Text = "" Then txtInput.Text = "0"
            txtInput.Text += "."
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text += "4"
    End Sub

    ''' <summary>
    ''' Preset amounts replace the entry instead of adding to it.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text = "5.00"
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text = "10.00"
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtInput.Text = "20.00"
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Puts in the exact balance with two decimals and no digit grouping, so CDbl and CDec can
        ' parse it later. For example, a balance of 1234.5 becomes "1234.50".
        txtInput.Text = FormatNumber(balance, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)
    End Sub

    ''' <summary>
    ''' Steps in order: optional manager password, optional quick fill with the balance, optional
    ''' confirm, over-amount limits, and then the totals are applied. Any cancel or rejection exits
    ''' before balance changes.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click

        ' When check_manager is "Y", anything other than OK from the password dialog stops the
        ' payment.
        If Query.GetSetting("check_manager", "settings_pos", False, "") = "Y" Then
            Dim frmPass As New frmPassword("Pay with check?", 0, "checkout", "pay_check", True, "")
            frmPass.formLogin = formMain.formLogin
            frmPass.formMain = formMain
            Try
                If Not frmPass.ShowDialog() = DialogResult.OK Then
                    Exit Sub
                End If
            Finally
                frmPass.Dispose()
            End Try
        End If

        ' With quick_check on, an empty entry is filled with the full balance. A separate
        ' quick_check_cfm confirm can then cancel it.
        If txtInput.Text = "" And mQuery.GetSetting("quick_check", "settings_pos", False, "") = "Y" Then
            txtInput.Text = CStr(balance)
            If mQuery.GetSetting("quick_check_cfm", "settings_pos", False, "") = "Y" Then
                Dim frmQuick As New frmPayConfirm(CDec(txtInput.Text), "Check")
                Try
                    If Not frmQuick.ShowDialog() = DialogResult.Yes Then
                        Exit Sub
                    End If
                Finally
                    frmQuick.Dispose()
                End Try
            End If
        End If

        ' This confirm can run after the quick confirm, so both payment dialogs may appear for a
        ' single tap.
        If Query.GetSetting("payment_confirm", "settings_pos", False, "") = "Y" And txtInput.Text <> "" Then
            Dim frmPay As New frmPayConfirm(CDec(txtInput.Text), "Check")
            Try
                If Not frmPay.ShowDialog() = DialogResult.Yes Then
                    Exit Sub
                End If
            Finally
                frmPay.Dispose()
            End Try
        End If

        ' Hides the card approval and decline panels from any earlier attempt, and records the
        ' tender type as check.
        pnlApproved.Visible = False
        pnlDeclined.Visible = False
        tender = "check"

        If txtInput.Text <> "" And Len(txtInput.Text) > 0 Then

            ' With check_over_allow "N", any amount above the balance is refused and the entry
            ' cleared.
            If Query.GetSetting("check_over_allow", "settings_pos", False, "") = "N" Then
                If CDbl(txtInput.Text) > balance Then
                    Dim frmOverDue As New frmDialog("A check can not be written for more than the amount due.")
                    Try
                        frmOverDue.ShowDialog()
                    Finally
                        frmOverDue.Dispose()
                    End Try
                    txtInput.Text = ""
                    Exit Sub
                End If
            End If

            ' With check_over_allow "Y", the check may exceed the balance by up to check_over. For
            ' example, with a balance of 30 and check_over of 10, 40 is accepted and 40.01
            ' refused. Any other setting value applies neither limit.
            If Query.GetSetting("check_over_allow", "settings_pos", False, "") = "Y" Then
                If txtInput.Text > balance + Query.GetSettingNum("check_over", "settings_pos") Then
                    Dim frmOverLimit As New frmDialog("A check can not be written for more than the amount due plus " & Query.GetSettingNum("check_over", "settings_pos") & " dollars.")
                    Try
                        frmOverLimit.ShowDialog()
                    Finally
                        frmOverLimit.Dispose()
                    End Try
                    txtInput.Text = ""
                    Exit Sub
                End If
            End If

            ' Adds the amount to check_paid and paid and subtracts it from balance, so an allowed
            ' overpayment leaves a negative balance; for example, a balance of 25 paid with 30
            ' leaves -5. The label, item list and entry are refreshed before CheckBalance runs.
            check_paid += CDbl(txtInput.Text)
            paid += CDbl(txtInput.Text)
            balance -= CDbl(txtInput.Text)
            lblBalance.Text = String.Format("{0:c}", balance)
            ShowItems(orderID, prefix)
            txtInput.Text = ""
            CheckBalance()
        Else
            ' An empty entry with quick_check off only shows this prompt; no totals change.
            Dim frmEmpty As New frmDialog("Please enter an amount.")
            Try
                frmEmpty.ShowDialog()
            Finally
                frmEmpty.Dispose()
            End Try
        End If

    End Sub

End Class
