''' <summary>
''' Reads a guest count from the form's digit pad, up to three characters, and hands it to formMain
''' only when it is a whole number of at least 1. Otherwise a prompt is shown and the form stays
''' open. Back removes the last digit and Clear empties the entry. The caller must set formMain
''' before OK is pressed.
''' </summary>
Public Class frmGuests

    Public formMain As frmMain

    ''' <summary>
    ''' Asks how many guests sit at the table or tab; OK stores the count in formMain.numGuests.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim guests As Integer
        ' Empty text fails TryParse, and "0" or "000" parse to 0 and fail the range check, so both
        ' show the prompt.
        If Not Integer.TryParse(txtDisplay.Text, guests) OrElse guests < 1 Then
            Using d As New frmDialog("Please enter the number of guests.")
                d.ShowDialog()
            End Using
            Exit Sub
        End If
        formMain.numGuests = guests
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, _
        btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click
        ' Three digits at most, so the largest count that can be entered is 999.
        If txtDisplay.Text.Length >= 3 Then Exit Sub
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
