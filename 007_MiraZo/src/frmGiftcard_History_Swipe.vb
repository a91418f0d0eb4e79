''' <summary>
''' Looks up a giftcard by a typed or swiped number and opens its history. On load, a POS setting of
''' "Y" shows the swipe panel and starts a timer that keeps focus in the number box, so reader input
''' lands there. The manual button hides that panel and stops the timer. Accepting cleans the input
''' and matches it against each card's decrypted number. It then shows either a not-found dialog or
''' the history form for the matching id.
''' </summary>
Public Class frmGiftcard_History_Swipe
    Dim mSQL As String
    Dim mQuery As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    Public formMain As frmMain
    Dim mCart As New MELRATRA.Cart(MELRATRA.Security.returnConnStr(""))

    Public Sub New()
        InitializeComponent()
        My.Forms.frmLogin.setFormBackground(Me, True)
        My.Forms.frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub frmGiftcard_Add_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.AcceptButton = btnAccept
        If mQuery.GetSetting("giftcard_swipe", "settings_pos", False, "") = "Y" Then
            pnlSwipe.Visible = True
            tmrSwipe.Enabled = True
        End If
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        ' Empty input does nothing and leaves the form open.
        If txtNumber.Text <> "" Then
            Dim str As String = txtNumber.Text
            ' Strips card-reader delimiter characters, so a swiped value such as %1234? becomes
            ' 1234.
            str = str.Replace("%", "")
            str = str.Replace(";", "")
            str = str.Replace("?", "")
            ' Doubles single quotes so the number stays inside the quoted SQL literal.
            str = str.Replace("'", "''")

            mSQL = "SELECT giftcard_id FROM giftcards WHERE CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',giftcard_num)) = '" & str & "'"
            ' With no match, a not-found dialog is shown; otherwise the same query supplies the id
            ' for the history form.
            If mQuery.NumRows(mSQL) = 0 Then
                Dim frm As New frmDialog("Giftcard not found.")
                Try
                    frm.ShowDialog()
                Finally
                    frm.Dispose()
                End Try
            Else
                Dim frm As New frmGiftcard_History(mQuery.SelectDecimal(mSQL, 0))
                Try
                    frm.ShowDialog()
                Finally
                    frm.Dispose()
                End Try
            End If
            ' OK is returned whether or not a card was found.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub tmrSwipe_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSwipe.Tick
        ' Refocuses only when focus has left the box.
        If Not txtNumber.Focused Then txtNumber.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnManual.Click
        tmrSwipe.Enabled = False
        pnlSwipe.Visible = False
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumber.Click
        ' When the on-screen keyboard setting is on, a click opens a numpad that writes into this
        ' box.
        If My.Settings.onscreen_keyboard = True Then
            Dim frm As New frmNumPad("", False, False)
            frm.textBox = sender
            Try
                frm.ShowDialog()
            Finally
                frm.Dispose()
            End Try
        End If
    End Sub

End Class
