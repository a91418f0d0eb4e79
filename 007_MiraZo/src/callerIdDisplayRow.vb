''' <summary>
''' One phone line's row on frmCallerID: the caller's time, number and name, and whether the
''' number belongs to a known customer. A click on a label counts as a click on the row.
''' </summary>
Public Class callerIdDisplayRow
    Public Property Line As Integer

    Private Sub Label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbTime.Click, lbNumber.Click, lbName.Click, lblFound.Click
        Me.InvokeOnClick(Me, e)
    End Sub
End Class
