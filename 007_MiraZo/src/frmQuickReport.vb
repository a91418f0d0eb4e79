''' <summary>
''' Collects a start and end date with 12-hour times, turns each into a 24-hour timestamp string
''' (yyyyMMdd, then hour, minute and 00 seconds) and stores them in formMain's startDate and
''' endDate, so formMain must be set before OK is pressed. The form closes with OK on success and
''' Cancel otherwise.
''' </summary>
Public Class frmQuickReport
    Public formMain As frmMain
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel : Me.Close()
    End Sub
    Private Sub frmTime_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbAMPM.SelectedIndex = 1
        cmbAMPM2.SelectedIndex = 1
        cmbHour.SelectedIndex = 4
        cmbMin.SelectedIndex = 0
        cmbHour2.SelectedIndex = 4
        cmbMin2.SelectedIndex = 0
        DateTimePicker1.Value = Now
        DateTimePicker2.Value = Now.AddDays(1)
        '*** before 5 am, adjust the dates
        If Now.Hour < 5 Then
            ' Before 5 am the default range moves back a day, ending today instead of tomorrow.
            DateTimePicker1.Value = Now.AddDays(-1)
            DateTimePicker2.Value = Now
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim hr As String, hr2 As String
        ' Index 0 counts as no choice; index 2 is PM and any other index is AM.
        If (cmbAMPM.SelectedIndex = 0) Or (cmbAMPM2.SelectedIndex = 0) Then
            Using frmDialog As New frmDialog("You must select AM or PM.")
                frmDialog.ShowDialog()
            End Using
            Exit Sub
        End If
        If cmbAMPM.SelectedIndex = 2 Then
            ' PM adds 12 numerically, so 3 becomes 15; 12 PM gives 24, reset to 12 for noon.
            hr = cmbHour.SelectedItem + 12
            If hr = "24" Then hr = "12"
        Else
            hr = cmbHour.SelectedItem
            ' 12 AM is midnight, so it becomes 00.
            If hr = "12" Then hr = "00"
        End If
        If cmbAMPM2.SelectedIndex = 2 Then
            hr2 = cmbHour2.SelectedItem + 12
            If hr2 = "24" Then hr2 = "12"
        Else
            hr2 = cmbHour2.SelectedItem
            If hr2 = "12" Then hr2 = "00"
        End If

        ' For example, 3:30 PM gives the date digits followed by 153000.
        formMain.startDate = Format(DateTimePicker1.Value, "yyyyMMdd") & hr & cmbMin.SelectedItem & "00"
        formMain.endDate = Format(DateTimePicker2.Value, "yyyyMMdd") & hr2 & cmbMin2.SelectedItem & "00"
        Me.DialogResult = System.Windows.Forms.DialogResult.OK : Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        '*** add any initialization after the InitializeComponent() call.
    End Sub

End Class
