Imports System.Xml
Imports System.Xml.XPath
Imports MELRATRA
Imports DPFP
Imports DPFP.Capture
Imports DPFP.Processing
Imports System.Security.Cryptography

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Database Declarations"
    'Database connection
    Public myConnString As String = MELRATRA.Security.returnConnStr("")
    ''' <summary>
    ''' conn and myConn both start from the same connection string. The reader loops below replace
    ''' myConn with a new connection before opening it.
    ''' </summary>
    Public conn As New SqlClient.SqlConnection(myConnString)
    Public myConn As New SqlClient.SqlConnection(myConnString)
    Dim myAdapter As New SqlClient.SqlDataAdapter

    'Custom classes
    Public Query As New Query(myConnString)
    Public Cart As New Cart(myConnString)
    Public Credit As New Credit(myConnString)
    Public Till As New Tills(myConnString)
    Public Order As New Orders(myConnString)
    Public Printers As New Printer(myConnString)
    Public User As New User(myConnString)
    Public Notifications As New Notifications(myConnString)
#End Region

    Dim selectedColor As Color = Color.DarkViolet
    Dim unselectedColor As Color = Color.Orange
    ''' <summary>
    ''' Each handler sets orderID from its own grid or lookup before using it, so it holds whichever
    ''' order was picked most recently, whatever the screen.
    ''' </summary>
    Public orderID As Double = 0
    Private currentOrder As String = "Closed"
    Private modifierType As String = ""
    Private terminal = My.Settings.terminal

    Dim optionList As New System.Collections.Generic.List(Of Button)
    Dim transfer As Integer = 0
    Dim numTickets As Integer = 1
    Dim ticketList As New System.Collections.Generic.List(Of DataGridView)
    Dim transID As Integer = 0
    Dim tabID As Integer = 0
    Dim editInvoiceID As Integer = 0

    Public splitTicket As Integer = 0
    Dim accountCust As Boolean = False
    Dim transferTable As Integer = 0

    Dim optionShow As Boolean = False

    'catButtons
    'menuButtons
    'optionModButtons
    Dim btnCatList As New List(Of Button)
    Dim btnMenuList As New List(Of Button)
    Dim allOrange As Boolean = False
    Dim btnOptionList As New List(Of Button)
    Dim btnSizeTypeList As New List(Of Button)
    Private catNum As Integer = 1
    Dim btnModList As New List(Of Button)
    Dim logTill As Boolean = False
    Public numGuests As Integer = 0
    Dim gotoBar As Boolean = True
    Public typeQty As Integer = 0
    Dim showAll As Boolean = False
    Public reservation As Boolean = False

    Private editOrder As Boolean = False
    ''' <summary>
    ''' Holds the cart row IDs taken from column 0 of dgvCart. Select All adds each ID not already
    ''' present, Select None empties the list, and both then redraw the cart through ShowItems.
    ''' </summary>
    Private UniqueIDList As New List(Of Integer)
    Private imageList As New List(Of Image)
    Private disabledOptionsets As New List(Of Integer)

    Private optionPage As Integer = 1
    Public skip_start As Boolean = False
    Public tempServerID As Integer = 0
    Private ticket2 As Integer = 0
    Private ticket3 As Integer = 0
    Private ticket4 As Integer = 0
    Private selectionMethod As String = "Item"

    Public bigTicket As Integer = 1
    ''' <summary>
    ''' receiptK(9) has indexes 0 to 9, which gives ten slots.
    ''' </summary>
    Public receiptK(9) As String
    ''' <summary>
    ''' Read once from My.Settings.time_out when the form is built. Being a Short, it cannot exceed
    ''' 32767 seconds.
    ''' </summary>
    Private SHUT_DOWN_SECONDS As Short = My.Settings.time_out
    Private Tracks As Integer = 0
    Private QuestCount As Integer = 0

    Private kitchenMoving As Boolean = False
    Private kitchenMovingBack As Boolean = False
    Public Time As New Time
    ''' <summary>
    ''' subDetectIdle copies Cursor.Position into this structure to compare it with the last
    ''' position seen.
    ''' </summary>
    Private Structure POINTAPI
        Dim X As Integer
        Dim Y As Integer
    End Structure

    Private newAddress As Boolean = False
    Private splitItems As Boolean = False
    Private removeSplit As Boolean = False
    Private showAllItems As Boolean = False
    Public showInfo As Boolean = False
    Public createEndSlip As Boolean = False

    Private addVIP As Boolean = False
    Private showAllSeats As Boolean = False
    Private tabsShowAll As Boolean = False

    ''' <summary>
    ''' Builds the customer address from the form fields and the store address from four
    ''' settings_pos values, then opens a Google Maps directions link. Uri.EscapeDataString
    ''' percent-encodes each address, so a space becomes %20 and a comma %2C, and the address text
    ''' cannot break the query string. SendToBack then lets the window that opens appear above the
    ''' form.
    ''' </summary>
    Private Sub Button75_Click_1(sender As Object, e As EventArgs) Handles Button75.Click
        Dim StartAddress As String
        Dim EndAddress As String
        StartAddress = txtAdd1.Text & ", " & txtCity.Text & ", " & cmbState.Text & " " & txtZipcode.Text
        EndAddress = Query.GetSetting("address1", "settings_pos", False, "") & ", " & Query.GetSetting("city", "settings_pos", False, "") & ", " & Query.GetSetting("state", "settings_pos", False, "") & " " & Query.GetSetting("zipcode", "settings_pos", False, "")
        StartAddress = Uri.EscapeDataString(StartAddress)
        EndAddress = Uri.EscapeDataString(EndAddress)
        ' The store address (EndAddress) goes into saddr and the customer address (StartAddress)
        ' into daddr, so the route runs from the store to the customer.
        Dim MyUrl As String = "http://maps.google.com/maps?f=d&saddr=" & EndAddress & "&daddr=" & StartAddress
        Process.Start(MyUrl)
        SendToBack()
    End Sub

    Private Sub Button133_Click(sender As Object, e As EventArgs) Handles Button133.Click
        ' On an empty field, Substring(0, -1) throws and the catch swallows it, so backspace on
        ' empty text does nothing.
        Try
            txtInputPhone.Text = txtInputPhone.Text.Substring(0, (txtInputPhone.Text.Length - 1))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The driver ID dialog must return OK, or nothing changes. If driverID then holds the
    ''' delivery_out privilege, frmDriver must also return OK. Only after that is orders_delivery
    ''' updated and the out-for-delivery grid refreshed. The handler needs a selected row in dgvOut.
    ''' </summary>
    Private Sub Button77_Click(sender As Object, e As EventArgs) Handles btnReassign.Click
        Using form As New frmDriverID
            form.formLogin = formLogin
            form.formMain = Me
            If form.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
        End Using

        If User.HasPrivaledge("delivery_out", driverID) Then
            Using form As New frmDriver
                form.formMain = Me
                If form.ShowDialog() <> DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        End If

        ' Column 0 of the selected dgvOut row is matched against invoice_id here.
        SQL = "UPDATE orders_delivery SET driver_id = " & driverID & " WHERE invoice_id = " & dgvOut.SelectedRows(0).Cells(0).Value
        Query.NonQuery(SQL)

        PopulateDeliveryOut()
    End Sub

    ''' <summary>
    ''' Sets method to "V" on the shared field, then loads the customer and address for the selected
    ''' out-for-delivery order. The temporary receipt is built for this terminal and printed on the
    ''' station printer.
    ''' </summary>
    Private Sub Button117_Click(sender As Object, e As EventArgs) Handles btnPrintDelivery.Click
        method = "V"
        orderID = dgvOut.SelectedRows(0).Cells(0).Value
        SQL = "SELECT customer_id, address_id FROM orders_pending WHERE id = " & orderID
        ' SelectInteger runs the same two-column query twice, once for column 0 (customer) and
        ' once for column 1 (address).
        customerID = Query.SelectInteger(SQL, 0)
        addressID = Query.SelectInteger(SQL, 1)
        ' Only the lookup ID of ticket 1 is fetched, and that one ID goes with the printed
        ' receipt.
        SQL = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & orderID & "' AND ticket_id = '1'"
        Dim lookupID As String = Query.SelectString(SQL, 0)
        Printers.Print(My.Settings.station_printer, Order.CreateTempReceipt(orderID, My.Settings.terminal, method, customerID, addressID), My.Settings.terminal, lookupID, "Y", 0)
    End Sub

    Private Sub Button47_Click(sender As Object, e As EventArgs) Handles btnDeliveryDetails.Click
        orderID = dgvOut.SelectedRows(0).Cells(0).Value
        Using form As New frmOrderDetail(orderID)
            form.ShowDialog()
        End Using
    End Sub

    Private Sub Button47_Click_1(sender As Object, e As EventArgs) Handles btnDeliveryOrderDetails.Click
        ' The row index comes from btnCancelDelivery.Tag, and column 1 of dgvDelivery holds the
        ' order ID.
        orderID = dgvDelivery.Rows(btnCancelDelivery.Tag).Cells(1).Value
        Using form As New frmOrderDetail(orderID)
            form.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Resolves the selected tab to its order and refreshes the order's tickets with
    ''' Cart.UpdateTickets. Each unpaid ticket is then printed separately with its own lookup ID,
    ''' and its text carries the gratuity_amt setting.
    ''' </summary>
    Private Sub Button48_Click(sender As Object, e As EventArgs) Handles btnPrintTab.Click
        SQL = "SELECT order_id FROM orders_tabs WHERE tab_id = '" & dgvTabs.SelectedRows(0).Cells(0).Value & "'"
        orderID = Query.SelectInteger(SQL, 0)
        Cart.UpdateTickets(orderID)
        SQL = "SELECT ticket FROM orders_tickets WHERE order_id = " & orderID & " AND paid = 'N'"
        Dim lookupID As String
        Dim m As Integer
        Dim topText As String
        Try : myConn = New SqlClient.SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlClient.SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader
            While myReader.Read()
                m = myReader.GetValue(0)
                topText = Order.CreateTicket(chars, orderID, m, My.Settings.terminal, userID, tableID, Nothing, Nothing, Nothing, Query.GetSettingNum("gratuity_amt", "settings_pos"))
                SQL = "SELECT lookup_id FROM orders_lookup WHERE order_id = '" & orderID & "' AND ticket_id = '" & m & "'"
                ' This query runs while myReader is still open on myConn, so the lookup goes
                ' through Query rather than the open reader.
                lookupID = Query.SelectInteger(SQL, 0)
                Printers.Print(My.Settings.station_printer, topText, My.Settings.terminal, lookupID, "Y", 0)
            End While
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
        Catch ex As Exception
            ' SQL holds whichever statement was assigned last, so an error inside the loop is
            ' logged with that ticket's lookup query rather than the ticket list query.
            ErrorLog.AppEventLog(ex, SQL)
        Finally
            ' The Finally disposes the connection on both success and failure.
            myConn.Dispose()
        End Try

    End Sub

#Region "Initialization & Loading"
    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' InitializeComponent must run first, because the background and theme calls work on the
        ' controls it creates.
        frmLogin.setFormBackground(CType(Me, Form), False)
        frmLogin.applyTheme(Controls)

    End Sub

    Private Sub btnSelectMultiple_Click(sender As Object, e As EventArgs) Handles btnSelectMultiple.Click
        ' Only the exact value "Single" switches to "Multiple"; any other value, empty included,
        ' switches back to "Single". The Tag names a theme color, and applyButtonTheme repaints
        ' the button from it.
        If itemSelectionMethod = "Single" Then
            itemSelectionMethod = "Multiple"
            CType(sender, Button).Tag = "btnColorBlue"
        Else
            itemSelectionMethod = "Single"
            CType(sender, Button).Tag = "btnColorOrange"
        End If
        frmLogin.applyButtonTheme(CType(sender, Button))
    End Sub

#End Region


    Private Sub btnSelectNone_Click(sender As Object, e As EventArgs) Handles btnSelectNone.Click
        UniqueIDList.Clear()
        ShowItems(dgvCart, orderID, True, False)
    End Sub

    Private Sub btnSelectAll_Click(sender As Object, e As EventArgs) Handles btnSelectAll.Click
        For Each r As DataGridViewRow In Me.dgvCart.Rows
            ' Skipping IDs already in the list keeps each row ID in it only once, however many
            ' times Select All is pressed.
            If Not UniqueIDList.Contains(r.Cells(0).Value) Then
                UniqueIDList.Add(r.Cells(0).Value)
            End If
        Next
        ShowItems(dgvCart, orderID, True, False)
    End Sub


    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        If dgvCart.RowCount > 0 Then dgvCart.FirstDisplayedScrollingRowIndex = 0
    End Sub

    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click
        Dim i1 As Integer = dgvCart.FirstDisplayedScrollingRowIndex
        ' Stops at row 0, so the cart never scrolls above its first row.
        If i1 > 0 Then
            dgvCart.FirstDisplayedScrollingRowIndex = i1 - 1
        End If
    End Sub

    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles Button4.Click
        Dim i1 As Integer = dgvCart.FirstDisplayedScrollingRowIndex
        ' Scrolls only while the next index is still a valid row.
        If i1 + 1 < dgvCart.RowCount Then dgvCart.FirstDisplayedScrollingRowIndex = i1 + 1
    End Sub

    Private Sub Button5_Click_1(sender As Object, e As EventArgs) Handles Button5.Click
        ' Scrolls so the last 19 rows are in view. For example, with 25 rows the first displayed
        ' row becomes index 6; with 19 rows or fewer, i1 is not above 0 and nothing scrolls.
        Dim i1 As Integer = dgvCart.Rows.Count - 19
        If i1 > 0 Then
            dgvCart.FirstDisplayedScrollingRowIndex = dgvCart.Rows.Count - 19
        End If
    End Sub

    ''' <summary>
    ''' The override_comps setting is passed to frmItemComp as can_override. A cancelled dialog
    ''' leaves everything as it was. After OK, the cart, categories and menu for lastCatID are
    ''' rebuilt and a fresh unique ID is taken from the terminal.
    ''' </summary>
    Private Sub btnCompItems_Click(sender As Object, e As EventArgs) Handles btnCompItems.Click
        Dim can_override As Boolean = False
        If Query.GetSetting("override_comps", "settings_pos", False, "") = "Y" Then
            can_override = True
        End If
        Using frm As New frmItemComp(Me, can_override)
            If frm.ShowDialog <> DialogResult.OK Then
                Exit Sub
            End If
        End Using
        ShowItems(dgvCart, orderID, False, False)

        PopulateCategory()
        uniqueID = Order.GetUniqueID(My.Settings.terminal)
        pnlSubItemPages.Visible = False

        PopulateMenu(lastCatID)

        pnlCartReset()
    End Sub

    Private Sub tmrFinishFlash_Tick(sender As Object, e As EventArgs) Handles tmrFinishFlash.Tick
        ' Each tick swaps between red and pink to make the button flash. Any other tag value
        ' starts the cycle at red.
        If btnFinish.Tag = "btnColorRed" Then
            btnFinish.Tag = "btnColorPink"
        Else
            btnFinish.Tag = "btnColorRed"
        End If
        frmLogin.applyButtonTheme(btnFinish)
    End Sub

    Private Sub btnFinish_Click(sender As Object, e As EventArgs) Handles btnFinish.Click
        pnlCartReset()
    End Sub

    Private Sub tmrDoneFlash_Tick(sender As Object, e As EventArgs) Handles tmrDoneFlash.Tick
        ' Uses the same red and pink alternation as the finish button, on btnDone.
        If btnDone.Tag = "btnColorRed" Then
            btnDone.Tag = "btnColorPink"
        Else
            btnDone.Tag = "btnColorRed"
        End If
        frmLogin.applyButtonTheme(btnDone)
    End Sub

    ''' <summary>
    ''' Toggles gratuity on every unpaid ticket of the order, based on grat_all as SelectString
    ''' reads it from the query result. Turning it off needs no password. Turning it on may need a
    ''' manager password (override_gratuity) and an entered percentage (open_grat). The button tag
    ''' marks the state: light gray when on, orange when off.
    ''' </summary>
    Private Sub btnGratAll_Click(sender As Object, e As EventArgs) Handles btnGratAll.Click
        Dim amt As Integer
        SQL = "SELECT grat_all FROM orders_tickets WHERE order_id = '" & orderID & "' AND paid = 'N'"
        If Query.SelectString(SQL, 0) = "Y" Then
            SQL = "UPDATE orders_tickets SET gratuity = 'N', grat_all = 'N' WHERE order_id = '" & orderID & "' AND paid = 'N'"
            Query.NonQuery(SQL)
            CType(sender, Button).Tag = "btnColorOrange"
        Else
            If Query.GetSetting("override_gratuity", "settings_pos", False, "") = "Y" Then
                Using frm As New frmPassword("Add gratuity.", 0, "Main", "gratuity", True, "")
                    frm.formMain = Me
                    frm.formLogin = formLogin
                    If frm.ShowDialog <> DialogResult.OK Then
                        Exit Sub
                    End If
                End Using
            End If

            ' When open_grat is not "Y", amt stays 0 and grat_amt is written as 0.
            amt = 0
            If Query.GetSetting("open_grat", "settings_pos", False, "") = "Y" Then
                Using frm As New frmNumPad("Enter Gratuity Percentage", False, False)
                    frm.textBox = txtSplit
                    If frm.ShowDialog <> DialogResult.OK Then
                        Exit Sub
                    End If
                End Using
                ' A non-numeric entry shows a message and returns before any ticket is updated.
                If Not IsNumeric(txtSplit.Text) Then
                    Using frm As New frmDialog("Gratuity amount must be a number.")
                        frm.ShowDialog()
                    End Using
                    Exit Sub
                End If
                ' amt is an Integer, so an entry such as 18.4 is stored as 18.
                amt = txtSplit.Text
            End If
            SQL = "UPDATE orders_tickets SET gratuity = 'Y', grat_amt = '" & amt & "', grat_all = 'Y' WHERE order_id = '" & orderID & "' AND paid = 'N'"
            Query.NonQuery(SQL)
            CType(sender, Button).Tag = "btnColorLightGray"
        End If

        frmLogin.applyButtonTheme(CType(sender, Button))

        PopulateTickets()
    End Sub

    ''' <summary>
    ''' Both directions need the tax_exempt password. Making the order exempt sets taxcode 0 on
    ''' every open item. Removing the exemption restores each open item's taxcode from its
    ''' menu_items.taxable value.
    ''' </summary>
    Private Sub btnNoTaxAll_Click(sender As Object, e As EventArgs) Handles btnNoTaxAll.Click
        SQL = "SELECT tax_exempt_all FROM orders_tickets WHERE paid = 'N' AND order_id = " & orderID
        If Query.SelectString(SQL, 0) = "N" Then
            Using frm As New frmPassword("Make ticket tax exempt?", 0, "Main", "tax_exempt", True, "")
                frm.formMain = Me
                frm.formLogin = formLogin
                If frm.ShowDialog <> DialogResult.OK Then
                    Exit Sub
                End If
            End Using
            SQL = "UPDATE orders_tickets SET tax_exempt = 'Y', tax_exempt_all = 'Y' WHERE paid = 'N' AND order_id = " & orderID
            Query.NonQuery(SQL)
            SQL = "UPDATE pending_order SET taxcode = 0 WHERE id = " & orderID & " AND status = 'O'"
            Query.NonQuery(SQL)
            CType(sender, Button).Tag = "btnColorLightGray"
        Else
            Using frm As New frmPassword("Remove tax exemption status from this ticket?", 0, "Main", "tax_exempt", True, "")
                frm.formMain = Me
                frm.formLogin = formLogin
                If frm.ShowDialog <> DialogResult.OK Then
                    Exit Sub
                End If
            End Using
            SQL = "UPDATE orders_tickets SET tax_exempt = 'N', tax_exempt_all = 'N' WHERE paid = 'N' AND order_id = " & orderID
            Query.NonQuery(SQL)

            SQL = "SELECT unique_id, itemID FROM pending_order WHERE id = " & orderID & " AND status = 'O'"
            Try
                myConn = New SqlClient.SqlConnection(myConnString)
                myConn.Open()
                myCommand = New SqlClient.SqlCommand(SQL, myConn)
                myReader = myCommand.ExecuteReader

                While myReader.Read()
                    SQL = "SELECT taxable FROM menu_items WHERE item_id = " & myReader.GetValue(1)
                    ' The right-hand side is evaluated before the assignment, so the taxable
                    ' lookup held in SQL runs first and its result goes into the UPDATE text.
                    SQL = "UPDATE pending_order SET taxcode = " & Query.SelectInteger(SQL, 0) & " WHERE unique_id = " & myReader.GetValue(0)
                    Query.NonQuery(SQL)
                End While
                myReader.Close()
                myCommand.Dispose()
                myConn.Close()
                myConn.Dispose()
            Catch ex As Exception
                ErrorLog.AppEventLog(ex, SQL)
                ' The catch disposes the connection too, so it is released whether or not the loop
                ' failed.
                myConn.Dispose()
            End Try
            CType(sender, Button).Tag = "btnColorOrange"
        End If

        frmLogin.applyButtonTheme(CType(sender, Button))
        PopulateTickets()
    End Sub

    Private Sub btnBarSelectTable_Click(sender As Object, e As EventArgs) Handles btnBarSelectTable.Click
        Using frm As New frmTableTransfer_Bar(userID, orderID)
            frm.formMain = Me
            ' After an OK transfer the ticket panel is rebuilt; a cancelled transfer leaves it
            ' unchanged.
            If frm.ShowDialog() = DialogResult.OK Then
                If method = "L" Then
                    PopulateTickets()
                Else
                    PopulateTickets()
                End If
            End If
        End Using
    End Sub

End Class
