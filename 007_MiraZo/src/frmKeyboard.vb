''' <summary>
''' Edits a copy of the caller's text in its own display and copies it back only on OK. Letter,
''' digit and punctuation keys append their caption, and Space, Back and Clear change the display
''' directly. Shift relabels the letter keys so that later presses append the other case. The caller
''' sets textBox before showing the form, and Load copies its text in.
''' </summary>
Public Class frmKeyboard

    ' The text box the caller wants filled. It is written only when OK is pressed.
    Public textBox As TextBox
    ''' <summary>
    ''' This starts as False. Shift flips it, and while it is true the letter keys show lower case.
    ''' </summary>
    Private mLower As Boolean

    ''' <summary>
    ''' An on-screen keyboard that edits the caller's text box: OK writes the typed text back,
    ''' Cancel leaves the box as it was.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub frmKeyboard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If textBox IsNot Nothing Then txtDisplay.Text = textBox.Text
    End Sub

    Private Sub btnKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        btnN1.Click, btnN2.Click, btnN3.Click, btnN4.Click, btnN5.Click, btnN6.Click, btnN7.Click, btnN8.Click, btnN9.Click, btnN0.Click, _
        btnQ.Click, btnW.Click, btnE.Click, btnR.Click, btnT.Click, btnY.Click, btnU.Click, btnI.Click, btnO.Click, btnP.Click, _
        btnA.Click, btnS.Click, btnD.Click, btnF.Click, btnG.Click, btnH.Click, btnJ.Click, btnK.Click, btnL.Click, btnQuote.Click, _
        btnZ.Click, btnX.Click, btnC.Click, btnV.Click, btnB.Click, btnN.Click, btnM.Click, btnComma.Click, btnDot.Click, btnDash.Click
        ' The caption is appended rather than the Tag, so the case chosen by Shift is what gets
        ' typed.
        txtDisplay.Text &= CType(sender, Button).Text
    End Sub

    Private Sub btnShift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShift.Click
        ' Switches the letter keys between upper and lower case.
        mLower = Not mLower
        ' Only buttons placed directly on the form are visited. A Tag whose first character is a
        ' letter marks a letter key, and an empty Tag is skipped before that test.
        For Each c As Control In Me.Controls
            If TypeOf c Is Button AndAlso CStr(c.Tag) <> "" AndAlso Char.IsLetter(CStr(c.Tag)) Then
                ' The Tag keeps the caption shown while mLower is false. A Tag of "Q" shows "q"
                ' after one Shift and "Q" again after the next.
                c.Text = If(mLower, CStr(c.Tag).ToLower, CStr(c.Tag))
            End If
        Next
    End Sub

    Private Sub btnSpace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpace.Click
        txtDisplay.Text &= " "
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        If txtDisplay.Text.Length > 0 Then txtDisplay.Text = txtDisplay.Text.Substring(0, txtDisplay.Text.Length - 1)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtDisplay.Text = ""
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If textBox IsNot Nothing Then textBox.Text = txtDisplay.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
