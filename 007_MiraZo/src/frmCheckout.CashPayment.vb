' Handles the cash tender button on the checkout form. It may prefill the input with the
' outstanding balance and asks for confirmation when settings require it. It then applies a
' numeric amount to the shared cash_paid, paid and balance fields, refreshes the display and calls
' CheckBalance.
Partial Public Class frmCheckout
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCash.Click
        ' With quick cash on, an empty input means paying the whole balance; a declined
        ' confirmation returns before any field changes.
        If txtInput.Text = "" And mQuery.GetSetting("quick_cash", "settings_pos", False, "") = "Y" Then
            txtInput.Text = balance

            If mQuery.GetSetting("quick_cash_cfm", "settings_pos", False, "") = "Y" Then
                Using pay As New frmPayConfirm(txtInput.Text, "Cash")
                    If pay.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                        Return
                    End If
                End Using
            End If
        End If

        ' This check is separate from the quick-cash prompt, so with both settings on the user can
        ' be asked twice.
        If txtInput.Text <> "" AndAlso IsNumeric(txtInput.Text) AndAlso Query.GetSetting("payment_confirm", "settings_pos", False, "") = "Y" Then
            Using pay As New frmPayConfirm(txtInput.Text, "Cash")
                If pay.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                    Return
                End If
            End Using
        End If

        pnlApproved.Visible = False
        pnlDeclined.Visible = False

        tender = "cash"

        If txtInput.Text <> "" And Len(txtInput.Text) > 0 AndAlso IsNumeric(txtInput.Text) Then

            ' The text converts implicitly to Decimal; non-numeric input reaches the prompt below
            ' before any total changes.
            cash_paid += txtInput.Text
            paid += txtInput.Text

            ' For example, a balance of 20 and an input of 5 add 5 to cash_paid and paid and leave
            ' the balance at 15; an input above the balance makes it negative.
            balance -= txtInput.Text
            lblBalance.Text = String.Format("{0:c}", balance)
            ShowItems(orderID, prefix)
            txtInput.Text = ""

            CheckBalance()
        Else
            Using dlgError As New frmDialog("Please enter an amount.")
                dlgError.ShowDialog()
            End Using
        End If
    End Sub
End Class
