Imports MELRATRA

''' <summary>
''' Looks up a gift card's balance by its number and shows it in a dialog. On load, a giftcard_swipe
''' setting of "Y" shows the swipe panel and starts a timer that keeps focus on the number box, and
''' the manual button turns both off again. Accept cleans the typed or swiped number, queries the
''' giftcards table and closes the form with OK.
''' </summary>
Public Class frmGiftcard_Balance
    Dim mSQL As String
    Dim mQuery As New Query(Security.returnConnStr(""))
    Public formMain As frmMain
    Dim mCart As New Cart(Security.returnConnStr(""))

    Public Sub New()
        InitializeComponent()
        My.Forms.frmLogin.setFormBackground(Me, True)
        My.Forms.frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub frmGiftcard_Add_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.AcceptButton = btnAccept

        If mQuery.GetSetting("giftcard_swipe", "settings_pos", False, "") = "Y" Then
            pnlSwipe.Visible = True
            tmrSwipe.Enabled = True
        End If
    End Sub

    Private Sub btnAccept_Click(sender As Object, e As EventArgs) Handles btnAccept.Click
        Dim num As String
        If txtNumber.Text <> "" Then
            num = txtNumber.Text
            ' Strips %, ; and ? so a swiped number compares the same as a typed one.
            num = num.Replace("%", "")
            num = num.Replace(";", "")
            num = num.Replace("?", "")
            ' Doubles single quotes so the number stays inside the quoted SQL literal below.
            num = num.Replace("'", "''")
            ' Each stored giftcard_num is decrypted and converted to text before it is compared
            ' with the cleaned input.
            mSQL = "SELECT balance FROM giftcards WHERE CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',giftcard_num)) = '" & num & "'"
            If mQuery.NumRows(mSQL) = 0 Then
                Using dialog As New frmDialog("Giftcard not found.")
                    dialog.ShowDialog()
                End Using

            Else
                ' Column 0 is the balance, and the "c" format shows it as currency.
                Using dialog As New frmDialog("Current Balance: " & Format(mQuery.SelectDecimal(mSQL, 0), "c"))
                    dialog.ShowDialog()
                End Using
            End If

            ' OK is returned whether or not the card was found.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
  
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub tmrSwipe_Tick(sender As Object, e As EventArgs) Handles tmrSwipe.Tick
        If txtNumber.Focused = False Then
            ' Pulls focus back so the swiped input lands in the number box.
            txtNumber.Focus()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnManual.Click
        ' Stops the timer so it no longer takes focus away during manual entry.
        tmrSwipe.Enabled = False
        pnlSwipe.Visible = False
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btnCancel2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub txtEnterNum(sender As Object, e As EventArgs) Handles txtNumber.Click
        If My.Settings.onscreen_keyboard = True Then
            Using keypad As New frmNumPad("", False, False)
                ' The keypad is bound to the clicked text box.
                keypad.textBox = sender
                keypad.ShowDialog()
            End Using
        End If
    End Sub
 
End Class
