''' <summary>
''' Looks up a VIP card number, either swiped or typed, and links that card's customer to the main
''' form's current order. On a match it writes the customer id into the pending order and, depending
''' on formMain._Method, into the table or tab record. It then refreshes formMain's order display
''' and closes with OK. A timer keeps focus on the number box until manual entry is chosen. formMain
''' must be set before the form is shown, since the accept and Button3 handlers read it, and the
''' caller tells outcomes apart by the DialogResult values Cancel, Abort and Yes.
''' </summary>
Public Class frmVIPHosted_Swipe
    Private mSQL As String
    Private mQuery As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    Public formMain As frmMain
    Private mCart As New MELRATRA.Cart(MELRATRA.Security.returnConnStr(""))
    ''' <summary>
    ''' The same instance is handed to formMain after a successful lookup, so the main form keeps
    ''' the card that was checked here.
    ''' </summary>
    Dim mVIPCard As New VIPCard

    Private Sub frmGiftcard_Add_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Pressing Enter in the form runs btnAccept_Click.
        Me.AcceptButton = btnAccept
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        If txtNumber.Text <> "" Then


            Dim raw_number As String = Me.txtNumber.Text
            ' Removes every %, ; and ? character before lookup, so ";12345?" is checked as
            ' "12345".
            raw_number = raw_number.Replace("%", "")
            raw_number = raw_number.Replace(";", "")
            raw_number = raw_number.Replace("?", "")

            ' Zero means no match, and any other value is treated as found.
            Dim return_value As Integer = mVIPCard.CheckCard(raw_number)
            If return_value = 0 Then
                Dim mDialog As New frmDialog("This VIP card could not be found.")
                Try
                    mDialog.ShowDialog()
                Finally
                    mDialog.Dispose()
                End Try
                ' The box is cleared only in swipe mode, so a number typed by hand stays visible
                ' for correction.
                If pnlSwipe.Visible Then
                    txtNumber.Clear()
                End If
                Exit Sub
            Else
                ' CheckCustomer is called on the same instance right after a successful CheckCard.
                formMain.customerID = mVIPCard.CheckCustomer()


                formMain.mVIPCard = mVIPCard

                mSQL = "UPDATE orders_pending SET customer_id = " & formMain.customerID & " WHERE id = " & formMain.orderID
                mQuery.NonQuery(mSQL)
                ' "L" also updates the table row and "B" also updates the tab row. Any other
                ' method changes only orders_pending.
                If formMain._Method = "L" Then
                    mSQL = "UPDATE tables_info SET customer_id = " & formMain.customerID & " WHERE table_id = " & formMain.tableID
                    mQuery.NonQuery(mSQL)
                End If
                If formMain._Method = "B" Then
                    mSQL = "UPDATE orders_tabs SET customer_id = " & formMain.customerID & " WHERE order_id = " & formMain.orderID
                    mQuery.NonQuery(mSQL)
                End If

                ' Runs after the database writes, so the display shows the newly linked customer.
                formMain.ShowOrderInfo()

                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub tmrSwipe_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSwipe.Tick
        ' Each tick pulls focus back to the number box so swiped input lands there.
        If txtNumber.Focused <> True Then
            txtNumber.Focus()
        End If
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManual.Click
        ' Stopping the timer stops it from taking focus away from the manual controls.
        tmrSwipe.Enabled = False
        pnlSwipe.Visible = False
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtEnterNum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumber.Click
        ' With the on-screen keyboard setting on, clicking the box opens a number pad that edits
        ' this same text box.
        If My.Settings.onscreen_keyboard = True Then
            Dim mKeyPad As New frmNumPad("", False, False)
            mKeyPad.textBox = sender
            Try
                mKeyPad.ShowDialog()
            Finally
                mKeyPad.Dispose()
            End Try
        End If
    End Sub

    Private Sub Button2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' A customer id below 4 takes the first branch, and the user is told to choose a customer.
        If formMain.customerID < 4 Then
            Dim dialog As New frmConfirm("You must first choose a customer.", True, "", "")
            Try
                ' Any answer other than Yes returns and leaves this form open.
                If dialog.ShowDialog <> Windows.Forms.DialogResult.Yes Then Return
            Finally
                dialog.Dispose()
            End Try

            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
            Me.Close()
        Else
            Dim dialog As New frmConfirm("Use existing customer or select new customer?", False, "Use Existing Customer", "Select New Customer")
            Try
                ' A Yes answer closes with Yes. Any other answer closes with Abort.
                If dialog.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                    Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                    Me.Close()
                    Return
                End If
            Finally
                dialog.Dispose()
            End Try

            Me.DialogResult = System.Windows.Forms.DialogResult.Yes
            Me.Close()
        End If
    End Sub
End Class
