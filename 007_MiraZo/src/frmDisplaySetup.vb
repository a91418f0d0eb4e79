Imports MELRATRA

''' <summary>
''' Called after InitializeComponent because Me.Controls holds the designer's controls only once
''' that has run.
''' </summary>
Public Class frmDisplaySetup

    ''' <summary>
    ''' Sets up this terminal's customer displays: the pole display (name, two idle lines,
    ''' blink) and the second monitor. Save stores them in My.Settings and uploads the
    ''' terminal's settings, as the other settings screens do.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub frmDisplaySetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        chkPole.Checked = My.Settings.pole_display
        txtPoleName.Text = My.Settings.pole_display_name
        txtLine1.Text = My.Settings.pole_display_line1
        txtLine2.Text = My.Settings.pole_display_line2
        chkBlink.Checked = My.Settings.pole_display_blink
        chkExternal.Checked = My.Settings.external_display
        ' The highest monitor number is one less than the screen count but never below 1. Three
        ' screens give 2, and a single screen gives Math.Max(1, 0) = 1.
        numMonitor.Maximum = Math.Max(1, Screen.AllScreens.Length - 1)
        ' The saved number is clamped into the control's range first, because NumericUpDown.Value
        ' throws when set outside Minimum to Maximum. For example, a saved 3 with two screens
        ' attached becomes 1.
        numMonitor.Value = Math.Min(Math.Max(My.Settings.external_display_monitor, numMonitor.Minimum), numMonitor.Maximum)
    End Sub

    ''' <summary>
    ''' The three text boxes share this handler, and sender is the one clicked. The keyboard writes
    ''' its text back only when its OK is pressed.
    ''' </summary>
    Private Sub txtEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPoleName.Click, txtLine1.Click, txtLine2.Click
        If My.Settings.onscreen_keyboard = True Then
            Using frmK As New frmKeyboard
                frmK.textBox = sender
                frmK.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        My.Settings.pole_display = chkPole.Checked
        My.Settings.pole_display_name = txtPoleName.Text
        My.Settings.pole_display_line1 = txtLine1.Text
        My.Settings.pole_display_line2 = txtLine2.Text
        My.Settings.pole_display_blink = chkBlink.Checked
        My.Settings.external_display = chkExternal.Checked
        My.Settings.external_display_monitor = CInt(numMonitor.Value)
        ' The values are written to the user settings file before the database steps below, so
        ' they are kept locally even if those steps throw.
        My.Settings.Save()
        Dim q As New Query(Security.returnConnStr(""))
        Settings.UploadSettings(q.GetTerminalID(My.Settings.terminal))
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
