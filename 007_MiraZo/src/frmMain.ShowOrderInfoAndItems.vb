' Configures the order screen for the current order type held in the form's method field, then
' fills the item grid for an order. ShowOrderInfo reads shared form state (method, customerID,
' addressID, tableID, tabID, orderID) and POS settings to toggle buttons and panels, and builds
' the header and customer labels from database lookups. ShowItems, unless asked to refresh items
' only, first calls ShowOrderInfo, reloads the cart, rewrites percentage-based takeout or delivery
' fees and refreshes the totals. It then rebuilds the grid from cartItems and cartOptions, adding
' each item row followed by its option rows.
Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient
Imports System.Xml
Imports System.IO.StringReader

Imports System.IO.Ports
Imports DPFP
Imports DPFP.Capture
Imports DPFP.Processing
Imports Microsoft.SqlServer.Management.Smo

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Later blocks overwrite visibility set by earlier ones, so block order decides the result;
    ''' for method U with dt_simple "N", btnSaveOrder is hidden and then shown again only when
    ''' dual_drive_thru is set.
    ''' </summary>
    Public Sub ShowOrderInfo()

        ' Any customer ID below 4 clears the VIP card reference before the rest of the screen is
        ' set up.
        If customerID < 4 Then
            mVIPCard = Nothing
        End If

        If method = "L" Then
            btnManage.Visible = True
        ElseIf method = "B" Then
            btnBarSelectTable.Visible = True
        End If

        btnCurrentOrder.Visible = False
        btnLine.Visible = False

        ' Blank, F, G and U orders hide all seat and ticket controls; every other method shows
        ' them, and the seat panel then follows the seatMethod setting.
        If method.Trim = "" Or method = "F" Or method = "G" Or method = "U" Then
            btnShowSeat.Visible = False
            btnSeatMinus.Visible = False
            btnSeatPlus.Visible = False
            btnTicketMinus.Visible = False
            btnTicketPlus.Visible = False
            btnTicketShow.Visible = False
            pnlSeats.Visible = False

            If Query.GetSetting("kds_on_order", "settings_kds", False, "") = "Y" Then
                btnLine.Visible = True
                ' Single quotes in the terminal name are doubled so the string literal stays
                ' valid; the guest count shown is column 0 of the first result.
                SQL = "SELECT kds_guests FROM kds_guests WHERE terminal = '" & Replace(My.Settings.terminal, "'", "''") & "'"
                btnLine.Text = "In Line: " & Query.SelectInteger(SQL, 0)
            End If

        Else
            btnShowSeat.Visible = True
            btnSeatMinus.Visible = True
            btnSeatPlus.Visible = True
            btnTicketMinus.Visible = True
            btnTicketPlus.Visible = True
            btnTicketShow.Visible = True

            If My.Settings.seatMethod Then
                pnlSeats.Visible = True
            Else
                pnlSeats.Visible = False
            End If
        End If

        ' Runs after the seat and ticket buttons have their visibility for this method.
        UpdateSeatButtons()

        'bar open tab save check
        If method.Trim = "B" And Query.GetSetting("tab_start_save", "settings_pos", False, "") = "Y" Then
            Panel1.Visible = False
            btnSavePrint.Visible = True

            'check if tab has been saved before
            SQL = "SELECT saved FROM orders_tabs WHERE tab_id = " & tabID
            ' A saved value of "N" means the tab has not been saved, so the fast cash and credit
            ' buttons replace the customer group; any other value shows the customer group
            ' instead.
            If Query.SelectString(SQL, 0) = "N" Then
                'show cc cash option
                btnFastCash.Visible = True
                btnFastCredit.Visible = True
                grpCustomer.Visible = False
            Else
                'hide cc cash option
                btnFastCash.Visible = False
                btnFastCredit.Visible = False
                grpCustomer.Visible = True
            End If
        Else
            btnFastCash.Visible = False
            btnFastCredit.Visible = False
            grpCustomer.Visible = True
        End If

        'check quick service option if order is for here
        If method = "F" Then
            ' Each button's Tag is set to a color name before it is passed to applyButtonTheme.
            btnQSForHere.Tag = "btnColorGreen"
            btnQSToGo.Tag = "btnColorRed"
            frmLogin.applyButtonTheme(btnQSForHere)
            frmLogin.applyButtonTheme(btnQSToGo)
        End If

        'check quick service option if order is to go
        If method = "G" Then
            btnQSForHere.Tag = "btnColorRed"
            btnQSToGo.Tag = "btnColorGreen"
            frmLogin.applyButtonTheme(btnQSForHere)
            frmLogin.applyButtonTheme(btnQSToGo)
        End If

        'check if order is takeout or delivery
        If method = "T" Or method = "V" Or method = "D" Then
            btnSaveOrder.Visible = True
        End If

        'set schedule method
        With btnSchedule
            ' Reset on every call, so the schedule button always returns to orange and enabled.
            .Tag = "btnColorOrange"
            .Enabled = True
            frmLogin.applyButtonTheme(btnSchedule)
        End With

        'set scheduled order date
        If Not readyDate = "" Then
            lblReadyDate.Visible = True
            ' readyDate is read by position: characters 1-4 year, 5-6 month, 7-8 day, 9-10 hour,
            ' 11-12 minute, shown as MM/DD/YYYY HH:MM.
            lblReadyDate.Text = Mid(readyDate, 5, 2) & "/" & Mid(readyDate, 7, 2) & "/" & Mid(readyDate, 1, 4) & " " & Mid(readyDate, 9, 2) & ":" & Mid(readyDate, 11, 2)
        Else
            lblReadyDate.Visible = False
        End If

        'if order is for here or to go, show quick service options
        If method.Trim = "" Or method = "F" Or method = "G" Then
            btnSaveOrder.Visible = False
            btnNewOrder.Visible = True

            ' The quick service panel is only ever shown here for these methods; it is hidden in
            ' the branch for all other methods.
            If My.Settings.start_order = "N" Then
                pnlQS.Visible = True
            End If

            'get kitchen settings
            If Query.GetSetting("qs_cont", "settings_pos", False, "") = "Y" Then
                btnSendForHere.Visible = False
                btnContinue.Visible = True
                btnEnd.Visible = True
                btnSendDT.Visible = True
            End If

            If Query.GetSetting("qs_send", "settings_pos", False, "") = "Y" Then
                btnSendForHere.Visible = True
            End If
        Else
            pnlQS.Visible = False
            btnNewOrder.Visible = False
            btnSendForHere.Visible = False
        End If

        'only show save button for T,V,D
        If method = "T" Or method = "V" Or method = "D" Then
            btnSendForHere.Visible = False
            btnContinue.Visible = False
            btnEnd.Visible = False
            btnSendDT.Visible = False
        End If

        If method = "U" Then
            btnNewOrder.Visible = True

            'non simple drive thru
            If Query.GetSetting("dt_simple", "settings_pos", False, "") = "N" Then
                btnContinue.Visible = False
                btnEnd.Visible = False
                btnSendDT.Visible = False
                btnSendForHere.Visible = False
                btnSaveOrder.Visible = False

                If My.Settings.dual_drive_thru Then
                    btnSaveOrder.Visible = True
                End If
            End If
        End If

        ' Phone and address labels start hidden and are shown below only when a customer or
        ' address lookup runs.
        lblCustPhone.Visible = False
        lblAddress1.Visible = False
        lblAddress2.Visible = False
        lblCustomer.Visible = True

        If method = "L" Then
            ' The same query is read four times by column index; customerID and addressID are
            ' overwritten from the table record, which drives the customer and address blocks
            ' below.
            SQL = "SELECT table_number, numGuests, customer_id, address_id FROM tables_info WHERE table_id = " & tableID
            Dim tableNum As String = "Table: " & Query.SelectString(SQL, 0)
            Dim numberGuests As String = "Guests: " & Query.SelectInteger(SQL, 1)
            customerID = Query.SelectInteger(SQL, 2)
            addressID = Query.SelectInteger(SQL, 3)

            'save server of order
            SQL = "SELECT user_id FROM tables_users WHERE table_id = " & tableID
            ' The user_id query runs inline while building this one, so the table's server ID
            ' feeds straight into the employee name lookup; names are decrypted in SQL and joined
            ' with a space.
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & Query.SelectInteger(SQL, 0)
            Dim server As String = "Server: " & Query.SelectString(SQL, 0)

            lblOrderInfo.Text = tableNum & "   " & numberGuests & "   " & server

        ElseIf method = "B" Then
            'if tab start dialog was skipped, get guest amount and bartender from orderID, else get from tabID
            SQL = "SELECT numGuests, employee_id FROM orders_tabs WHERE order_id =" & orderID
            Dim guests As String
            Dim bartender As String
            ' With no orders_tabs row for this order, guests come from the numGuests field and the
            ' bartender is the logged-in userID; otherwise both come from columns 0 and 1 of the
            ' tab row.
            If Query.NumRows(SQL) = 0 Then
                guests = "Guests: " & numGuests
                SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & userID
                bartender = "Bartender: " & Query.SelectString(SQL, 0)
            Else
                guests = "Guests: " & Query.SelectInteger(SQL, 0)
                SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & Query.SelectInteger(SQL, 1)
                bartender = "Bartender: " & Query.SelectString(SQL, 0)
            End If

            lblOrderInfo.Text = "Bar Tab" & "   " & guests & "   " & bartender
        ElseIf method = "D" Then
            lblOrderInfo.Text = "Dine In Order"
        ElseIf method = "T" Then
            lblOrderInfo.Text = "Takeout Order"
        ElseIf method = "V" Then
            lblOrderInfo.Text = "Delivery Order"
        ElseIf method = "F" Then
            lblOrderInfo.Text = "For Here"
            lblMethod2.Text = "For Here"
        ElseIf method = "G" Then
            lblOrderInfo.Text = "To Go"
            lblMethod2.Text = "To Go"
        ElseIf method = "U" Then
            lblOrderInfo.Text = "Drive Thru"
        Else
            lblOrderInfo.Text = "Select"
            lblMethod2.Text = "Select"
        End If

        ' Customer IDs 0 and 1 show a placeholder; IDs 2 and 3 are still looked up even though the
        ' VIP card was cleared above.
        If customerID = 0 Or customerID = 1 Then
            'no cust info
            lblCustomer.Text = "No Customer Info"
            lblCustomer.Visible = True
        Else
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) FROM customers WHERE customer_id = " & customerID
            lblCustomer.Text = Query.SelectString(SQL, 0)
            lblCustPhone.Text = Query.SelectString(SQL, 1)
            lblCustPhone.Visible = True
        End If

        ' addressID is tested as a Boolean, so any nonzero ID loads the address and zero leaves
        ' both address labels hidden.
        If addressID Then
            SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) FROM customers_addresses WHERE address_id = " & addressID
            lblAddress1.Text = Query.SelectString(SQL, 0)
            lblAddress2.Text = Query.SelectString(SQL, 1)
            lblAddress1.Visible = True
            lblAddress2.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' dgvItems is the grid to fill; id is matched against the cart's id column as a quoted string;
    ''' updateItemsOnly skips the header, fee and total work; onlyList limits rows to the unique IDs
    ''' in UniqueIDList.
    ''' </summary>
    Public Sub ShowItems(ByRef dgvItems As DataGridView, ByVal id As Double, Optional _
                         ByVal updateItemsOnly As Boolean = False, Optional _
                         ByVal onlyList As Boolean = False)

        If Not updateItemsOnly Then
            ShowOrderInfo()

            EditItemPrint()

            ' The cart is loaded here so fee and total math sees current rows, and loaded again
            ' before the grid is built so the grid reflects any fee row rewritten below.
            Cart.LoadCart(cartItems, cartOptions, orderID)

            'update ext display
            If My.Settings.external_display Then
                formLogin.formDisplay.UpdateDisplay(orderID)
            End If

            If method = "T" Then
                'TAKEOUT
                If Query.GetSetting("takeoutFeeType", "settings_pos", False, "") = "P" Then
                    ' The percentage fee is (subtotal without fee + tax) times the setting; with
                    ' 20.00 + 1.60 and a setting of 0.1, the fee row (itemID 0) gets price 2.16.
                    Dim takeoutFee As Decimal = (Cart.GetSubTotalNoFee(orderID, cartItems, cartOptions, 1) + Cart.GetTaxTotal(orderID, cartItems, cartOptions, 1)) * Query.GetSettingNum("takeoutFee", "settings_pos")
                    SQL = "UPDATE pending_order SET price = '" & takeoutFee & "' WHERE id = '" & orderID & "' AND itemID = '0'"
                    Query.NonQuery(SQL)
                End If
            End If
            If method = "V" Then
                'DELIVERY
                If Query.GetSetting("deliveryFeeType", "settings_pos", False, "") = "P" Then
                    ' Same formula as the takeout fee, but the rate comes from GetSetting and is
                    ' converted implicitly for the multiplication.
                    Dim deliveryFee As Decimal = (Cart.GetSubTotalNoFee(orderID, cartItems, cartOptions, 1) + Cart.GetTaxTotal(orderID, cartItems, cartOptions, 1)) * Query.GetSetting("deliveryFee", "settings_pos", False, "")
                    SQL = "UPDATE pending_order SET price = '" & deliveryFee & "' WHERE id = '" & orderID & "' AND itemID = '0'"
                    Query.NonQuery(SQL)
                End If
            End If


            ' getTotals fills Cart.subTotal, taxTotal and grandTotal, which the labels below read.
            Cart.getTotals(orderID, cartItems, cartOptions, ticketID)

            lblSubtotal.Text = String.Format("{0:c}", Cart.subTotal)
            lblTaxTotal.Text = String.Format("{0:c}", Cart.taxTotal)
            lblTotal.Text = String.Format("{0:c}", Cart.grandTotal)

            If method = "B" Then
                ' The currency-formatted total label is parsed back with CDec, e.g. "$12.50"
                ' becomes 12.5, and stored as the tab total.
                SQL = "UPDATE orders_tabs SET total = " & CDec(lblTotal.Text) & " WHERE order_id = " & orderID
                Query.NonQuery(SQL)
            End If
        End If

        Cart.LoadCart(cartItems, cartOptions, orderID)
        dgvItems.Rows.Clear()

        ' A staging table holds the item rows; column 7 (Printed) is not copied to the grid and
        ' only drives the text color.
        Dim itemsTable As New DataTable
        itemsTable.Columns.Add("Unique ID")
        itemsTable.Columns.Add("Seat")
        itemsTable.Columns.Add("QTY")
        itemsTable.Columns.Add("Item Name")
        itemsTable.Columns.Add("Price")
        itemsTable.Columns.Add("Total")
        itemsTable.Columns.Add("Item ID")
        itemsTable.Columns.Add("Printed")
        Dim itemRow As DataRow

        Dim uniqueIDRows() As DataRow
        ' Rows come from the selected list on the current ticket, from all seats or the current
        ' seat when seat mode is on, or from the current ticket otherwise; only status 'O' rows
        ' are kept.
        If onlyList Then
            uniqueIDRows = cartItems.Select("id = '" & id & "' AND ticket = " & ticketID & _
                                            " AND unique_id IN " & formatUniqueIDList() & " AND status = 'O'")
        Else
            If My.Settings.seatMethod Then
                If showAllSeats Then
                    uniqueIDRows = cartItems.Select("id = '" & id & "' AND status = 'O'")
                Else
                    ' The seat button's text is placed unquoted, so the filter compares seat as a
                    ' number.
                    uniqueIDRows = cartItems.Select("id = '" & id & "' AND seat = " & btnSeat.Text & " AND status = 'O'")
                End If
            Else
                uniqueIDRows = cartItems.Select("id = '" & id & "' AND ticket = " & ticketID & " AND status = 'O'")
            End If

        End If
        For Each row As DataRow In uniqueIDRows
            Dim modPrice As Decimal
            ' SUM over no matching option rows returns DBNull, in which case the option total is
            ' zero.
            If Not cartOptions.Compute("SUM(price)", "unique_id = " & row("unique_id")) Is System.DBNull.Value Then
                modPrice = cartOptions.Compute("SUM(price)", "unique_id = " & row("unique_id"))
            Else
                modPrice = CDec("0")
            End If

            itemRow = itemsTable.NewRow
            itemRow(0) = row("unique_id")
            itemRow(1) = row("seat")
            itemRow(2) = CDbl(row("quantity"))
            itemRow(3) = row("item_name")
            itemRow(4) = row("price")
            ' Line total is quantity times (item price + option total); 2 × (5.00 + 0.75) gives
            ' 11.50 formatted as currency.
            itemRow(5) = Format((row("quantity") * (row("price") + modPrice)), "c")
            itemRow(6) = row("itemID")
            'Print For KDS_ON Print
            itemRow(7) = row("printed")
            'add data to table
            itemsTable.Rows.Add(itemRow)
        Next
        ' The grid was cleared above, so this counter always equals the index of the row just
        ' added and must be incremented after every Add.
        Dim colorRowCounter As Integer = 0
        For Each irow As DataRow In itemsTable.Rows
            Dim uniqueID As Integer = irow(0)
            Dim rowData() As String = {irow(0), irow(1), irow(2), irow(3), irow(4), irow(5), irow(6)}
            dgvItems.Rows.Add(rowData)
            'PINK TEXT IF ITEM PRINTED
            If irow(7) = "Y" Then
                dgvItems.Rows(colorRowCounter).DefaultCellStyle.ForeColor = Color.HotPink
            End If

            ' Selected items get the theme background and white text, overriding the pink printed
            ' color set just before.
            If UniqueIDList.Contains(irow(0)) Then
                dgvItems.Rows(colorRowCounter).DefaultCellStyle.BackColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("selectedBG"))
                dgvItems.Rows(colorRowCounter).DefaultCellStyle.ForeColor = Color.White
            End If
            colorRowCounter += 1

            ' Options for the item are listed under it, sorted by modifier in descending order.
            Dim optionRows() As DataRow = cartOptions.Select("unique_id = " & uniqueID, "modifier DESC")
            For Each row As DataRow In optionRows
                Dim itemMod As String = ""
                ' The modifier is wrapped in dashes and a nonzero qty_mod follows; modifier "ADD",
                ' qty_mod 2 and option "Cheese" display as "-ADD- 2 Cheese".
                If Not row("modifier") = "" Then
                    itemMod = "-" & row("modifier") & "- "
                End If
                If Not row("qty_mod") Is System.DBNull.Value Then
                    If row("qty_mod") <> 0 Then
                        itemMod = itemMod & row("qty_mod") & " "
                    End If
                End If
                ' Option rows keep the parent's unique ID and item ID and leave seat, quantity and
                ' total blank.
                Dim rowData2() As String = {row("unique_id"), Nothing, Nothing, itemMod & row("option_name"), row("price"), Nothing, irow(6)}
                dgvItems.Rows.Add(rowData2)
                ' Option rows use the theme text color and share the parent's selected background
                ' when the parent is selected.
                dgvItems.Rows(colorRowCounter).DefaultCellStyle.ForeColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("textColor"))

                If UniqueIDList.Contains(irow(0)) Then
                    dgvItems.Rows(colorRowCounter).DefaultCellStyle.BackColor = ColorTranslator.FromHtml(frmLogin.Theme.getDataGridColors("selectedBG"))
                End If
                colorRowCounter += 1
            Next
        Next

        'deselect all rows
        dgvItems.ClearSelection()
    End Sub
End Class
