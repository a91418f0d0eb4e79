' Manages memberships and their customers: the first list box loads every membership, and
' selecting one fills the second list box with that membership's customers, whose names are
' decrypted and joined in the query. Each list item is a Category holding an ID and display text,
' and its _CatID is the ID later inserts, deletes and updates use. Add and member-number actions
' give child dialogs this form through formMemberships, then read the public mCustomerID or
' memberNum fields after the dialog closes and write them with NonQuery.
Imports System.Data.SqlClient

Public Class frmMemberships
    ''' <summary>
    ''' Shared by every query method and handler, so the text passed to ErrorLog on failure is
    ''' whichever statement was built last.
    ''' </summary>
    Dim mSQL As String
    Dim mConnString As String = CStr(MELRATRA.Security.returnConnStr(""))
    Dim mConn As SqlClient.SqlConnection
    Dim mCommand As SqlClient.SqlCommand
    Dim mReader As SqlClient.SqlDataReader

    Dim mQuery As New MELRATRA.Query(mConnString)
    ''' <summary>
    ''' Public so a child dialog holding this form can set it; Button3_Click reads mCustomerID and
    ''' memberNum after frmMemberships_Customer returns OK, and Button6_Click reads memberNum after
    ''' frmMemberNumber closes.
    ''' </summary>
    Public mCustomerID As Integer

    Public memberNum As Integer

    ''' <summary>
    ''' Clears and refills the memberships list; on an exception, rows added before the failure stay
    ''' in the list, and the error is logged with the query text.
    ''' </summary>
    Private Sub PopulateMemberships()
        lbxMemberships.Items.Clear()
        mSQL = "SELECT membership_id, membership_name FROM memberships"

        Try
            mConn = New SqlClient.SqlConnection(mConnString)
            mConn.Open()

            mCommand = New SqlClient.SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader

            Dim mDAO As Category
            While mReader.Read
                ' Column 0 is read as an untyped value and column 1 as a string, so a NULL
                ' membership name throws and ends the load.
                mDAO = New Category(mReader.GetValue(0), mReader.GetString(1))
                lbxMemberships.Items.Add(mDAO)
            End While

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, mSQL)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the customers linked to one membership through the link table, sorted by decrypted
    ''' last name; the ID becomes a quoted literal, e.g. 7 gives membership_id = '7'.
    ''' </summary>
    Private Sub PopulateMembers(ByVal membershipID As Integer)
        lbxMembers.Items.Clear()
        mSQL = "SELECT customer_id, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM customers WHERE customer_id IN (SELECT customer_id FROM memberships_customer2membership WHERE membership_id = '" & membershipID & "') ORDER BY CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname))"

        Try
            mConn = New SqlClient.SqlConnection(mConnString)
            mConn.Open()

            mCommand = New SqlClient.SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader

            Dim mDAO As Category
            While mReader.Read
                ' Column 1 is first name, a space and last name; if either part is NULL, the
                ' concatenation is NULL and GetString throws.
                mDAO = New Category(mReader.GetValue(0), mReader.GetString(1))
                lbxMembers.Items.Add(mDAO)
            End While

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, mSQL)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Passes 0 where Button2_Click passes the selected membership's ID; the list reloads only
        ' when the dialog returns OK.
        Using mEdit As New frmMemberships_Edit(0)
            If mEdit.ShowDialog = DialogResult.OK Then
                PopulateMemberships()
            End If
        End Using
    End Sub

    Private Sub frmMemberships_Load(sender As Object, e As EventArgs) Handles Me.Load
        PopulateMemberships()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If lbxMemberships.SelectedIndex >= 0 Then
            Using mEdit As New frmMemberships_Edit(DirectCast(lbxMemberships.SelectedItem, Category)._CatID)
                If mEdit.ShowDialog = DialogResult.OK Then
                    PopulateMemberships()
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Besides the refreshes after adding and removing a customer, this is the only place the
    ''' members list is loaded.
    ''' </summary>
    Private Sub lbxMemberships_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbxMemberships.SelectedIndexChanged
        If lbxMemberships.SelectedIndex >= 0 Then
            PopulateMembers(DirectCast(lbxMemberships.SelectedItem, Category)._CatID)
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Both lists need a selection because the delete matches the customer and membership IDs
        ' together.
        If (lbxMembers.SelectedIndex >= 0 And lbxMemberships.SelectedIndex >= 0) Then
            Using cform As New frmConfirm("Are you sure you wish to remove this customer from the membership?", False, "", "")
                If cform.ShowDialog = DialogResult.Yes Then
                    mSQL = "DELETE FROM memberships_customer2membership WHERE customer_id = '" & DirectCast(lbxMembers.SelectedItem, Category)._CatID & "' AND membership_id = '" & DirectCast(lbxMemberships.SelectedItem, Category)._CatID & "'"
                    mQuery.NonQuery(mSQL)
                    Using dform As New frmDialog("Customer removed from membership.")
                        dform.ShowDialog()
                    End Using
                    ' Reloading clears the items, so the selection is reset along with the removed
                    ' row.
                    PopulateMembers(DirectCast(lbxMemberships.SelectedItem, Category)._CatID)
                End If
            End Using
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If lbxMembers.SelectedIndex >= 0 Then
            Using cEdit As New frmCustomer_Edit(DirectCast(lbxMembers.SelectedItem, Category)._CatID)
                cEdit.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If lbxMemberships.SelectedIndex < 0 Then Exit Sub
        Using mCustomer As New frmMemberships_Customer()
            mCustomer.formMemberships = Me
            If mCustomer.ShowDialog() = DialogResult.OK Then
                ' Runs only on OK; values become quoted literals, e.g. customer 12, membership 3,
                ' number 0 gives VALUES ('12','3','0').
                mSQL = "INSERT INTO memberships_customer2membership (customer_id, membership_id, member_num) VALUES ('" & mCustomerID & "','" & DirectCast(lbxMemberships.SelectedItem, Category)._CatID & "','" & memberNum & "')"
                mQuery.NonQuery(mSQL)
                PopulateMembers(DirectCast(lbxMemberships.SelectedItem, Category)._CatID)
            End If
        End Using
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If lbxMembers.SelectedIndex < 0 Or lbxMemberships.SelectedIndex < 0 Then Exit Sub
        Using mMemberNumber As New frmMemberNumber(DirectCast(lbxMembers.SelectedItem, Category)._CatID, DirectCast(lbxMemberships.SelectedItem, Category)._CatID)
            mMemberNumber.formMemberships = Me
            mMemberNumber.ShowDialog()
        End Using
        ' Runs after the dialog closes regardless of its result, writing whatever value memberNum
        ' holds at that moment.
        mSQL = "UPDATE memberships_customer2membership SET member_num = '" & memberNum & "' WHERE customer_id = '" & DirectCast(lbxMembers.SelectedItem, Category)._CatID & "' AND membership_id = '" & DirectCast(lbxMemberships.SelectedItem, Category)._CatID & "'"
        mQuery.NonQuery(mSQL)
    End Sub
End Class
