' Opens a till for one register on this terminal, either with the configured standard starting
' amount or with an amount typed on a number pad. Each path first asks for confirmation in a
' password dialog, which gets references to this form and the login form; if that dialog is not
' OK, nothing is opened. After opening, the code looks up the open till's id and, unless the
' group_till setting is "Y", links the current user to it. Callers set formLogin, formMain and
' managerID before showing the form and read DialogResult to learn whether a till was opened.
Imports MELRATRA

Public Class frmTill_Open

    Private mSQL As String
    Private mQuery As New Query(Security.returnConnStr(""))
    ''' <summary>
    ''' Register whose till is opened, fixed when the form is built.
    ''' </summary>
    Private mRegisterID As Int32

    Public formLogin As frmLogin
    Public managerID As Integer
    Public formMain As frmMain

    Public Sub New(ByVal registerID As Int32)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Establecer tema
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        mRegisterID = registerID
        ' The caption shows the till_start value read when the form is built; the click reads it
        ' again, so a changed setting opens with the new amount.
        btnStandard.Text = "Standard " & mQuery.GetSettingNum("till_start", "settings_pos")
    End Sub

    Private Sub btnStandard_Click(sender As Object, e As EventArgs) Handles btnStandard.Click
        Using p As New frmPassword("Open till with starting funds of " & mQuery.GetSettingNum("till_start", "settings_pos") & "?", 0, "TillOpen", "till_open_own", True, "till_bank_open_all")
            p.formTillOpen = Me
            p.formLogin = formLogin
            If p.ShowDialog <> DialogResult.OK Then Exit Sub
        End Using
        Dim tills As New Tills(Security.returnConnStr(""))
        tills.OpenTill(My.Settings.terminal, mRegisterID, managerID, mQuery.GetSettingNum("till_start", "settings_pos"))
        ' The till id is found again by terminal, register and status 'O' because the OpenTill
        ' call here gets no id back.
        mSQL = "SELECT till_id FROM tills_register WHERE terminal = '" & My.Settings.terminal & "' AND register_id = '" & mRegisterID & "' AND status = 'O'"
        Dim tillID As Integer = 0
        tillID = mQuery.SelectInteger(mSQL, 0)
        ' When group_till is "Y", no user row is written and the till is left unlinked to a user.
        If mQuery.GetSetting("group_till", "settings_pos", False, "") = "Y" Then
        Else
            mSQL = "INSERT INTO tills_register_users (till_id, user_id) VALUES ('" & tillID & "','" & formMain._UserID & "')"
            mQuery.NonQuery(mSQL)
        End If
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub btnTill2_Click(sender As Object, e As EventArgs) Handles btnTill2.Click
        Using y As New frmNumPad("", False, False)
            y.textBox = txtAmount
            y.ShowDialog()
        End Using

        ' The checks run in order: empty, then non-numeric, then negative. For example "-5" passes
        ' IsNumeric but is stopped by the third check, while "0" is accepted.
        If txtAmount.Text = "" Then
            Using t As New frmDialog("You must enter a starting amount when prompted.")
                t.ShowDialog()
            End Using
        ElseIf Not IsNumeric(txtAmount.Text) Then
            Using t As New frmDialog("You must enter a starting amount when prompted.")
                t.ShowDialog()
            End Using
        ElseIf CDbl(txtAmount.Text) < 0 Then
            Using t As New frmDialog("You must enter a positive starting amount when prompted.")
                t.ShowDialog()
            End Using
        Else
            ' This prompt passes only the till_bank_open_all key, and an empty last argument,
            ' unlike the standard path.
            Using p As New frmPassword("Open till with starting funds of " & txtAmount.Text & "?", 0, "TillOpen", "till_bank_open_all", True, "")
                p.formTillOpen = Me
                p.formLogin = formLogin
                If p.ShowDialog <> DialogResult.OK Then Exit Sub
            End Using
            Dim tills As New Tills(Security.returnConnStr(""))
            tills.OpenTill(My.Settings.terminal, mRegisterID, managerID, CDec(txtAmount.Text))
            mSQL = "SELECT till_id FROM tills_register WHERE terminal = '" & My.Settings.terminal & "' AND register_id = '" & mRegisterID & "' AND status = 'O'"
            Dim tillID As Integer = 0
            tillID = mQuery.SelectInteger(mSQL, 0)
            If mQuery.GetSetting("group_till", "settings_pos", False, "") = "Y" Then
            Else
                mSQL = "INSERT INTO tills_register_users (till_id, user_id) VALUES ('" & tillID & "','" & formMain._UserID & "')"
                mQuery.NonQuery(mSQL)
            End If
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Cancel tells the caller that no till was opened.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
