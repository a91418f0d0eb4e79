' Loads an amount onto a giftcard, creating the card when its number is not on file or, after the
' user confirms, adding to an existing card's balance. Load opens a number pad that fills
' txtAmount, and when the swipe setting is on it shows a swipe panel whose timer keeps focus on
' txtNumber. Accept checks the amount, cleans the card number, looks it up, then calls the
' matching Cart method. The caller must set formMain first.
Imports MELRATRA

Public Class frmGiftcard_Add
    Dim mSQL As String
    Dim mQuery As New Query(Security.returnConnStr)
    ''' <summary>
    ''' Read only in btnAccept_Click for the user ID and manager ID, so it must be assigned before
    ''' Accept is clicked.
    ''' </summary>
    Public formMain As frmMain
    Dim mCart As New Cart(Security.returnConnStr)

    Public Sub New()
        InitializeComponent()
        My.Forms.frmLogin.setFormBackground(Me, True)
        My.Forms.frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub frmGiftcard_Add_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AcceptButton = btnAccept

        ' Swipe mode starts only when the setting is exactly "Y"; otherwise the number is typed.
        If mQuery.GetSetting("giftcard_swipe", "settings_pos") = "Y" Then
            pnlSwipe.Visible = True
            tmrSwipe.Enabled = True
        End If

        ' Shown modally during Load, so the form waits until the pad closes with txtAmount filled
        ' in.
        Using nP As New frmNumPad("Enter amount to add to giftcard.", False)
            nP.textBox = txtAmount
            nP.ShowDialog()
        End Using
    End Sub

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        ' Checks run in order: empty, not numeric, then zero or negative. If the amount passes but
        ' txtNumber is empty, the click does nothing.
        If txtAmount.Text = "" Then
            Using f As New frmDialog("Amount must be entered.")
                f.ShowDialog()
            End Using
        ElseIf Not IsNumeric(txtAmount.Text) Then
            Using f As New frmDialog("Amount must be a positive number.")
                f.ShowDialog()
            End Using
        ElseIf CDbl(txtAmount.Text) <= 0 Then
            Using f As New frmDialog("Amount must be a positive number.")
                f.ShowDialog()
            End Using
        ElseIf Not txtNumber.Text = "" Then

            Dim pGiftcardNumber As String
            Dim GiftcardID As Integer

            pGiftcardNumber = txtNumber.Text
            ' Strips card-reader sentinel characters, so a swiped ";12345?" becomes "12345".
            pGiftcardNumber = pGiftcardNumber.Replace("%", "")
            pGiftcardNumber = pGiftcardNumber.Replace(";", "")
            pGiftcardNumber = pGiftcardNumber.Replace("?", "")

            ' Compares the decrypted stored number; doubling quotes keeps a value like O'1 inside
            ' the literal as O''1.
            mSQL = "SELECT giftcard_id FROM giftcards WHERE CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',giftcard_num)) = '" & pGiftcardNumber.Replace("'", "''") & "'"

            If mQuery.NumRows(mSQL) = 0 Then
                mCart.GiftcardNew(pGiftcardNumber, txtAmount.Text, formMain._UserID, formMain.managerID)
                Using f As New frmDialog("Giftcard created successfully.")
                    f.ShowDialog()
                End Using

            Else
                GiftcardID = mQuery.SelectInteger(mSQL, 0)
                Using f As New frmConfirm("This giftcard already exist in the system.  Would you like to add the amount to the current balance?", False)
                    ' Any answer but Yes clears the number and leaves the form open for another
                    ' attempt.
                    If Not f.ShowDialog = DialogResult.Yes Then
                        txtNumber.Text = ""
                        Exit Sub
                    End If
                End Using
                mCart.GiftcardAdd(GiftcardID, txtAmount.Text, formMain._UserID, formMain.managerID)
                Using f2 As New frmDialog("Giftcard added successfully.")
                    f2.ShowDialog()
                End Using

            End If

            ' OK is returned only after a card was created or topped up.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub tmrSwipe_Tick(sender As Object, e As EventArgs) Handles tmrSwipe.Tick
        If Not txtNumber.Focused Then
            txtNumber.Focus()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnManual.Click
        ' Manual entry stops the focus timer so the user can move between fields.
        tmrSwipe.Enabled = False
        pnlSwipe.Visible = False
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btnCancel2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
