' Starts a new order in one of three service modes, and each handler follows the same sequence:
' leave edit mode, hide the pending-order panels, get an order ID and unique ID from
' MELRATRA.Orders for the configured terminal, set the method code, call StartNewOrder and redraw
' the cart grid with ShowItems. Dine-in ("D") skips customer entry and opens the order and cart
' panels directly. Takeout ("T") and delivery ("V") clear the previous customer and show the
' customer panel. They may also open the caller ID form and add a fee line before any items. All
' three reset the ticket to 1 and re-enable the schedule button under the orange theme tag.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub DineIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDineIn.Click
        editOrder = False

        pnlTakeoutPending.Visible = False
        pnlDriveThruPending.Visible = False
        pnlDrivePending.Visible = False

        pnlDelivery.Visible = False


        pnlOrder.Visible = True
        btnCurrentOrder.Visible = False
        pnlCart.Visible = True
        pnlCartReset()
        Dim myOrder As New MELRATRA.Orders(myConnString)
        ' The order ID is created before StartNewOrder and ShowItems, which read the form-level
        ' orderID. Dine-in sets a fixed customerID of 1 and addressID of 0 instead of using the
        ' customer panel.
        orderID = myOrder.CreateOrderID(My.Settings.terminal)
        uniqueID = myOrder.GetUniqueID(My.Settings.terminal)
        customerID = 1
        method = "D"
        addressID = 0
        catNum = 1
        StartNewOrder()

        pnlOrderType.Visible = False
        ' Every new order starts at ticket 1, and the value is shown on both ticket buttons.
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
        End With

        frmLogin.applyButtonTheme(btnSchedule)


    End Sub

    Private Sub Takeout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTakeout.Click
        editOrder = False
        method = "T"
        pnlDelivery.Visible = False
        pnlTakeoutPending.Visible = False
        pnlDriveThruPending.Visible = False
        pnlDrivePending.Visible = False
        CleanCustomer()

        pnlCustomer.Visible = True

        ' The caller ID form opens only when both the takeout-specific setting and the global
        ' caller_id setting are "Y". VB's And evaluates both lookups.
        If Query.GetSetting("caller_id_takeout", "settings_pos", False, "") = "Y" And Query.GetSetting("caller_id", "settings_pos", False, "") = "Y" Then
            formLogin.formCallerID.Show()
        End If
        If Query.GetSetting("default_customer", "settings_pos", False, "") = "Y" Then
            btnDefault.Visible = True
            btnDefault2.Visible = True
        End If

        Dim myOrder As New MELRATRA.Orders(myConnString)
        orderID = myOrder.CreateOrderID(My.Settings.terminal)
        uniqueID = myOrder.GetUniqueID(My.Settings.terminal)
        addressID = 0

        ' The fee line is added only when takeoutFee is nonzero. With type "F" it carries that
        ' setting as the amount, so 2.50 adds 2.50. Any other type still adds the line, but with
        ' amount 0.
        If Query.GetSettingNum("takeoutFee", "settings_pos") <> 0 Then
            If Query.GetSetting("takeoutFeeType", "settings_pos", False, "") = "F" Then
                Cart.AddFee(CInt(orderID), CDec(Query.GetSettingNum("takeoutFee", "settings_pos")), uniqueID, My.Settings.terminal, "Takeout Fee")
            Else
                Cart.AddFee(CInt(orderID), CDec(0), uniqueID, My.Settings.terminal, "Takeout Fee")
            End If
        End If
        ' uniqueID is fetched again after the fee may have used the first value, so later cart
        ' lines get the newly returned one.
        uniqueID = myOrder.GetUniqueID(My.Settings.terminal)
        catNum = 1
        StartNewOrder()
        ShowItems(dgvCart, orderID, False, False)

        pnlOrderType.Visible = False
        ticketID = 1
        btnTIcket.Text = 1
        btnTicketShow.Text = "Ticket #" & ticketID
        lblAddress2.Visible = False

        btnCheckout.Visible = True
        btnSaveOrder.Visible = True
        pnlOptions.Visible = False
        With btnSchedule
            .Tag = "btnColorOrange"
            .Enabled = True
        End With
        frmLogin.applyButtonTheme(btnSchedule)

    End Sub

    Private Sub Delivery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelivery.Click
        editOrder = False
        method = "V"
        pnlDelivery.Visible = False
        pnlTakeoutPending.Visible = False
        pnlDriveThruPending.Visible = False
        pnlDrivePending.Visible = False
        CleanCustomer()

        If Query.GetSetting("caller_id_delivery", "settings_pos", False, "") = "Y" And Query.GetSetting("caller_id", "settings_pos", False, "") = "Y" Then
            formLogin.formCallerID.Show()
        End If
        ' Delivery always hides the default-customer buttons.
        btnDefault.Visible = False
        btnDefault2.Visible = False
        pnlCustomer.Visible = True

        Dim myOrder As New MELRATRA.Orders(myConnString)
        orderID = myOrder.CreateOrderID(My.Settings.terminal)
        uniqueID = myOrder.GetUniqueID(My.Settings.terminal)
        addressID = 0


        pnlCustomer.Visible = True
        pnlOrderType.Visible = False
        ticketID = 1
        btnTIcket.Text = 1
        btnTicketShow.Text = "Ticket #" & ticketID
        lblAddress2.Visible = False

        ' Same rule as takeout, but using deliveryFee and deliveryFeeType.
        If Query.GetSettingNum("deliveryFee", "settings_pos") <> 0 Then
            If Query.GetSetting("deliveryFeeType", "settings_pos", False, "") = "F" Then
                Cart.AddFee(CInt(orderID), CDec(Query.GetSettingNum("deliveryFee", "settings_pos")), uniqueID, My.Settings.terminal, "Delivery Fee")
            Else
                Cart.AddFee(CInt(orderID), CDec(0), uniqueID, My.Settings.terminal, "Delivery Fee")
            End If
        End If

        StartNewOrder()
        ShowItems(dgvCart, orderID, False, False)
        ' Here uniqueID is refreshed after StartNewOrder and ShowItems, not before them as in
        ' takeout.
        uniqueID = myOrder.GetUniqueID(My.Settings.terminal)

        btnCheckout.Visible = True
        btnSaveOrder.Visible = True
        pnlOptions.Visible = False
        With btnSchedule
            .Tag = "btnColorOrange"
            .Enabled = True
        End With
        frmLogin.applyButtonTheme(btnSchedule)
    End Sub

End Class
