' Sets up the main order screen when the form loads, then can open a new order straight away.
' Store-wide switches come from Query.GetSetting and terminal switches from My.Settings, and
' together they decide which buttons and panels are shown. The handler fills the button lists in a
' fixed order, labels the modifier buttons from menu_modifiers, sizes and positions the new-order
' and pending panels by how many order types are on, adds the grid columns and loads the tax code
' names. When start_order is set and skip_start is False, it either opens a quick-service order or
' creates a bar tab row in orders_tabs. Both paths set the form-level fields orderID, uniqueID,
' customerID and method before StartNewOrder and ShowItems are called. Every path ends by setting
' formLogin.mainLoaded to True, except when the guest-count dialog is cancelled.
Imports System.Text
Imports MELRATRA
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Math
Imports System.Net.Mail
Partial Public Class frmMain
    ''' <summary>
    ''' The steps run in this order: visibility switches, button lists, modifier labels, panel
    ''' layout, grid columns and tax list, then the optional automatic start of an order.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AcceptButton = Nothing
        ' The caller ID button is shown only when the setting is exactly "Y". Any other value,
        ' including an empty one, leaves the button as the designer set it.
        If Query.GetSetting("caller_id", "settings_pos", False, "") = "Y" Then
            btnCallerID.Visible = True
        End If
        ' From here on, My.Settings values are per-terminal switches, while Query.GetSetting
        ' values are shared store settings.
        If My.Settings.tabs_only_terminal = True Then
            btnAllTabs.Visible = True
        End If
        'check repeat item setting
        If Query.GetSetting("repeat_items", "settings_pos", False, "") = "N" Then
            btnRepeatItems.Visible = False
            btnQuantity.Visible = False
        End If
        'seats
        If My.Settings.seatMethod = True Then
            pnlSeats.Visible = True
        End If
        'tablets
        If Query.GetSetting("tablets", "settings_tablet", False, "") <> "Y" Then
            btnTablets.Visible = False
        Else
            btnTablets.Visible = True
        End If
        'tip process
        If Query.GetSetting("giftcard_tips", "settings_pos", False, "") <> "Y" Then
            btnShowCredit.Visible = False
            btnShowGift.Visible = False
        End If
        If My.Settings.station_tables = False Then
            btnTransfer.Visible = False
        End If
        'define cat buttons
        With btnCatList
            ' Add order fixes each button's list index: btnCatList(0) is btnCat1 and
            ' btnCatList(15) is btnCat16.
            .Add(btnCat1)
            .Add(btnCat2)
            .Add(btnCat3)
            .Add(btnCat4)
            .Add(btnCat5)
            .Add(btnCat6)
            .Add(btnCat7)
            .Add(btnCat8)
            .Add(btnCat9)
            .Add(btnCat10)
            .Add(btnCat11)
            .Add(btnCat12)
            .Add(btnCat13)
            .Add(btnCat14)
            .Add(btnCat15)
            .Add(btnCat16)
        End With
        'define menu buttons
        With btnMenuList
            ' Index k in btnMenuList is btnMenu(k+1), across all 56 menu buttons.
            .Add(btnMenu1)
            .Add(btnMenu2)
            .Add(btnMenu3)
            .Add(btnMenu4)
            .Add(btnMenu5)
            .Add(btnMenu6)
            .Add(btnMenu7)
            .Add(btnMenu8)
            .Add(btnMenu9)
            .Add(btnMenu10)
            .Add(btnMenu11)
            .Add(btnMenu12)
            .Add(btnMenu13)
            .Add(btnMenu14)
            .Add(btnMenu15)
            .Add(btnMenu16)
            .Add(btnMenu17)
            .Add(btnMenu18)
            .Add(btnMenu19)
            .Add(btnMenu20)
            .Add(btnMenu21)
            .Add(btnMenu22)
            .Add(btnMenu23)
            .Add(btnMenu24)
            .Add(btnMenu25)
            .Add(btnMenu26)
            .Add(btnMenu27)
            .Add(btnMenu28)
            .Add(btnMenu29)
            .Add(btnMenu30)
            .Add(btnMenu31)
            .Add(btnMenu32)
            .Add(btnMenu33)
            .Add(btnMenu34)
            .Add(btnMenu35)
            .Add(btnMenu36)
            .Add(btnMenu37)
            .Add(btnMenu38)
            .Add(btnMenu39)
            .Add(btnMenu40)
            .Add(btnMenu41)
            .Add(btnMenu42)
            .Add(btnMenu43)
            .Add(btnMenu44)
            .Add(btnMenu45)
            .Add(btnMenu46)
            .Add(btnMenu47)
            .Add(btnMenu48)
            .Add(btnMenu49)
            .Add(btnMenu50)
            .Add(btnMenu51)
            .Add(btnMenu52)
            .Add(btnMenu53)
            .Add(btnMenu54)
            .Add(btnMenu55)
            .Add(btnMenu56)
        End With
        'define opt buttons
        If Query.GetSetting("option_sort_horizontal", "settings_pos", False, "") = "Y" Then
            With btnOptionList
                .Add(btnOptions1)
                .Add(btnOptions7)
                .Add(btnOptions13)
                .Add(btnOptions19)
                .Add(btnOptions25)
                .Add(btnOptions31)
                .Add(btnOptions37)
                .Add(btnOptions43)
                .Add(btnOptions49)
                .Add(btnOptions2)
                .Add(btnOptions8)
                .Add(btnOptions14)
                .Add(btnOptions20)
                .Add(btnOptions26)
                .Add(btnOptions32)
                .Add(btnOptions38)
                .Add(btnOptions44)
                .Add(btnOptions50)
                .Add(btnOptions3)
                .Add(btnOptions9)
                .Add(btnOptions15)
                .Add(btnOptions21)
                .Add(btnOptions27)
                .Add(btnOptions33)
                .Add(btnOptions39)
                .Add(btnOptions45)
                .Add(btnOptions51)
                .Add(btnOptions4)
                .Add(btnOptions10)
                .Add(btnOptions16)
                .Add(btnOptions22)
                .Add(btnOptions28)
                .Add(btnOptions34)
                .Add(btnOptions40)
                .Add(btnOptions46)
                .Add(btnOptions52)
                .Add(btnOptions5)
                .Add(btnOptions11)
                .Add(btnOptions17)
                .Add(btnOptions23)
                .Add(btnOptions29)
                .Add(btnOptions35)
                .Add(btnOptions41)
                .Add(btnOptions47)
                .Add(btnOptions53)
                .Add(btnOptions6)
                .Add(btnOptions12)
                .Add(btnOptions18)
                .Add(btnOptions24)
                .Add(btnOptions30)
                .Add(btnOptions36)
                .Add(btnOptions42)
                .Add(btnOptions48)
                .Add(btnOptions54)
            End With
        Else
            ' In the default order, index k is simply btnOptions(k+1). Both branches add the same
            ' 54 buttons, only in a different sequence.
            With btnOptionList
                .Add(btnOptions1)
                .Add(btnOptions2)
                .Add(btnOptions3)
                .Add(btnOptions4)
                .Add(btnOptions5)
                .Add(btnOptions6)
                .Add(btnOptions7)
                .Add(btnOptions8)
                .Add(btnOptions9)
                .Add(btnOptions10)
                .Add(btnOptions11)
                .Add(btnOptions12)
                .Add(btnOptions13)
                .Add(btnOptions14)
                .Add(btnOptions15)
                .Add(btnOptions16)
                .Add(btnOptions17)
                .Add(btnOptions18)
                .Add(btnOptions19)
                .Add(btnOptions20)
                .Add(btnOptions21)
                .Add(btnOptions22)
                .Add(btnOptions23)
                .Add(btnOptions24)
                .Add(btnOptions25)
                .Add(btnOptions26)
                .Add(btnOptions27)
                .Add(btnOptions28)
                .Add(btnOptions29)
                .Add(btnOptions30)
                .Add(btnOptions31)
                .Add(btnOptions32)
                .Add(btnOptions33)
                .Add(btnOptions34)
                .Add(btnOptions35)
                .Add(btnOptions36)
                .Add(btnOptions37)
                .Add(btnOptions38)
                .Add(btnOptions39)
                .Add(btnOptions40)
                .Add(btnOptions41)
                .Add(btnOptions42)
                .Add(btnOptions43)
                .Add(btnOptions44)
                .Add(btnOptions45)
                .Add(btnOptions46)
                .Add(btnOptions47)
                .Add(btnOptions48)
                .Add(btnOptions49)
                .Add(btnOptions50)
                .Add(btnOptions51)
                .Add(btnOptions52)
                .Add(btnOptions53)
                .Add(btnOptions54)
            End With
        End If
        'define size type buttons
        With btnSizeTypeList
            ' Index k is btnSizeType(k+1), for 16 size-type buttons.
            .Add(btnSizeType1)
            .Add(btnSizeType2)
            .Add(btnSizeType3)
            .Add(btnSizeType4)
            .Add(btnSizeType5)
            .Add(btnSizeType6)
            .Add(btnSizeType7)
            .Add(btnSizeType8)
            .Add(btnSizeType9)
            .Add(btnSizeType10)
            .Add(btnSizeType11)
            .Add(btnSizeType12)
            .Add(btnSizeType13)
            .Add(btnSizeType14)
            .Add(btnSizeType15)
            .Add(btnSizeType16)
        End With
        'define mod buttons
        With btnModList
            ' These 12 buttons line up with the modifier loop below, which labels exactly indexes
            ' 0 to 11.
            .Add(btnMod1)
            .Add(btnMod2)
            .Add(btnMod3)
            .Add(btnMod4)
            .Add(btnMod5)
            .Add(btnMod6)
            .Add(btnMod7)
            .Add(btnMod8)
            .Add(btnMod9)
            .Add(btnMod10)
            .Add(btnMod11)
            .Add(btnMod12)
        End With
        ' The Tag is set before applyButtonTheme is called, the same order used for
        ' btnGiftcardSell and btnSchedule further down. The custom option starts gray and
        ' disabled.
        With btnCustomOption
            .Tag = "btnColorLightGray"
            .Enabled = False
            Call frmLogin.applyButtonTheme(btnCustomOption)
        End With
        ' Each modifier_id i labels btnModList(i - 1). For example, modifier_id 3 fills btnMod3,
        ' and ids above 12 are never read.
        Dim i As Integer = 1
        Do While i <= 12
            SQL = "SELECT modifier_abb FROM menu_modifiers WHERE modifier_id = '" & i & "'"
            ' Text and Tag both receive the abbreviation returned for the same query.
            btnModList(i - 1).Text = Query.SelectString(SQL, 0)
            btnModList(i - 1).Tag = Query.SelectString(SQL, 0)
            i = i + 1
        Loop
        ' Only an explicit "N" for credit hides the batch, add-tips and offline buttons.
        If Query.GetSetting("credit", "settings_pos", False, "") = "N" Then
            btnBatch.Visible = False
            btnAddTips.Visible = False
            btnOffline.Visible = False
        End If
        ' arrY is passed as the first argument of Point, so it holds the panel's X position.
        Dim arrY As Integer
        Dim panelTop As Integer
        ' panelTop is used only for the new-order panel. It is 288 when the table diagram and
        ' sections are hidden and 570 when they are shown. The pending panel keeps its designer Y.
        If My.Settings.station_tables = False Then
            pnlDiagram.Visible = False
            pnlSections.Visible = False
            panelTop = 288
        Else
            panelTop = 570
        End If
        ' newOrderButtons ends between 0 and 6. pendingButtons starts at 2 (Accounts and the
        ' drive-thru list), so it ends between 2 and 6. For Here and To Go add new-order buttons
        ' only, with no pending button.
        Dim newOrderButtons As Integer = 0
        Dim pendingButtons As Integer = 2
        'check if station has dine in and turn on and off
        If My.Settings.station_dinein = True Then
            newOrderButtons += 1
            pendingButtons += 1
            btnDineIn.Visible = True
            btnPendDineIn.Visible = True
        End If
        ' Takeout needs the terminal flag and a store setting other than "N", so an empty store
        ' setting still counts as on. Delivery below follows the same rule.
        If My.Settings.station_takeout = True And Query.GetSetting("takeout", "settings_pos", False, "") <> "N" Then
            newOrderButtons += 1
            pendingButtons += 1
            btnTakeout.Visible = True
            btnPendTakeout.Visible = True
        End If
        If My.Settings.station_delivery = True And Query.GetSetting("delivery", "settings_pos", False, "") <> "N" Then
            newOrderButtons += 1
            pendingButtons += 1
            btnDelivery.Visible = True
            btnPendDelivery.Visible = True
        End If
        If My.Settings.station_bartab = True Then
            newOrderButtons += 1
            pendingButtons += 1
            btnBarTab.Visible = True
            btnPendBarTab.Visible = True
        End If
        ' For Here and To Go raise only newOrderButtons, so they never widen the pending panel.
        If My.Settings.station_forhere = True Then
            newOrderButtons += 1
            btnForHere.Visible = True
        End If
        If My.Settings.station_togo = True Then
            newOrderButtons += 1
            btnToGo.Visible = True
        End If
        ' Each extra button moves the left edge about 58.5 px, half of the 117 px button width,
        ' which keeps the panel centred near x 508.5. For example, 3 buttons give width 351 and
        ' left 333, so the centre is 333 + 175.5. With 0 buttons no case matches, and arrY stays 0
        ' with width 0.
        Select Case newOrderButtons
            Case 1
                arrY = 450
            Case 2
                arrY = 392
            Case 3
                arrY = 333
            Case 4
                arrY = 275
            Case 5
                arrY = 216
            Case 6
                arrY = 158
        End Select
        pnlNewOrderButtons.Width = newOrderButtons * 117
        pnlNewOrderButtons.Location = New Point(arrY, panelTop)
        ' pendingButtons is always between 2 and 6 here, so Case 1 is never reached. Only the X
        ' position changes; Y is read back from the panel itself.
        Select Case pendingButtons
            Case 1
                arrY = 450
            Case 2
                arrY = 392
            Case 3
                arrY = 333
            Case 4
                arrY = 275
            Case 5
                arrY = 216
            Case 6
                arrY = 158
        End Select
        pnlPendingButtons.Width = pendingButtons * 117
        pnlPendingButtons.Location = New Point(arrY, pnlPendingButtons.Location.Y)
        ' Columns are later addressed by index, so this Add order matters. Columns 0 (id) and 6
        ' (itemID) are hidden but still hold a value for each row. None of the visible columns can
        ' be sorted.
        With dgvCart
            .Columns.Add("id", "Unique ID")
            .Columns.Add("Seat", "S")
            .Columns.Add("qty", "#")
            .Columns.Add("name", "Item Name")
            .Columns.Add("price", "Price")
            .Columns.Add("total", "Total")
            .Columns.Add("itemID", "Item ID")
            .Columns(1).Width = 10
            .Columns(2).Width = 20
            .Columns(4).Width = 25
            .Columns(5).Width = 25
            .Columns(0).Visible = False
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(6).Visible = False
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        ' The drive-thru pending grid gets the same seven columns, widths and alignment as the
        ' cart, plus a single border.
        With dgvDriveThruPendingOrder
            .BorderStyle = BorderStyle.FixedSingle
            .Columns.Add("id", "Unique ID")
            .Columns.Add("Seat", "S")
            .Columns.Add("qty", "#")
            .Columns.Add("name", "Item Name")
            .Columns.Add("price", "Price")
            .Columns.Add("total", "Total")
            .Columns.Add("itemID", "Item ID")
            .Columns(1).Width = 10
            .Columns(2).Width = 20
            .Columns(4).Width = 25
            .Columns(5).Width = 25
            .Columns(0).Visible = False
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(6).Visible = False
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        ' The kitchen grids replace the seat column with a hidden "image" column and widen price
        ' and total. RowTemplate.Height applies to rows added after this point, so it is set
        ' before any rows exist.
        With dgvKitchenOut
            .BorderStyle = BorderStyle.FixedSingle
            .Columns.Add("id", "Unique ID")
            .Columns.Add("image", "X")
            .Columns.Add("qty", "#")
            .Columns.Add("name", "Item Name")
            .Columns.Add("price", "Price")
            .Columns.Add("total", "Total")
            .Columns.Add("itemID", "Item ID")
            .Columns(1).Visible = False
            .Columns(2).Width = 10
            .Columns(4).Width = 30
            .Columns(5).Width = 30
            .Columns(0).Visible = False
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(6).Visible = False
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            .RowTemplate.Height = 40
        End With
        ' Same layout as dgvKitchenOut, including the 40 px row height.
        With dgvKitchen
            .BorderStyle = BorderStyle.FixedSingle
            .Columns.Add("id", "Unique ID")
            .Columns.Add("image", "X")
            .Columns.Add("qty", "#")
            .Columns.Add("name", "Item Name")
            .Columns.Add("price", "Price")
            .Columns.Add("total", "Total")
            .Columns.Add("itemID", "Item ID")
            .Columns(1).Visible = False
            .Columns(2).Width = 10
            .Columns(4).Width = 30
            .Columns(5).Width = 30
            .Columns(0).Visible = False
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(6).Visible = False
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            .RowTemplate.Height = 40
        End With
        ' dgvTrans copies the kitchen layout but keeps the default row height.
        With dgvTrans
            .BorderStyle = BorderStyle.FixedSingle
            .Columns.Add("id", "Unique ID")
            .Columns.Add("image", "X")
            .Columns.Add("qty", "#")
            .Columns.Add("name", "Item Name")
            .Columns.Add("price", "Price")
            .Columns.Add("total", "Total")
            .Columns.Add("itemID", "Item ID")
            .Columns(1).Visible = False
            .Columns(2).Width = 10
            .Columns(4).Width = 30
            .Columns(5).Width = 30
            .Columns(0).Visible = False
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(6).Visible = False
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        pnlMenu.Visible = True
        'find tax rates
        SQL = "SELECT taxcode_id, taxcode_name FROM menu_taxcodes ORDER BY taxcode_id"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader
            ' GetString(1) reads the name column. A NULL or non-string value throws and lands in
            ' the Catch, leaving the list with the names read so far.
            Do While myReader.Read = True
                txtTaxRate.Items.Add(myReader.GetString(1))
            Loop
            myReader.Close()
            myCommand.Dispose()
            myConn.Close()
            myConn.Dispose()
        Catch myerror As Exception
            MessageBox.Show(myerror.Message)
            ErrorLog.AppEventLog(myerror, "")
            myConn.Dispose()
        End Try
        ' Only "Y" keeps the scan button. The empty Y branch leaves it as designed, and every
        ' other value, including empty, hides it.
        SQL = "SELECT scanner FROM settings_pos"
        Select Case Query.SelectString(SQL, 0)
            Case "Y"

            Case Else
                btnScan.Visible = False
        End Select
        ' The pole display object is taken from formLogin only when this terminal has a pole
        ' display.
        If My.Settings.pole_display = True Then
            'check if pole display is on
            VFDDisplay = formLogin.VFDDisplay
        End If
        ' The two default-customer buttons are labelled with customers 2 and 3, each as decrypted
        ' first name, a space, then last name.
        SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = 2"
        btnDefault.Text = "Use " & Query.SelectString(SQL, 0)
        SQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id = 3"
        btnDefault2.Text = "Use " & Query.SelectString(SQL, 0)
        ' These store-level switches run after the panel widths were set. The takeout and delivery
        ' switches are also checked when the panel buttons are counted.
        If Query.GetSetting("takeout", "settings_pos", False, "") = "N" Then
            btnTakeout.Visible = False
            btnPendTakeout.Visible = False
        End If
        If Query.GetSetting("delivery", "settings_pos", False, "") = "N" Then
            btnDelivery.Visible = False
            btnPendDelivery.Visible = False
        End If
        ' Turning off gift card processing hides the gift card button and also grays and disables
        ' the sell button, using the same Tag-then-theme order as above.
        If Query.GetSetting("giftcard_proc", "settings_pos", False, "") = "N" Then
            btnGiftCards.Visible = False
            btnGiftcardSell.Tag = "btnColorLightGray"
            frmLogin.applyButtonTheme(btnGiftcardSell)
            btnGiftcardSell.Enabled = False
        End If
        ' section is assigned before PopulateSections and PopulateTables are called. A
        ' first_section of 0 falls back to section 1.
        If My.Settings.station_tables = True Then
            If My.Settings.first_section <> 0 Then
                section = My.Settings.first_section
            Else
                section = 1
            End If
            PopulateSections()
            PopulateTables()
        End If
        ' An empty start_order means no automatic order, "B" goes to the bar tab branch below, and
        ' any other value opens a quick-service order here. skip_start True skips both branches.
        ' For example, start_order "N" opens an order with an empty method.
        If My.Settings.start_order <> "" And My.Settings.start_order <> "B" And skip_start = False Then
            ' method has not been set yet in this branch, so this test sees the value it held
            ' before the load. The same test is repeated after method is assigned.
            If method = "U" Then
                If My.Settings.dual_drive_thru = True And My.Settings.dual_drive_thru_separate = False Then
                    btnPendingDrive.Visible = True
                End If
            End If
            editOrder = False
            ' With a till, the user must be assigned to it (GetTillUser not 0) or bank_dinein must
            ' be "Y". Without a till, bank_dinein must be "Y". Otherwise a dialog is shown,
            ' mainLoaded is set, and the handler exits with no order started, after all the setup
            ' above has already run.
            If My.Settings.has_till = True Then
                If Till.GetTillUser(userID, My.Settings.terminal) = 0 Then
                    If Not Query.GetSetting("bank_dinein", "settings_pos", False, "") = "Y" Then
                        Dim noTill As New frmDialog("You are not assigned to this till and personal banks are not allowed on this order type.")
                        ' Try/Finally disposes the dialog even if ShowDialog throws.
                        Try
                            noTill.ShowDialog()
                        Finally
                            noTill.Dispose()
                        End Try
                        formLogin.mainLoaded = True
                        Exit Sub
                    End If
                End If
            Else
                If Not Query.GetSetting("bank_dinein", "settings_pos", False, "") = "Y" Then
                    Dim noTill As New frmDialog("Till not configured on this terminal and personal banks are not allowed on this order type.")
                    Try
                        noTill.ShowDialog()
                    Finally
                        noTill.Dispose()
                    End Try
                    formLogin.mainLoaded = True
                    Exit Sub
                End If
            End If

            ' Switches from the pending and order-type views to the order and cart panels, then
            ' resets the cart before the new ids are assigned.
            pnlTakeoutPending.Visible = False
            pnlDriveThruPending.Visible = False
            pnlDrivePending.Visible = False
            pnlOrderType.Visible = False
            pnlDelivery.Visible = False
            pnlOrder.Visible = True
            btnCurrentOrder.Visible = False
            pnlCart.Visible = True
            pnlCartReset()
            'set intial method, orderID, and customerID
            Dim newOrders As New MELRATRA.Orders(myConnString)
            ' Both the order id and the unique id are issued for this terminal. Customer 1 and
            ' address 0 are the starting values for a walk-in order.
            orderID = newOrders.CreateOrderID(My.Settings.terminal)
            uniqueID = newOrders.GetUniqueID(My.Settings.terminal)
            customerID = 1
            ' "N" maps to an empty method, so the order opens with no type; other codes such as
            ' "U" pass through unchanged.
            If My.Settings.start_order = "N" Then
                method = ""
            Else
                method = My.Settings.start_order
            End If

            addressID = 0
            catNum = 1
            ' StartNewOrder and ShowItems run only after orderID, uniqueID, customerID, method,
            ' addressID and catNum are assigned here.
            StartNewOrder()
            pnlOrderType.Visible = False
            ' Every new order starts on ticket 1. The integer is converted to text for the button.
            ticketID = 1
            btnTIcket.Text = 1
            btnTicketShow.Text = "Ticket #" & ticketID
            ShowItems(dgvCart, orderID, False, False)
            btnCheckout.Visible = True
            btnSaveOrder.Visible = True
            pnlOptions.Visible = False
            With btnSchedule
                .Tag = "btnColorOrange"
                .Enabled = True
                frmLogin.applyButtonTheme(btnSchedule)
            End With
            ' After this line btnSaveOrder ends up visible only for a drive-thru ("U") order on a
            ' dual drive-thru terminal. Every other method leaves it hidden.
            btnSaveOrder.Visible = False
            ' Drive-thru orders hide the quick-service panel. With dt_simple set to "Y" they show
            ' continue, end and send; otherwise continue and end are hidden.
            If method = "U" Then
                'drive thru
                If My.Settings.dual_drive_thru = True And My.Settings.dual_drive_thru_separate = False Then
                    btnPendingDrive.Visible = True
                End If
                If Query.GetSetting("dt_simple", "settings_pos", False, "") = "Y" Then
                    btnContinue.Visible = True
                    btnEnd.Visible = True
                    btnSendDT.Visible = True
                    If My.Settings.dual_drive_thru = True Then
                        btnSaveOrder.Visible = True
                    End If
                Else
                    If My.Settings.dual_drive_thru = True Then
                        btnSaveOrder.Visible = True
                    End If
                    btnContinue.Visible = False
                    btnEnd.Visible = False

                End If

                pnlQS.Visible = False
            Else
                ' For other methods, qs_cont "Y" shows continue, end and send and hides
                ' send-for-here. Otherwise qs_send alone decides whether send-for-here is shown.
                If Query.GetSetting("qs_cont", "settings_pos", False, "") = "Y" Then
                    btnSendForHere.Visible = False
                    btnContinue.Visible = True
                    btnEnd.Visible = True
                    btnSendDT.Visible = True
                Else
                    If Query.GetSetting("qs_send", "settings_pos", False, "") = "Y" Then
                        btnSendForHere.Visible = True
                    Else
                        btnSendForHere.Visible = False
                    End If
                End If
            End If
        ElseIf My.Settings.start_order = "B" And skip_start = False Then
            editOrder = False
            ' When guest counts are required, any result other than OK exits before a tab is
            ' created and without setting mainLoaded. Finally still disposes the dialog on that
            ' exit.
            If Query.GetSetting("numguests_bar", "settings_pos", False, "") = "Y" Then
                Dim frmGuests As New frmGuests
                frmGuests.formMain = Me
                Try
                    If Not frmGuests.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                Finally
                    frmGuests.Dispose()
                End Try
            End If
            pnlTakeoutPending.Visible = False
            pnlDriveThruPending.Visible = False
            pnlDrivePending.Visible = False
            pnlDrivePending.Visible = False
            pnlDelivery.Visible = False
            pnlOrder.Visible = True
            btnCurrentOrder.Visible = False
            pnlCart.Visible = True
            pnlCartReset()

            'set intial method, orderID, and customerID
            orderID = New MELRATRA.Orders(myConnString).CreateOrderID(My.Settings.terminal)
            uniqueID = Order.GetUniqueID(My.Settings.terminal)
            customerID = 1
            method = "B"

            addressID = 0
            ticketID = 1
            btnTIcket.Text = 1
            btnTicketShow.Text = "Ticket #" & ticketID
            ' tabID is cleared here and replaced below with the id of the row this branch inserts.
            tabID = 0
            catNum = 1
            StartNewOrder()
            pnlOrderType.Visible = False
            ShowItems(dgvCart, orderID, False, False)
            ' In this branch btnSaveOrder ends visible. Scheduling is grayed and disabled for bar
            ' tabs, while the quick-service path enables it in orange.
            btnSaveOrder.Visible = False
            btnCheckout.Visible = True
            btnSaveOrder.Visible = True
            pnlOptions.Visible = False
            With btnSchedule
                .Tag = "btnColorLightGray"
                .Enabled = False
                frmLogin.applyButtonTheme(btnSchedule)
            End With
            ' Apostrophes in the terminal name are doubled so it can sit inside SQL string
            ' literals. The same value is used in the UPDATE and the INSERT.
            Dim terminalSql As String = Replace(My.Settings.terminal, "'", "''")
            ' This terminal's unsaved tabs whose order is not in pending_order are set to status
            ' 'X'. It runs before the INSERT, so the new tab is never caught by it.
            SQL = "UPDATE orders_tabs SET status = 'X' WHERE terminal = '" & terminalSql & "' AND saved = 'N' AND order_id NOT IN (SELECT id FROM pending_order)"
            Query.NonQuery(SQL)
            ' The query returns the decrypted first and last names as two columns, read as column
            ' 0 and column 1. userID is joined in unquoted as a number.
            SQL = "SELECT CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = " & userID
            Dim name As String = "Started By " & Query.SelectString(SQL, 0) & " " & Query.SelectString(SQL, 1)
            ' The new tab opens with status 'O', total 0 and "Started By" plus the employee name
            ' as its customer first name, with apostrophes doubled. The date is a 14-digit
            ' yyyyMMddHHmmss number inserted without quotes.
            SQL = "INSERT INTO orders_tabs (order_id, status, total, customer_fname, customer_lname, customer_id, troutID, numGuests, employee_id, date, terminal) VALUES ('" & orderID & "','O',0,'" & Replace(name, "'", "''") & "','','0','0','" & numGuests & "'," & userID & "," & Format(Now, "yyyyMMddHHmmss") & ",'" & terminalSql & "')"
            Query.NonQuery(SQL)
            ' The tab id is found by looking up the row just inserted through its order_id.
            SQL = "SELECT tab_id FROM orders_tabs WHERE order_id = " & orderID
            tabID = Query.SelectInteger(SQL, 0)
        End If
        ' Reached after the default setup and after either start branch. The till exits set this
        ' flag themselves, and a cancelled guest dialog leaves without setting it.
        formLogin.mainLoaded = True
    End Sub

End Class
