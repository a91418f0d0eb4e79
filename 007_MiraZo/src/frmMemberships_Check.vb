' Lists, by name, the memberships linked to the member number typed in txtNum. Button2 runs a
' parameterized query for the membership ids and fetches each name through mQuery while the reader
' is still open. It adds each id and name to the list box as a Category. Failures go to
' AppEventLog with the last SQL text.
Imports MELRATRA

Public Class frmMemberships_Check

    Dim mSQL As String
    Dim mConn As SqlClient.SqlConnection
    Dim mCommand As SqlClient.SqlCommand
    Dim mReader As SqlClient.SqlDataReader
    Dim mQuery As New Query(MELRATRA.Security.returnConnStr(""))
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Clearing first keeps results from an earlier search out of the new list.
        lbxMemberships.Items.Clear()
        mSQL = "SELECT membership_id FROM memberships_customer2membership WHERE member_num = @member_num"

        Try
            mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(mSQL, mConn)
            mCommand.Parameters.AddWithValue("@member_num", txtNum.Text)
            mReader = mCommand.ExecuteReader
            ' The dialog appears only when nothing matches; the loop below then adds nothing.
            If mReader.HasRows = False Then
                Using f As New frmDialog("No memberships found.")
                    f.ShowDialog()
                End Using
            End If
            Do While mReader.Read
                ' This reuses mSQL, so an error after this point logs the name query instead of
                ' the id query.
                mSQL = "SELECT membership_name FROM memberships WHERE membership_id = " & mReader.GetValue(0)
                Dim name As String = mQuery.SelectString(mSQL, 0)
                Dim mCategory As New Category(mReader.GetValue(0), name)
                lbxMemberships.Items.Add(mCategory)
            Loop
            mReader.Close()
            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            AppEventLog(ex, mSQL)
            mConn.Dispose()
        End Try
    End Sub

    Private Sub frmMemberships_Check_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtNum.Focus()
        ' Pressing Enter in txtNum runs the search without clicking the button.
        Me.AcceptButton = Button2
    End Sub
End Class
