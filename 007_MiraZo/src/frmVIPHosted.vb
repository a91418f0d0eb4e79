' Shows a VIP cardholder's point balances and lists today's active VIP rewards as buttons, each
' coloured by whether the card has enough points for it. Clicking an available reward shows its
' details, and confirming applies it to the current order through Cart and deducts the points.
' Clicking a reward already on the order removes it and returns its points. couponID carries the
' chosen reward from CouponClick to Button18_Click, and formMain must be assigned before the form
' loads because PopulateRewards reads its order and ticket ids.
Imports MELRATRA
Imports System.Data.SqlClient
Public Class frmVIPHosted
    ''' <summary>
    ''' Source of the name and balances shown, and the object whose UsePoints and AddPoints change
    ''' the points.
    ''' </summary>
    Private mVIPCard As VIPCard
    Private mSQL As String
    Private mConnString As String = Security.returnConnStr("")
    Private mConn As SqlConnection
    Private mCommand As SqlCommand
    Private mReader As SqlDataReader
    Private mQuery As Query = New Query(mConnString)
    ''' <summary>
    ''' Untyped (Object) copies of the card's balances, converted with CInt when compared against a
    ''' reward's cost.
    ''' </summary>
    Private mPointsTotal
    Private mPointsAvailable
    Public formMain As frmMain
    ''' <summary>
    ''' Set from the clicked button's Tag; Button18_Click applies whichever reward was last opened
    ''' in the detail panel.
    ''' </summary>
    Private couponID As Integer
    Private Cart As New Cart(mConnString)
    ''' <summary>
    ''' Labels are filled here, before Load; the reward buttons are built later in frmVip_Load.
    ''' </summary>
    Public Sub New(ByVal VIPCard As VIPCard)
        InitializeComponent()
        mVIPCard = VIPCard
        lblVIP.Text = "VIP Card Member: " + mVIPCard._fName + " " + mVIPCard._lName
        LoadPoints()
    End Sub
    ''' <summary>
    ''' Re-reads the card's total, used and available fields into the labels; it is called again
    ''' after points are added.
    ''' </summary>
    Public Sub LoadPoints()
        mPointsTotal = mVIPCard._pointsTotal
        lblPointsTotal.Text = mPointsTotal
        lblPointsUsed.Text = mVIPCard._pointsUsed
        mPointsAvailable = mVIPCard._pointsAvailable
        lblPointsAvailable.Text = mPointsAvailable

    End Sub

    ''' <summary>
    ''' Closes with OK without changing the order.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub PopulateRewards()
        flwCoups.Controls.Clear()
        ' Digits run year, month, day, so comparing them as text gives the same order as comparing
        ' the dates.
        Dim currDate As String = Format(Now(), "yyyyMMdd")
        mSQL = "SELECT coupon_id, title, condition_variable, condition_coup FROM coupons_advanced WHERE start_date <= @currDate AND expiration_date >= @currDate AND vip = 'Y' ORDER BY condition_variable"
        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mCommand.Parameters.AddWithValue("@currDate", currDate)
            mReader = mCommand.ExecuteReader()
            While mReader.Read()
                ' Looks for this reward on the current order and ticket; a result equal to the
                ' row's coupon id means it is already applied.
                mSQL = "SELECT coupon_id FROM orders_coupons WHERE order_id = '" & formMain.orderID & "' AND ticket_id = '" & formMain.ticketID & "' AND coupon_id = '" & mReader.GetValue(0) & "'"
                Dim btn As New Button
                With btn
                    .Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                    .ForeColor = Color.White
                    .Text = mReader.GetString(1) & vbNewLine & mReader.GetValue(2) & " Points"
                    .Tag = mReader.GetValue(0)
                    .Size = New Size(122, 66)
                    .FlatAppearance.BorderSize = 0
                    .FlatStyle = FlatStyle.Flat
                    .Visible = True
                End With
                ' The type decides which balance is checked; a row with any other code gets a
                ' button with no image and no click handler.
                Dim typeAndCond As String = mReader.GetString(3).Trim()
                Select Case typeAndCond
                    Case "VP"
                        Dim pointsNeeded As Decimal = mReader.GetValue(2)
                        ' Greater-than-or-equal: with 500 points available, a 500-point reward
                        ' is selectable. One point less (499) shows red and disabled.
                        If CInt(mPointsAvailable) >= pointsNeeded Then
                            ' An applied reward gets the checked image and opens removal;
                            ' otherwise clicking it opens the detail panel.
                            If mQuery.SelectInteger(mSQL, 0) = mReader.GetValue(0) Then
                                btn.BackgroundImage = My.Resources.menu_button_blue_checked
                                AddHandler btn.Click, AddressOf RemoveCoupon
                            Else
                                btn.BackgroundImage = My.Resources.menu_button_blue
                                AddHandler btn.Click, AddressOf CouponClick
                            End If
                        Else
                            btn.BackgroundImage = My.Resources.menu_button_red
                            btn.Enabled = False
                        End If
                    ' Checks the total rather than the available balance: with 800 total and 200
                    ' available, a 500-point VT reward is selectable while a 500-point VP reward
                    ' is red.
                    Case "VT"
                        Dim pointsNeeded As Decimal = mReader.GetValue(2)
                        If CInt(mPointsTotal) >= pointsNeeded Then
                            If mQuery.SelectInteger(mSQL, 0) = mReader.GetValue(0) Then
                                btn.BackgroundImage = My.Resources.menu_button_blue_checked
                                AddHandler btn.Click, AddressOf RemoveCoupon
                            Else
                                btn.BackgroundImage = My.Resources.menu_button_blue
                                AddHandler btn.Click, AddressOf CouponClick
                            End If
                        Else
                            btn.BackgroundImage = My.Resources.menu_button_red
                            btn.Enabled = False
                        End If
                End Select
                ' Every row gets a button, including disabled and unrecognised ones.
                flwCoups.Controls.Add(btn)
                flwCoups.Visible = True

            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As SqlException
            MessageBox.Show("I regret to inform you that there has been an error. " & vbCrLf & "If you see this message again, please contact technical support. " & vbCrLf & "Error Description: " & ex.Message)
            mConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Only shows the reward's title and details; nothing is applied until the panel's apply button
    ''' is clicked.
    ''' </summary>
    Private Sub CouponClick(ByVal sender As Object, ByVal e As EventArgs)
        couponID = CType(sender, Button).Tag
        mSQL = "SELECT title, details FROM coupons_advanced WHERE coupon_id = '" & couponID & "'"
        lblName.Text = mQuery.SelectString(mSQL, 0)
        lblDesc.Text = mQuery.SelectString(mSQL, 1)
        pnlCoupDetail.Visible = True
    End Sub

    ''' <summary>
    ''' Asks for confirmation first, and any answer other than Yes leaves the order unchanged.
    ''' </summary>
    Private Sub RemoveCoupon(ByVal sender As Object, ByVal e As EventArgs)
        couponID = CType(sender, Button).Tag
        Using confirm As New frmConfirm("Are you sure you would like to remove this coupon from the order?", False, "", "")
            If confirm.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End Using

        couponID = CType(sender, Button).Tag
        mSQL = "DELETE FROM orders_coupons WHERE coupon_id = '" & couponID & "' AND order_id = '" & formMain.orderID & "' AND ticket_id = '" & formMain.ticketID & "'"
        mQuery.NonQuery(mSQL)
        ' Column 0 is the point cost and column 1 is the type code.
        mSQL = "SELECT condition_variable, condition_coup FROM coupons_advanced WHERE coupon_id = " & couponID
        ' VT rewards never deduct points, so removing one returns nothing; other types get their
        ' cost back through UsePoints, with -1 as the order argument.
        If mQuery.SelectString(mSQL, 1).Trim <> "VT" Then
            mVIPCard.UsePoints(mQuery.SelectInteger(mSQL, 0), couponID, -1)
        End If

        ' Closes after a single removal, so the list is rebuilt only when the form is opened
        ' again.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hides the detail panel without applying the reward.
    ''' </summary>
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        pnlCoupDetail.Visible = False
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        mSQL = "SELECT manager FROM coupons_advanced WHERE coupon_id = '" & couponID & "'"
        ' Rewards flagged "Y" for manager need the password dialog to return OK before they are
        ' applied.
        If mQuery.SelectString(mSQL, 0) = "Y" Then
            Using password As New frmPassword("Apply coupon?", 0, "Main", "coupon", True, "") With {.formLogin = formMain.formLogin, .formMain = formMain}
                If password.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        End If

        ' Adds the reward to the order and ticket, along with the current user and manager ids.
        Cart.ApplyCoupon(couponID, CInt(formMain.orderID), formMain.ticketID, CInt(formMain._UserID), formMain.managerID)
        'Record points used for coupons_advanced
        mSQL = "SELECT condition_variable, condition_coup FROM coupons_advanced WHERE coupon_id = " & couponID
        ' Only non-VT rewards use up points, and the current order id is recorded with the
        ' deduction.
        If mQuery.SelectString(mSQL, 1).Trim <> "VT" Then
            mVIPCard.UsePoints(mQuery.SelectInteger(mSQL, 0), couponID, CInt(formMain.orderID))
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the buttons here, so formMain's order and ticket ids must already be set.
    ''' </summary>
    Private Sub frmVip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateRewards()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The number pad writes into txtPoints; cancelling here or at the password prompt leaves
        ' the balance unchanged.
        Using numPad As New frmNumPad("Enter Points to Add", False, False) With {.textBox = txtPoints}
            If numPad.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using

        Using password As New frmPassword("Add " & txtPoints.Text & " Points to VIP", 0, "VIP", "vip_points", True, "") With {.formMain = formMain, .formLogin = formMain.formLogin}
            If password.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using

        ' The entered text is converted with CInt, then the labels are refreshed from the card.
        mVIPCard.AddPoints(CInt(txtPoints.Text), 0, 0)
        LoadPoints()
    End Sub
End Class
