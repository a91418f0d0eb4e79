''' <summary>
''' A modal keypad that edits a line's quantity. The digit, dot, back and clear buttons edit
''' txtDisplay, and OK copies the result into the caller's textBox. The caller reads DialogResult to
''' tell OK, Abort and Cancel apart, and textBox is written only on OK.
''' </summary>
Public Class frmScanQty

    ' The caller's quantity box, written when OK is pressed.
    Public textBox As TextBox

    ''' <summary>
    ''' Sets the quantity of the picked line: OK writes it to textBox, Remove Item returns Abort
    ''' so the caller deletes the line, Cancel changes nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Only IsNumeric is checked, so 0 and decimals such as 1.5 are accepted, while an empty
        ' display keeps the form open.
        If Not IsNumeric(txtDisplay.Text) Then Exit Sub
        If textBox IsNot Nothing Then textBox.Text = txtDisplay.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub btnKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, _
        btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click, btnDot.Click
        ' A dot is refused when one is already shown, so "1.2." cannot be built.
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
