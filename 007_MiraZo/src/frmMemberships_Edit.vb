Imports System.Data.SqlClient
Imports MELRATRA

Public Class frmMemberships_Edit

    Private mMembershipID As Integer

    ''' <summary>
    ''' Names a membership plan: membershipID 0 adds a new plan, any other renames that plan.
    ''' OK tells the caller to reload its list.
    ''' </summary>
    Public Sub New(ByVal membershipID As Integer)
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        mMembershipID = membershipID
    End Sub

    Private Function Execute(ByVal sql As String, ByVal scalar As Boolean) As Object
        Try
            Using c As New SqlConnection(Security.returnConnStr(""))
                Using com As New SqlCommand(sql, c)
                    com.Parameters.AddWithValue("@id", mMembershipID)
                    com.Parameters.AddWithValue("@name", txtName.Text.Trim)
                    c.Open()
                    If scalar Then Return com.ExecuteScalar()
                    Return com.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, sql)
            Return Nothing
        End Try
    End Function

    Private Sub frmMemberships_Edit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AcceptButton = btnSave
        ' Convert.ToString turns Nothing or DBNull into an empty string, so a missing row or a
        ' failed query loads a blank name.
        If mMembershipID <> 0 Then txtName.Text = Convert.ToString(Execute("SELECT membership_name FROM memberships WHERE membership_id = @id", True))
    End Sub

    ''' <summary>
    ''' This runs on each click of the box, not on focus, so the keyboard reopens every time the box
    ''' is clicked while the setting is on.
    ''' </summary>
    Private Sub txtEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Click
        If My.Settings.onscreen_keyboard = True Then
            Using frmK As New frmKeyboard
                frmK.textBox = txtName
                frmK.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The check uses the trimmed text, the same value Execute would store, so a name of only
        ' spaces is refused.
        If txtName.Text.Trim = "" Then
            Using d As New frmDialog("You must enter a membership name.")
                d.ShowDialog()
            End Using
            Exit Sub
        End If
        If mMembershipID = 0 Then
            Execute("INSERT INTO memberships (membership_name) VALUES (@name)", False)
        Else
            Execute("UPDATE memberships SET membership_name = @name WHERE membership_id = @id", False)
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel lets the caller know that nothing was saved and it need not reload.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
