''' <summary>
''' A menu dialog for gift card tasks: activating a card behind a password check, checking a
''' balance, and viewing swipe history. Balance lookup chooses among three balance forms, first by a
''' database setting, then by the online_gc application setting; history chooses by online_gc alone.
''' Only activation and Button2 close this menu, returning OK or Cancel to the caller. formMain must
''' be set before activation, because it and its formLogin are handed to the child forms.
''' </summary>
Public Class frmGiftcards
    Public formMain As frmMain

    Private Sub frmGiftcards_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The add form opens only when the password dialog returns OK; any other result exits and
        ' leaves this menu open.
        Using f As New frmPassword("Activate Giftcard", 0, "Main", "activate_giftcard", True, "")
            f.formMain = formMain
            f.formLogin = formMain.formLogin

            If Not f.ShowDialog = Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using

        Using f As New frmGiftcard_Add
            f.formMain = Me.formMain

            f.ShowDialog()
        End Using

        ' OK is returned once the add form closes, whatever that form's own result was.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnMark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMark.Click
        Dim Q As New MELRATRA.Query(CStr(MELRATRA.Security.returnConnStr(""))) : 'Connection to Database 

        ' When this setting equals "Y", the Valutec balance form wins and online_gc is never read.
        If Q.GetSetting("valutec", "settings_pos", False, "") = "Y" Then
            Using f As New frmGiftcard_Valutec_Balance
                f.ShowDialog()
            End Using
        Else
            If My.Settings.online_gc Then
                Using f As New frmGiftcardOnline_Balance
                    f.ShowDialog()
                End Using
            Else
                Using f As New frmGiftcard_Balance
                    f.ShowDialog()
                End Using
            End If

        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If My.Settings.online_gc Then
            Using f As New frmGiftcardOnline_History_Swipe
                f.ShowDialog()
            End Using

        Else
            Using f As New frmGiftcard_History_Swipe
                f.ShowDialog()
            End Using
        End If
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        frmLogin.setFormBackground(Me, True)
        ' The theme runs after InitializeComponent so the designer-created controls it styles
        ' already exist.
        frmLogin.applyTheme(Me.Controls)


    End Sub
End Class
