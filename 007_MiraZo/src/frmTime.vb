Public Class frmTime

    Public formMain As frmMain

    ''' <summary>
    ''' Schedules the order: OK stores the chosen day and time in formMain.readyDate as
    ''' yyyyMMddHHmmss; a time already past is refused.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        For h As Integer = 1 To 12
            cmbHour.Items.Add(CStr(h))
        Next
        For m As Integer = 0 To 55 Step 5
            cmbMin.Items.Add(Format(m, "00"))
        Next
        cmbAMPM.Items.AddRange(New Object() {"AM", "PM"})
        ' Starts at the next quarter hour.
        Dim start As Date = Now.AddMinutes(15 - (Now.Minute Mod 15))
        dtpDate.Value = start.Date
        cmbHour.SelectedItem = CStr(If(start.Hour Mod 12 = 0, 12, start.Hour Mod 12))
        cmbMin.SelectedItem = Format(start.Minute - (start.Minute Mod 5), "00")
        cmbAMPM.SelectedItem = If(start.Hour < 12, "AM", "PM")
    End Sub

    ''' <summary>
    ''' The day and time picked on the form.
    ''' </summary>
    Private ReadOnly Property ReadyTime As Date
        Get
            Dim hour As Integer = CInt(cmbHour.SelectedItem) Mod 12
            If CStr(cmbAMPM.SelectedItem) = "PM" Then hour += 12
            Return dtpDate.Value.Date.AddHours(hour).AddMinutes(CInt(cmbMin.SelectedItem))
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If ReadyTime < Now Then
            Using d As New frmDialog("The ready time has already passed.")
                d.ShowDialog()
            End Using
            Exit Sub
        End If
        formMain.readyDate = Format(ReadyTime, "yyyyMMddHHmmss")
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
