Imports System.Data.SqlClient
Imports MELRATRA

Public Class frmPassword

    Public formLogin As frmLogin
    ''' <summary>
    ''' formMain and formTillOpen receive the accepted employee as managerID on OK. Either may be
    ''' left Nothing.
    ''' </summary>
    Public formMain As frmMain
    Public formClock As frmClock
    Public formTillOpen As frmTill_Open

    ''' <summary>
    ''' With 0, any active employee's password is accepted. Otherwise the lookup is narrowed to this
    ''' employee.
    ''' </summary>
    Private mUserID As Integer
    Private mPrivilege As String
    Private mCheckPrivilege As Boolean
    Private mAltPrivilege As String
    Private mUser As New User(Security.returnConnStr(""))

    ''' <summary>
    ''' Asks for an employee's password and returns OK only when it belongs to an active
    ''' employee who may do what the caller asks. userID other than 0 demands that employee's own
    ''' password. With checkPrivilege the employee needs the privilege column privilege, or
    ''' altPrivilege when one is given ("" or "None" asks for none). The accepted employee becomes
    ''' managerID of formMain and formTillOpen. formName tells which screen asked.
    ''' </summary>
    Public Sub New(ByVal message As String, ByVal userID As Integer, Optional ByVal formName As String = "", Optional ByVal privilege As String = "", _
                   Optional ByVal checkPrivilege As Boolean = True, Optional ByVal altPrivilege As String = "")
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        lblMessage.Text = message
        mUserID = userID
        mPrivilege = privilege
        mCheckPrivilege = checkPrivilege
        mAltPrivilege = altPrivilege
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' The active employee whose password this is, or 0.
    ''' </summary>
    Private Function EmployeeByPassword(ByVal password As String) As Integer
        ' The stored password is decrypted inside the query and compared with the typed text, and
        ' only employees whose active flag is 'Y' qualify. With no ORDER BY, TOP 1 returns an
        ' arbitrary match if two active employees share a password.
        Dim sel As String = "SELECT TOP 1 employee_id FROM employees_passwords " & _
                            "WHERE CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',password)) = @password " & _
                            "AND employee_id IN (SELECT employee_id FROM employees WHERE active = 'Y')"
        If mUserID <> 0 Then sel &= " AND employee_id = @employee"
        Try
            Using c As New SqlConnection(Security.returnConnStr(""))
                Using com As New SqlCommand(sel, c)
                    com.Parameters.Add("@password", SqlDbType.VarChar, -1).Value = password
                    ' @employee is supplied in both cases, but it only filters when mUserID is not
                    ' 0.
                    com.Parameters.Add("@employee", SqlDbType.Int).Value = mUserID
                    c.Open()
                    Dim result As Object = com.ExecuteScalar()
                    ' ExecuteScalar gives Nothing when no row matches, so 0 means not found. An
                    ' exception also returns 0 after logging, and the caller reports both cases as
                    ' an invalid password.
                    If result Is Nothing OrElse IsDBNull(result) Then Return 0
                    Return CInt(result)
                End Using
            End Using
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, sel)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Grants when the check is off or no privilege is named ("" or "None"). Otherwise the main
    ''' privilege is tried first, and altPrivilege is tried only as a fallback when it is not empty.
    ''' </summary>
    Private Function Allowed(ByVal employeeID As Integer) As Boolean
        If Not mCheckPrivilege Or mPrivilege = "" Or mPrivilege = "None" Then Return True
        If mUser.HasPrivaledge(mPrivilege, employeeID) Then Return True
        Return mAltPrivilege <> "" AndAlso mUser.HasPrivaledge(mAltPrivilege, employeeID)
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtPassword.Text = "" Then Exit Sub
        Dim employeeID As Integer = EmployeeByPassword(txtPassword.Text)
        ' Cleared before any message, so a retry starts from an empty box and the typed password
        ' does not stay on screen.
        txtPassword.Text = ""
        Dim refusal As String = ""
        If employeeID = 0 Then
            refusal = "You have entered an invalid password.  Please Try Again."
        ElseIf Not Allowed(employeeID) Then
            refusal = "You do not have permission to do this."
        End If
        If refusal <> "" Then
            Using d As New frmDialog(refusal)
                d.ShowDialog()
            End Using
            ' A refusal keeps this form open with no DialogResult, so the caller's ShowDialog
            ' waits for another attempt or Cancel.
            Exit Sub
        End If

        ' managerID is written before OK is set, so the caller can read it as soon as ShowDialog
        ' returns.
        If formMain IsNot Nothing Then formMain.managerID = employeeID
        If formTillOpen IsNot Nothing Then formTillOpen.managerID = employeeID
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, _
        btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click
        ' The keypad adds only digits from each button's Tag, while the physical keyboard also
        ' accepts letters.
        txtPassword.Text &= CType(sender, Button).Tag
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        If txtPassword.Text.Length > 0 Then txtPassword.Text = txtPassword.Text.Substring(0, txtPassword.Text.Length - 1)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtPassword.Text = ""
    End Sub

    Private Sub frmPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Char.IsLetterOrDigit(e.KeyChar) Then
            txtPassword.Text &= e.KeyChar
        ElseIf e.KeyChar = ControlChars.Back Then
            btnBack.PerformClick()
        ElseIf e.KeyChar = ControlChars.Cr Then
            btnOK.PerformClick()
        End If
        ' Marking every key handled keeps other characters, such as punctuation, out of
        ' txtPassword.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Cancel returns without touching managerID on either form.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
