' Builds the printer settings form, styles it through the login form's helpers, and opens modal
' dialogs: a number pad tied to the clicked printer-count box, and display setup.
Imports System.Drawing.Printing

Partial Public Class frmPrinterSettings
    Inherits System.Windows.Forms.Form

    Dim mQuery As New MELRATRA.Query(CStr(MELRATRA.Security.returnConnStr("")))

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent, so the controls exist before the background and theme
        ' are applied.
        My.Forms.frmLogin.setFormBackground(Me, True)
        My.Forms.frmLogin.applyTheme(Me.Controls)
    End Sub

    Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumPrinters.Click
        Using frmnum As New frmNumPad("", False, False)
            ' Hands the clicked text box to the pad before it is shown.
            frmnum.textBox = CType(sender, TextBox)
            frmnum.ShowDialog()
        End Using
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Using frm As New frmDisplaySetup
            frm.ShowDialog()
        End Using
    End Sub
End Class
