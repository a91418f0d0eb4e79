Imports System.Data.SqlClient
Imports MELRATRA

Public Class frmDriverID

    Public formLogin As frmLogin
    ''' <summary>
    ''' The caller must set this before OK is pressed, because a matched employee is written to its
    ''' driverID.
    ''' </summary>
    Public formMain As frmMain

    ''' <summary>
    ''' The driver (or a manager sending drivers out) keys a password; OK stores that active
    ''' employee in formMain.driverID.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' An empty entry is ignored without any message.
        If txtDisplay.Text = "" Then Exit Sub
        ' The query decrypts the stored passwords and compares them with the entry, counting only
        ' active employees. TOP 1 returns a single employee_id even if several rows match.
        Dim sel As String = "SELECT TOP 1 employee_id FROM employees_passwords " & _
                            "WHERE CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',password)) = @password " & _
                            "AND employee_id IN (SELECT employee_id FROM employees WHERE active = 'Y')"
        Dim employeeID As Integer = 0
        Try
            Using c As New SqlConnection(Security.returnConnStr(""))
                Using com As New SqlCommand(sel, c)
                    ' Size -1 sends the parameter as varchar(max), the same type the decrypted
                    ' value is converted to.
                    com.Parameters.Add("@password", SqlDbType.VarChar, -1).Value = txtDisplay.Text
                    c.Open()
                    Dim result As Object = com.ExecuteScalar()
                    If result IsNot Nothing AndAlso Not IsDBNull(result) Then employeeID = CInt(result)
                End Using
            End Using
        Catch ex As Exception
            ' A database error is only logged. employeeID stays 0, so the user sees the invalid
            ' password message.
            ErrorLog.AppEventLog(ex, sel)
        End Try
        ' The entry is cleared on both outcomes, so a failed password must be keyed again from the
        ' start.
        txtDisplay.Text = ""
        If employeeID = 0 Then
            Using d As New frmDialog("You have entered an invalid password.  Please Try Again.")
                d.ShowDialog()
            End Using
            Exit Sub
        End If
        formMain.driverID = employeeID
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, _
        btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click
        ' Each digit button holds its digit in Tag, and that digit is appended to the entry. No
        ' length limit applies.
        txtDisplay.Text &= CType(sender, Button).Tag
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        If txtDisplay.Text.Length > 0 Then txtDisplay.Text = txtDisplay.Text.Substring(0, txtDisplay.Text.Length - 1)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtDisplay.Text = ""
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
