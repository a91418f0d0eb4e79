''' <summary>
''' A modal weighing keypad. The digit and dot buttons build an amount in txtDisplay, and each
''' change re-prices it against the unit price given to the constructor. OK copies the amount into
''' the caller's textBox. mMoney and mPrice are fixed at construction and read by the TextChanged
''' and OK handlers. The caller sets textBox before showing the form and reads it after an OK
''' result.
''' </summary>
Public Class frmScale

    Public formMain As frmMain
    ' The caller's amount box, written when OK is pressed.
    Public textBox As TextBox
    Private mMoney As Boolean
    Private mPrice As Decimal

    ''' <summary>
    ''' Takes the amount of a weighed item, keyed on the pad, and shows what it comes to at the
    ''' unit price. money writes the amount back with two decimals, as frmNumPad does.
    ''' </summary>
    Public Sub New(ByVal prompt As String, ByVal money As Boolean, ByVal price As Decimal)
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        lblTitle.Text = prompt
        mMoney = money
        mPrice = price
        lblPrice.Text = Format(price, "c") & " each"
    End Sub

    Private Sub txtDisplay_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDisplay.TextChanged
        If IsNumeric(txtDisplay.Text) Then
            ' The line total is rounded to cents. For example, 1.5 at a price of 2.99 gives 4.485,
            ' which shows as 4.48 under banker's rounding.
            lblPrice.Text = txtDisplay.Text & " x " & Format(mPrice, "c") & " = " & Format(Math.Round(CDec(txtDisplay.Text) * mPrice, 2), "c")
        Else
            lblPrice.Text = Format(mPrice, "c") & " each"
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' An amount that is empty, not numeric or zero leaves the form open and shows no message.
        If Not IsNumeric(txtDisplay.Text) OrElse CDec(txtDisplay.Text) <= 0 Then Exit Sub
        Dim value As String = txtDisplay.Text
        If mMoney Then value = Format(CDec(value), "0.00")
        If textBox IsNot Nothing Then textBox.Text = value
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, _
        btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click, btnDot.Click
        ' Tag holds the key's character. A second dot is ignored so the text stays numeric.
        If CType(sender, Button).Tag = "." And txtDisplay.Text.Contains(".") Then Exit Sub
        txtDisplay.Text &= CType(sender, Button).Tag
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        If txtDisplay.Text.Length > 0 Then txtDisplay.Text = txtDisplay.Text.Substring(0, txtDisplay.Text.Length - 1)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtDisplay.Text = ""
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
