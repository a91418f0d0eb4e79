''' <summary>
''' Dialog for a customer's member number on one membership: it can preload the stored number, and
''' on confirmation it parses the entry as an integer and writes it to the owning form's memberNum
''' before closing with OK.
''' </summary>
Public Class frmMemberNumber
    Public formMemberships As frmMemberships
    Private mConnString As String = CStr(MELRATRA.Security.returnConnStr(""))
    Private mSQL As String
    Private mQuery As New MELRATRA.Query(mConnString)

    Public Sub New(Optional ByVal mCustID As Integer = 0, Optional ByVal mMemID As Integer = 0)
        InitializeComponent()
        ' The lookup runs only when both IDs are nonzero, so the default constructor leaves the
        ' box empty.
        If mCustID <> 0 And mMemID <> 0 Then
            mSQL = "SELECT member_num FROM memberships_customer2membership WHERE membership_id = '" & mMemID & "' AND customer_id = '" & mCustID & "'"
            txtMemNum.Text = mQuery.SelectString(mSQL, 0)
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Caller must set formMemberships first; empty or non-numeric text prompts the user, so the
        ' dialog stays open.
        Dim num As Integer
        If Not Integer.TryParse(txtMemNum.Text, num) Then
            MessageBox.Show("Please enter a valid member number.")
            txtMemNum.Focus()
            Exit Sub
        End If
        formMemberships.memberNum = num

        ' Returning OK lets a ShowDialog caller tell a confirmed number from a dismissed dialog.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub
End Class
