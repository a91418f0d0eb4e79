Public Class frmTabName

    ' The caller's text box: shown first, and written back when OK is pressed.
    Public txtBox As TextBox

    ''' <summary>
    ''' Asks for the tab's name. OK needs some text; Cancel leaves the caller's box unchanged.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)

    End Sub

    Private Sub frmTabName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AcceptButton = btnOK
        If txtBox IsNot Nothing Then txtInput.Text = txtBox.Text
    End Sub

    Private Sub txtEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput.Click
        If My.Settings.onscreen_keyboard = True Then
            Using frmK As New frmKeyboard
                frmK.textBox = txtInput
                frmK.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtInput.Text.Trim = "" Then Exit Sub
        If txtBox IsNot Nothing Then txtBox.Text = txtInput.Text.Trim
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
