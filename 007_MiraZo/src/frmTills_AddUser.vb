Imports MELRATRA

Public Class frmTills_AddUser

    ''' <summary>
    ''' Must be set before OK is pressed, because btnOK_Click writes userID to it without a null
    ''' check.
    ''' </summary>
    Public formTill_Users As frmTillBankMgr
    Private mQuery As New Query(Security.returnConnStr(""))

    ''' <summary>
    ''' Picks an active employee to add to a till; OK stores the employee in formTill_Users.userID.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub frmTills_AddUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lists only active employees. First and last names are stored encrypted, so they are
        ' decrypted in the query and joined with a space.
        Dim mSQL As String = "SELECT employee_id, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE active = 'Y' ORDER BY employee_id"
        For Each row As DataRow In mQuery.SelectAll(mSQL).Rows
            ' Category serves as an id and text pair here. Its _CatID holds the employee_id.
            lbxList.Items.Add(New Category(CInt(row(0)), CStr(row(1))))
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' With nothing selected, OK does nothing and the dialog stays open.
        If lbxList.SelectedIndex < 0 Then Exit Sub
        formTill_Users.userID = CInt(DirectCast(lbxList.SelectedItem, Category)._CatID)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
