''' <summary>
''' A dialog that adds a free-text option, with an optional price, to the current order by inserting
''' one row into pending_options, then closing with OK; cancelling closes with Cancel and writes
''' nothing. The submit handler validates first and writes last. A non-blank price must be numeric
''' and not negative, and when the override setting is "Y" it also needs a password dialog to return
''' OK. Clicking either text box opens an on-screen keyboard or number pad when that setting is on.
''' </summary>
Public Class frmCustomOption

    Public formMain As frmMain
    Private qry As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    Private sql As String

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles btnSubmitOption.Click

        If txtName.Text = "" Then

            Using frmx As New frmDialog("Please enter a description for this option under Option Text.")
                frmx.ShowDialog()
            End Using

            Exit Sub

        End If

        If txtPrice.Text <> "" Then

            ' Checking IsNumeric first keeps CDbl below from throwing on text such as "abc".
            If Not IsNumeric(txtPrice.Text) Then

                Using frmx As New frmDialog("If you enter a price it must be numeric.")
                    frmx.ShowDialog()
                End Using

                Exit Sub

            End If

            If CDbl(txtPrice.Text) < 0 Then

                Using frmx As New frmDialog("If you enter a price it must be positive.")
                    frmx.ShowDialog()
                End Using

                Exit Sub

            End If

            ' Reached only when a price was typed, so options without a price never prompt for a
            ' password.
            If qry.GetSetting("override_custom_option_price", "settings_pos", False, "") = "Y" Then

                Using frmx As New frmPassword("Add a custom option with a price?", 0, "Main", _
                                              "override_custom_option_price", True, "")
                    frmx.formMain = formMain
                    frmx.formLogin = formMain.formLogin

                    If frmx.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If

                End Using

            End If

        End If

        Dim price As Decimal = 0D
        ' A blank price is stored as 0; for example, "2.50" becomes 2.50D.
        If txtPrice.Text <> "" Then price = CDec(txtPrice.Text)

        ' The invariant culture writes 2.5 as "2.5", never "2,5", so the SQL number parses under
        ' any locale setting.
        sql = "INSERT INTO pending_options (unique_id, id, terminal, timestamp, option_name, price, status, modifier, datetime_inserted)" & _
            " VALUES ('" & formMain.lastUnique & "','" & _
              formMain.orderID & "','" & _
              My.Settings.terminal & "'," & _
              formMain.Time.returnTimeStamp(Now) & ",'" & _
              qry.EscapeString(txtName.Text) & "', " & _
              price.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'O','',CURRENT_TIMESTAMP)"

        qry.NonQuery(sql)

        ' Callers read OK as meaning the row was written.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub txtEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Click

        If My.Settings.onscreen_keyboard = True Then

            Using frmx As New frmKeyboard

                ' The pad edits the clicked box itself through sender.
                frmx.textBox = sender
                frmx.ShowDialog()

            End Using

        End If

    End Sub

    Private Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.Click

        If My.Settings.onscreen_keyboard = True Then

            Using frmx As New frmNumPad("", False, False)

                frmx.textBox = sender
                frmx.ShowDialog()

            End Using

        End If

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Runs after InitializeComponent, because theming needs the controls to exist.
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
