' Looks up a gift card that has not yet been activated by its typed or swiped number, writes its
' id to the main form and closes with OK, while both cancel buttons close with Cancel. A setting
' turns on swipe mode, where a timer keeps focus in the number box so reader input lands there
' until the user switches to manual entry.
Imports MELRATRA

Public Class frmGiftcard_Activate
    Private mSQL As String
    Private mQuery As New Query(CStr(MELRATRA.Security.returnConnStr("")))
    ''' <summary>
    ''' Must be assigned by the caller before Accept is clicked, since a match writes giftcardID
    ''' onto it.
    ''' </summary>
    Public formMain As frmMain ' get reference to frmMain
    Private mCart As New Cart(CStr(MELRATRA.Security.returnConnStr("")))

    Private Sub frmGiftcard_Add_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AcceptButton = btnAccept  ' set the enter key for the accept button

        ' The swipe panel and refocus timer start only when this setting reads exactly Y.
        If mQuery.GetSetting("giftcard_swipe", "settings_pos", False, "") = "Y" Then
            pnlSwipe.Visible = True
            tmrSwipe.Enabled = True
        End If
    End Sub

    Public Sub New()
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)  ' sets the form background color
        frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        ' An empty box makes Accept do nothing, and the dialog stays open.
        If txtNumber.Text <> "" Then
            Dim giftcard_num As String = txtNumber.Text
            ' Swiped input carries %, ; and ? framing characters, so ;12345? becomes 12345 before
            ' matching.
            giftcard_num = giftcard_num.Replace("%", "")
            giftcard_num = giftcard_num.Replace(";", "")
            giftcard_num = giftcard_num.Replace("?", "")

            ' Doubling single quotes lets the number sit inside the SQL literal, and active = 'N'
            ' restricts matches to cards not yet activated.
            mSQL = "SELECT giftcard_id, group_id FROM giftcards WHERE CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',giftcard_num)) = '" & giftcard_num.Replace("'", "''") & "' AND active = 'N'"

            If mQuery.NumRows(mSQL) > 0 Then
                ' Column 0 of the query is giftcard_id.
                Me.formMain.giftcardID = mQuery.SelectInteger(mSQL, 0)

            Else
                Dim frmMsg As New frmDialog("No gift card was found with this number.  If you would like to use this gift card, please use Custom Giftcard option.")
                Try
                    frmMsg.ShowDialog()
                Finally
                    frmMsg.Dispose()
                End Try

                ' Returning here leaves the dialog open so another number can be entered.
                Exit Sub
            End If


            ' accept the dialog box!
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub tmrSwipe_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSwipe.Tick
        ' Each tick pulls focus back to the number box.
        If txtNumber.Focused = False Then
            txtNumber.Focus()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManual.Click
        tmrSwipe.Enabled = False
        pnlSwipe.Visible = False
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumber.Click
        ' The numpad writes straight into the clicked text box.
        If My.Settings.onscreen_keyboard Then
            Dim frmNum As New frmNumPad("", False, False)
            frmNum.textBox = CType(sender, TextBox)
            Try
                frmNum.ShowDialog()
            Finally
                frmNum.Dispose()
            End Try
        End If
    End Sub

    Private Sub Button2_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
