' Closes this form when Button1 is clicked, raising the form's normal closing events.
Partial Public Class frmPrinterSettings
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
    Handles Button1.Click

        Me.Close()

    End Sub

End Class
