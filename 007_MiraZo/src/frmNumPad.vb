''' <summary>
''' Collects a number into txtDisplay from the on-screen buttons or the physical keyboard, and
''' copies it to the caller's textBox only on OK. The caller sets textBox before showing the form;
''' Load copies its text in. While mFresh is set, the first digit or dot replaces that text, and
''' Back or Clear edit it instead. Key is the one path for digits and the dot, from button Tags and
''' KeyPress alike, and it refuses a second dot. OK applies the required and money options before
''' writing back, and Cancel leaves textBox unchanged.
''' </summary>
Public Class frmNumPad

    ' The text box the caller wants filled. It is written only when OK is pressed.
    Public textBox As TextBox
    Private mMoney As Boolean
    Private mRequired As Boolean
    ' The box's current text is shown first; the first key pressed replaces it.
    Private mFresh As Boolean = True

    ''' <summary>
    ''' An on-screen number pad. money writes a numeric entry back with two decimals; required
    ''' keeps the pad open until something is entered.
    ''' </summary>
    Public Sub New(ByVal title As String, Optional ByVal money As Boolean = False, Optional ByVal required As Boolean = False)
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        lblTitle.Text = title
        mMoney = money
        mRequired = required
        Me.KeyPreview = True
    End Sub

    Private Sub frmNumPad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If textBox IsNot Nothing Then txtDisplay.Text = textBox.Text
    End Sub

    Private Sub Key(ByVal k As String)
        ' A first key of "." on fresh text gives "." alone, because the old text is cleared before
        ' the dot check.
        If mFresh Then txtDisplay.Text = ""
        mFresh = False
        If k = "." And txtDisplay.Text.Contains(".") Then Exit Sub
        txtDisplay.Text &= k
    End Sub

    Private Sub btnKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, _
        btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click, btnDot.Click
        Key(CType(sender, Button).Tag)
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Back and Clear end the fresh state too, so the next key appends to what is left instead
        ' of wiping it.
        mFresh = False
        If txtDisplay.Text.Length > 0 Then txtDisplay.Text = txtDisplay.Text.Substring(0, txtDisplay.Text.Length - 1)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        mFresh = False
        txtDisplay.Text = ""
    End Sub

    Private Sub frmNumPad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "." Then
            Key(e.KeyChar)
        ElseIf e.KeyChar = ControlChars.Back Then
            btnBack.PerformClick()
        ElseIf e.KeyChar = ControlChars.Cr Then
            btnOK.PerformClick()
        End If
        ' Every key is marked handled, so letters and other characters never reach txtDisplay on
        ' their own.
        e.Handled = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim value As String = txtDisplay.Text
        If mRequired And value = "" Then Exit Sub
        ' For example, "12.5" becomes "12.50". Text that IsNumeric rejects, such as ".", is
        ' written back unformatted.
        If mMoney And IsNumeric(value) Then value = Format(CDec(value), "0.00")
        If textBox IsNot Nothing Then textBox.Text = value
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
