Imports System.Data.SqlClient

''' <summary>
''' Shows a VIP card holder's name, discount percentage and point balances, and lets staff apply or
''' remove VIP reward coupons on the current order. It also lets staff change the percentage or add
''' points by hand. The constructor loads the labels and point balances before the Load event builds
''' the reward buttons, because each button's state depends on those balances. Clicking an unapplied
''' reward fills a detail panel and stores its id in couponID, which the apply button then reads.
''' Applying or removing a coupon writes point ledger rows and closes the form with OK; the order
''' comes from formMain.
''' </summary>
Public Class frmVip

    Private mVipCardID As Integer
    ''' <summary>
    ''' Scratch SQL text reused by every method, so each query must be built immediately before it
    ''' runs.
    ''' </summary>
    Private mSQL As String
    Private mConnString As String = MELRATRA.Security.returnConnStr("")
    Private mConn As SqlConnection
    Private mCommand As SqlCommand
    Private mReader As SqlDataReader
    Private mQuery As New MELRATRA.Query(mConnString)
    ''' <summary>
    ''' Typed as Object and filled by LoadPoints; PopulateRewards compares coupon costs against
    ''' these two fields.
    ''' </summary>
    Private mPointsTotal
    Private mPointsAvailable
    Public formMain As frmMain
    ''' <summary>
    ''' Set by CouponClick or RemoveCoupon; the apply button relies on CouponClick having run first
    ''' so it applies the coupon whose details are shown.
    ''' </summary>
    Private couponID As Integer
    Private Cart As New MELRATRA.Cart(mConnString)

    Public Sub New(ByVal vipCardID As Integer)

        ' This call is required by the designer.
        InitializeComponent()
        ' Applies the shared login-form look and theme to this form and its controls before any
        ' data is loaded.
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Controls)
        ' Add any initialization after the InitializeComponent() call.

        mVipCardID = vipCardID
        ' The name columns are stored encrypted, so they are decrypted with DECRYPTBYPASSPHRASE
        ' and cast to varchar before the first and last names are joined with a space.
        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) +' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE vip_card_id = " & mVipCardID
        lblVIP.Text = "VIP Card Member: " & mQuery.SelectString(mSQL, 0)
        ' Must run in the constructor so the point fields are filled before frmVip_Load calls
        ' PopulateRewards.
        LoadPoints()
        mSQL = "SELECT percent_off FROM customers_vip WHERE vip_card_id = " & mVipCardID
        lblPercent.Text = mQuery.SelectInteger(mSQL, 0) & "%"
    End Sub

    ''' <summary>
    ''' Available points are lifetime earned minus the sum of the used ledger, e.g. 500 earned and
    ''' 120 used gives 380 available.
    ''' </summary>
    Public Sub LoadPoints()
        mSQL = "SELECT SUM(points) FROM customers_vip_points WHERE vip_card_id = " & mVipCardID
        mPointsTotal = mQuery.SelectInteger(mSQL, 0)
        lblPointsTotal.Text = mPointsTotal
        mSQL = "SELECT SUM(points) FROM customers_vip_points_used WHERE vip_card_id = " & mVipCardID
        lblPointsUsed.Text = mQuery.SelectInteger(mSQL, 0)
        ' Runs the used-points query a second time rather than reusing the label value, so the
        ' subtraction works on a number and not on label text.
        mPointsAvailable = mPointsTotal - mQuery.SelectInteger(mSQL, 0)
        lblPointsAvailable.Text = mPointsAvailable
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Closing with OK tells the caller the dialog finished normally.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Manager authorisation comes first; cancelling either the password or the number pad leaves
    ''' the stored percentage unchanged.
    ''' </summary>
    Private Sub btnManual_Click(sender As Object, e As EventArgs) Handles btnManual.Click
        Dim formPassword As New frmPassword("Change Percentage Off for VIP Card", MELRATRA.Security.password_level.vip, MELRATRA.Logs.Classes.VIP, _
                                            MELRATRA.Logs.Entries.vip_percent, True, "")
        formPassword.formMain = formMain
        formPassword.formLogin = formMain.formLogin
        Using formPassword
            If formPassword.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
        End Using

        Dim formNumPad As New frmNumPad("Enter Percentage Off", False, False)
        formNumPad.textBox = txtPercent
        Using formNumPad
            If formNumPad.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
        End Using
        ' Apostrophes are doubled so the typed value cannot end the quoted SQL literal.
        mSQL = "UPDATE customers_vip SET percent_off = '" & txtPercent.Text.Replace("'", "''") & "' WHERE vip_card_id = " & mVipCardID
        mQuery.NonQuery(mSQL)
        ' The label is refreshed from the typed text instead of re-reading the database.
        lblPercent.Text = txtPercent.Text & "%"
    End Sub

    Private Sub PopulateRewards()
        flwCoups.Controls.Clear()
        ' yyyyMMdd strings sort in date order, so the string comparisons below pick coupons whose
        ' start and expiration dates include today.
        Dim formattedDate As String = Format(Now, "yyyyMMdd")
        ' Ordering by condition_variable lists rewards from cheapest to most expensive in points.
        mSQL = "SELECT coupon_id, title, condition_variable, condition_coup FROM coupons_advanced WHERE start_date <= '" & formattedDate & "' AND expiration_date >= '" & formattedDate & "' AND vip = 'Y' ORDER BY condition_variable"
        Dim btnCoup As Button
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()
            While mReader.Read()
                'Query to see if coupon has already been applied to current order
                mSQL = "SELECT coupon_id FROM orders_coupons WHERE " & _
                    "order_id = '" & formMain.orderID & "' AND ticket_id = '" & formMain.ticketID & "' AND " & _
                    "coupon_id = '" & mReader.GetValue(0) & "'"

                ' Each reward becomes a fixed-size flat button whose Tag holds the coupon id for
                ' the click handlers.
                btnCoup = New Button()
                With btnCoup
                    .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                    .ForeColor = Color.White
                    .Text = mReader.GetString(1) & vbNewLine & mReader.GetValue(2) & " Points"
                    .Tag = mReader.GetValue(0)
                    .Size = New Size(122, 66)
                    .FlatAppearance.BorderSize = 0
                    .FlatStyle = FlatStyle.Flat
                    .Visible = True
                End With
                ' VP rewards are gated on available points and VT rewards on lifetime total; a
                ' coupon with any other code still gets a button, but with no image and no click
                ' handler.
                Select Case mReader.GetString(3).Trim
                    Case "VP"
                        If mPointsAvailable >= mReader.GetValue(2) Then
                            ' The check query reads column 0 of orders_coupons; a match with this
                            ' coupon id means it is already on the order, so the button shows a
                            ' check and clicking it removes the coupon.
                            If mQuery.SelectInteger(mSQL, 0) = mReader.GetValue(0) Then
                                btnCoup.BackgroundImage = My.Resources.menu_button_blue_checked
                                AddHandler btnCoup.Click, AddressOf RemoveCoupon
                            Else
                                btnCoup.BackgroundImage = My.Resources.menu_button_blue
                                AddHandler btnCoup.Click, AddressOf CouponClick
                            End If
                        Else
                            ' Rewards the customer cannot yet afford are shown in red and
                            ' disabled.
                            btnCoup.BackgroundImage = My.Resources.menu_button_red
                            btnCoup.Enabled = False
                        End If
                    Case "VT"
                        If mPointsTotal >= mReader.GetValue(2) Then
                            If mQuery.SelectInteger(mSQL, 0) = mReader.GetValue(0) Then
                                btnCoup.BackgroundImage = My.Resources.menu_button_blue_checked
                                AddHandler btnCoup.Click, AddressOf RemoveCoupon
                            Else
                                btnCoup.BackgroundImage = My.Resources.menu_button_blue
                                AddHandler btnCoup.Click, AddressOf CouponClick
                            End If
                        Else
                            btnCoup.BackgroundImage = My.Resources.menu_button_red
                            btnCoup.Enabled = False
                        End If
                End Select

                flwCoups.Controls.Add(btnCoup)
                flwCoups.Visible = True
            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlException
            MessageBox.Show("I regret to inform you that there has been an error. " & vbNewLine & _
                            "If you see this message again, please contact technical support. " & vbNewLine & _
                            "Error Description: " & ex.Message)
            mConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the coupon's title and details in the panel and remembers the id for the apply button.
    ''' </summary>
    Private Sub CouponClick(sender As Object, e As EventArgs)
        couponID = CInt(CType(sender, Button).Tag)
        mSQL = "SELECT title, details FROM coupons_advanced WHERE coupon_id = '" & couponID & "'"
        lblName.Text = mQuery.SelectString(mSQL, 0)
        lblDesc.Text = mQuery.SelectString(mSQL, 1)
        pnlCoupDetail.Visible = True
    End Sub

    Private Sub RemoveCoupon(sender As Object, e As EventArgs)
        couponID = CInt(CType(sender, Button).Tag)
        Dim formConfirm As New frmConfirm("Are you sure you would like to remove this coupon from the order?", False, "", "")
        Using formConfirm
            If formConfirm.ShowDialog <> Windows.Forms.DialogResult.Yes Then Return
        End Using
        ' Reads the id again from the clicked button after the confirmation, so couponID matches
        ' this button.
        couponID = CInt(CType(sender, Button).Tag)
        mSQL = "DELETE FROM orders_coupons WHERE coupon_id = '" & couponID & "' AND order_id = '" & formMain.orderID & "' AND ticket_id = '" & formMain.ticketID & "'"
        mQuery.NonQuery(mSQL)

        'Determine the amount of points to be returned
        mSQL = "SELECT condition_variable, condition_coup FROM coupons_advanced WHERE coupon_id = " & couponID
        ' VT coupons only require a lifetime threshold and spend no points, so only other coupon
        ' types get their cost credited back.
        If mQuery.SelectString(mSQL, 1).Trim <> "VT" Then
            ' The credit is stored as a new earned row with order_id -1, not by deleting the
            ' matching used row.
            mSQL = "INSERT INTO customers_vip_points (vip_card_id, points, date, order_id) VALUES (" & mVipCardID & ",'" & mQuery.SelectInteger(mSQL, 0) & "','" & Format(Now, "yyyyMMddHHmmss") & "',-1)"
            mQuery.NonQuery(mSQL)
        End If

        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Hides the coupon detail panel without applying anything.
    ''' </summary>
    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        pnlCoupDetail.Visible = False
    End Sub

    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        mSQL = "SELECT manager FROM coupons_advanced WHERE coupon_id = '" & couponID & "'"
        ' Coupons flagged manager Y need main-level password approval before they are applied;
        ' otherwise the coupon is applied straight away.
        If mQuery.SelectString(mSQL, 0) = "Y" Then
            Dim formPassword As New frmPassword("Apply coupon?", MELRATRA.Security.password_level.main, MELRATRA.Logs.Classes.main, MELRATRA.Logs.Entries.coupon, True, "")
            formPassword.formLogin = formMain.formLogin
            formPassword.formMain = formMain
            Using formPassword
                If formPassword.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
            End Using
            ' Cart.ApplyCoupon attaches the coupon to the current order and ticket using the
            ' logged-in user and manager ids from formMain.
            Cart.ApplyCoupon(couponID, CInt(formMain.orderID), formMain.ticketID, CInt(formMain._UserID), formMain.managerID)

            'Determine the amount of points to be used
            mSQL = "SELECT condition_variable, condition_coup FROM coupons_advanced WHERE coupon_id = " & couponID
            ' Spends points only for non-VT coupons, recording the coupon's cost against this
            ' order and coupon so the used ledger shows what was redeemed.
            If mQuery.SelectString(mSQL, 1).Trim <> "VT" Then
                mSQL = "INSERT INTO customers_vip_points_used (vip_card_id, points, date, order_id, coupon_id) VALUES ('" & mVipCardID & "','" & _
                mQuery.SelectInteger(mSQL, 0) & "','" & Format(Now, "yyyyMMddHHmmss") & "'," & formMain.orderID & "," & couponID & ")"
                mQuery.NonQuery(mSQL)
            End If

            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        Else
            ' Same application and point-spending steps as the manager branch, without the
            ' password prompt.
            Cart.ApplyCoupon(couponID, CInt(formMain.orderID), formMain.ticketID, CInt(formMain._UserID), formMain.managerID)
            'Determine the amount of points to be used
            mSQL = "SELECT condition_variable, condition_coup FROM coupons_advanced WHERE coupon_id = " & couponID
            If mQuery.SelectString(mSQL, 1).Trim <> "VT" Then
                mSQL = "INSERT INTO customers_vip_points_used (vip_card_id, points, date, order_id, coupon_id) VALUES ('" & mVipCardID & "','" & _
                mQuery.SelectInteger(mSQL, 0) & "','" & Format(Now, "yyyyMMddHHmmss") & "'," & formMain.orderID & "," & couponID & ")"
                mQuery.NonQuery(mSQL)
            End If
            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Builds the reward buttons once, when the form loads; the buttons are not rebuilt after
    ''' LoadPoints refreshes the balances.
    ''' </summary>
    Private Sub frmVip_Load(sender As Object, e As EventArgs) Handles Me.Load
        PopulateRewards()
    End Sub

    ''' <summary>
    ''' The points are entered before authorisation so the password prompt can show the amount being
    ''' added.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim formNumpad As New frmNumPad("Enter Points to Add", False, False)
        formNumpad.textBox = txtPoints
        Using formNumpad
            If formNumpad.ShowDialog <> Windows.Forms.DialogResult.OK Then Return
        End Using
        Dim formPassword As New frmPassword("Add " & txtPoints.Text & " Points to VIP", MELRATRA.Security.password_level.vip, MELRATRA.Logs.Classes.VIP, _
                                             MELRATRA.Logs.Entries.vip_points, True, "")
        formPassword.formMain = formMain
        formPassword.formLogin = formMain.formLogin
        Using formPassword
            If formPassword.ShowDialog <> Windows.Forms.DialogResult.OK Then Return
        End Using

        ' Manual additions use 0 for points_id and order_id, which marks them as separate from
        ' order-earned or refund rows (-1).
        mSQL = "INSERT INTO customers_vip_points (vip_card_id, points, date, points_id, order_id) VALUES (" & mVipCardID & ",'" & txtPoints.Text.Replace("'", "''") & "','" & Format(Now, "yyyyMMddHHmmss") & "','0','0')"
        mQuery.NonQuery(mSQL)
        ' Refreshes the point labels only; reward button states still reflect the balances from
        ' when the form loaded.
        LoadPoints()
    End Sub
End Class
