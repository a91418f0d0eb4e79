''' <summary>
''' Gates program startup behind activation state kept in the registry through regRdr. On load, a
''' stored serial together with a require_activation value of "N" skips straight to the splash form;
''' otherwise the user types a serial. The serial is then posted to the activation service, or,
''' after a failure, the user can switch to phone activation, where a generated key must be matched
''' by a code the user enters. Both success paths write the same two registry values, show the
''' splash form and close with DialogResult OK. The panels are switched by bringing one to the front
''' and hiding the one left behind.
''' </summary>
Public Class frmActivation
    Public formMain As frmMain
    Dim qry As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    Dim sql As String
    Dim regRdr As New MELRATRA.RegistryReader
    ''' <summary>
    ''' When the setting is on, a click opens a modal keyboard bound to the clicked box; Finally
    ''' disposes it even if ShowDialog throws.
    ''' </summary>
    Private Sub txtEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerial.Click
        If My.Settings.onscreen_keyboard = True Then
            Dim frmKb = New frmKeyboard
            frmKb.textBox = sender
            Try
                frmKb.ShowDialog()
            Finally
                frmKb.Dispose()
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Same modal pattern as txtEnter, but with a numeric pad.
    ''' </summary>
    Private Sub txtEnterNum(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If My.Settings.onscreen_keyboard = True Then
            Dim frmNP = New frmNumPad("", False, False)
            frmNP.textBox = sender
            Try
                frmNP.ShowDialog()
            Finally
                frmNP.Dispose()
            End Try

        End If
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Only an empty box is rejected, so a serial of spaces is still sent.
        If txtSerial.Text = "" Then
            MessageBox.Show("You must enter a serial number to continue.")
        Else
            pnlActivating.BringToFront()
            pnlActivating.Visible = True
            ' Forces a repaint so the activating panel appears before the blocking request starts.
            Me.Update()
            Dim uapi As MELRATRA.uAPI = New MELRATRA.uAPI(MELRATRA.Security.returnConnStr(""), My.Settings.terminal)
            Dim dResponse As Dictionary(Of String, String) = New Dictionary(Of String, String)
            dResponse.Add("serial", txtSerial.Text)
            Dim resp As Object = uapi.SendRequest("activate.php", "", "", dResponse, "Activating MELRATRA with Serial Number: " & txtSerial.Text, "POST", True)
            ' SendRequest signals a connection failure with the literal "ERROR"; any other reply
            ' is parsed.
            If resp <> "ERROR" Then
                Dim parsed As Object = uapi.ParseResult(resp)
                ' A failed reply must carry an error entry with name and desc keys, which are
                ' shown to the user.
                If parsed("success") Then
                    ' Writing both values makes the next load skip this form entirely.
                    regRdr.SetValue("serial", txtSerial.Text)
                    regRdr.SetValue("require_activation", "N")
                    MessageBox.Show("Activation Successful!", "Success!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Dim splashform As New frmSplash
                    splashform.Show()
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                Else
                    lblFailedReason.Text = "Activation was not successful.  The response from the server is below." & vbCrLf & parsed("error")("name") & " - " & parsed("error")("desc")
                    pnlFailed.BringToFront()
                    pnlFailed.Visible = True
                    pnlActivating.Visible = False
                End If
            Else
                lblFailedReason.Text = "Activation was not successful due to an error connecting to the activation servers." & vbCrLf & "This could be due to an internet connection or firewall issue."
                pnlFailed.BringToFront()
                pnlFailed.Visible = True
                pnlActivating.Visible = False
            End If

        End If
    End Sub

    Private Sub frmActivation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s As String = regRdr.ReadValue("serial")
        Dim ra As String = regRdr.ReadValue("require_activation")
        ' Example: serial "A1" with flag "N" skips the form; serial "" or flag "Y" shows it,
        ' prefilled with the stored serial.
        If s = "" Or ra <> "N" Then
            txtSerial.Text = s
        Else
            Dim splashform As New frmSplash
            splashform.Show()
            ' Closing inside Load with OK lets the caller go on without showing this form.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Returns from the failure panel to serial entry so the user can retry.
        pnlActivate.BringToFront()
        pnlActivate.Visible = True
        pnlFailed.Visible = False

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        pnlFailed.BringToFront()
        pnlFailed.Visible = True
        pnlPhone.Visible = False
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'generate an activation key
        Dim r As New Random()
        ' Next excludes its upper bound, so i runs 1 to 99999998; the format pads it, e.g. 4821
        ' becomes "00004821".
        Dim i As Integer = r.Next(1, 99999999)
        Dim actKey As String = i.ToString("00000000")
        txtKey.Text = actKey

        pnlPhone.BringToFront()
        pnlPhone.Visible = True
        pnlFailed.Visible = False
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim sec As New MELRATRA.Security
        Dim uCode As String
        uCode = txtCode.Text.Trim

        ' The code the user enters must equal what returnCode derives from the displayed key; the
        ' input is trimmed first.
        Dim stx As String = sec.returnCode(txtKey.Text)
        If uCode <> stx Then
            MessageBox.Show("Invalid Activation Code")
        Else
            ' Stores whatever is in the serial box, which may differ from a serial the service
            ' saw.
            regRdr.SetValue("serial", txtSerial.Text)
            regRdr.SetValue("require_activation", "N")
            MessageBox.Show("Activation Successful!", "Success!", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim splashform As New frmSplash
            splashform.Show()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
