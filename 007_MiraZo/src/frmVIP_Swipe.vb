''' <summary>
''' Links the current order to a customer found by a swiped or typed VIP card number. On accept, it
''' strips card-track marks from the input, finds the card's id in customers_vip and the customer
''' holding that id, then writes that customer onto the pending order. Depending on
''' formMain._Method, it also writes the customer onto the table or tab record, refreshes formMain
''' and closes with OK. formMain must be set before the form is shown, because the accept and
''' Button3 handlers read and write its fields.
''' </summary>
Public Class frmVIP_Swipe

    Private mSQL As String
    Private mQuery As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    Public formMain As frmMain
    Private mCart As New MELRATRA.Cart(MELRATRA.Security.returnConnStr(""))

    Public Sub New()
        InitializeComponent()
        My.Forms.frmLogin.setFormBackground(Me, True)
        My.Forms.frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub frmGiftcard_Add_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.AcceptButton = btnAccept

    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click

        If txtNumber.Text <> "" Then
            'Scan tracks 1 and 2
            Dim gCard As String = txtNumber.Text
            ' Removing %, ; and ? strips the start and end sentinels of magnetic tracks 1 and 2,
            ' so a swipe of ";12345?" becomes "12345".
            gCard = gCard.Replace("%", "")
            gCard = gCard.Replace(";", "")
            gCard = gCard.Replace("?", "")

            'Find ID of card.
            mSQL = "SELECT vip_card_id FROM customers_vip WHERE card_num = '" & gCard.Replace("'", "''") & "'"
            ' A count of zero means no card matched; otherwise the same query is reused below to
            ' read vip_card_id from its first column.
            If mQuery.NumRows(mSQL) = CDec(0) Then
                Using dialog As New frmDialog("This VIP card could not be found.")
                    dialog.ShowDialog()
                End Using
                ' The box is cleared only in swipe mode, so the next swipe starts empty; a
                ' manually typed number stays for correction.
                If pnlSwipe.Visible Then
                    txtNumber.Clear()
                End If
                Exit Sub
            End If
            Dim levelID As Integer = mQuery.SelectInteger(mSQL, 0)

            'Find customer with this VIP card ID.
            mSQL = "SELECT customer_id FROM customers WHERE vip_card_id = " & levelID
            ' The id is kept on formMain, and the following updates and ShowOrderInfo read it from
            ' there.
            formMain.customerID = mQuery.SelectInteger(mSQL, 0)

            'Update Customer ID tied to order
            mSQL = "UPDATE orders_pending SET customer_id = " & formMain.customerID & " WHERE id = " & formMain.orderID
            mQuery.NonQuery(mSQL)

            ' "L" also updates tables_info by tableID, and "B" updates orders_tabs by orderID; any
            ' other method updates only orders_pending.
            If formMain._Method = "L" Then
                mSQL = "UPDATE tables_info SET customer_id = " & formMain.customerID & " WHERE table_id = " & formMain.tableID
                mQuery.NonQuery(mSQL)
            End If
            If formMain._Method = "B" Then
                mSQL = "UPDATE orders_tabs SET customer_id = " & formMain.customerID & " WHERE order_id = " & formMain.orderID
                mQuery.NonQuery(mSQL)
            End If
            'Update Form Order Info
            formMain.ShowOrderInfo()
            'Close form
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub tmrSwipe_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSwipe.Tick
        ' Refocusing on every tick makes the reader's keystrokes land in txtNumber even after
        ' another control was touched.
        If Not txtNumber.Focused Then
            txtNumber.Focus()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManual.Click

        ' Stopping the timer is what lets focus leave txtNumber for manual entry.
        tmrSwipe.Enabled = False
        pnlSwipe.Visible = False

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub txtEnterNum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumber.Click
        ' With the on-screen keyboard setting on, a click opens frmNumPad bound to the clicked
        ' box.
        If My.Settings.onscreen_keyboard = True Then
            Using frmNumPad As New frmNumPad("", False, False)
                frmNumPad.textBox = sender
                frmNumPad.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub Button2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' A customerID below 4 is treated as no customer chosen; confirming closes with Abort,
        ' while declining leaves this form open.
        If formMain.customerID < 4 Then
            Using DialogCustomerRequired As New frmConfirm("You must first choose a customer.", True, "", "")
                If DialogCustomerRequired.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                Else
                    Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                    Me.Close()
                End If
            End Using
        Else
            Using frmChoose As New frmConfirm("Use existing customer or select new customer?", False, "Use Existing Customer", "Select New Customer")
                ' Any answer other than Yes closes with Abort; Yes closes with Yes.
                If frmChoose.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                    Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                    Me.Close()
                    Exit Sub
                End If
            End Using
            Me.DialogResult = System.Windows.Forms.DialogResult.Yes
            Me.Close()
        End If
    End Sub
End Class
