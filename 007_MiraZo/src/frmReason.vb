''' <summary>
''' Collects a void reason for frmMain. The list is refilled by frmLogin.PopulateReasons on each
''' load, and notes may be typed on the on-screen keyboard. Only OK with a reason chosen writes
''' anything back.
''' </summary>
Public Class frmReason

    ''' <summary>
    ''' Set by the caller before OK is pressed, since btnOK_Click writes the reason and notes into
    ''' it.
    ''' </summary>
    Public formMain As frmMain

    ''' <summary>
    ''' Asks why a transaction is voided: OK stores the reason and the notes in formMain.reason
    ''' and formMain.reasonNote. A reason must be chosen.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub frmReason_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Emptied first so the list holds only what PopulateReasons adds.
        txtReason.Items.Clear()
        frmLogin.PopulateReasons(txtReason)
    End Sub

    Private Sub txtEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.Click
        If My.Settings.onscreen_keyboard = True Then
            Using frmK As New frmKeyboard
                frmK.textBox = txtNotes
                frmK.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' An empty reason keeps the form open and leaves both formMain fields unchanged; empty
        ' notes are accepted.
        If txtReason.Text = "" Then
            Using d As New frmDialog("Please select a reason.")
                d.ShowDialog()
            End Using
            Exit Sub
        End If
        formMain.reason = txtReason.Text
        formMain.reasonNote = txtNotes.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
