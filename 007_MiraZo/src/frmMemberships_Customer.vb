' Lets the user find a customer by part of a phone number or the start of a last name, then pass
' the chosen customer's ID back to the memberships form. Both searches refill the list from the
' customers table, decrypting fields inside the query and leaving out customer_id 1. Each list
' entry carries the ID with the full name, which the edit and select buttons read back.
' formMemberships must be assigned before a customer is selected.
Imports System.Data.SqlClient

Public Class frmMemberships_Customer

    Dim mSQL As String
    Dim mConnString As String = MELRATRA.Security.returnConnStr("")
    Dim mConn As New SqlClient.SqlConnection(mConnString)
    Dim mCommand As SqlClient.SqlCommand
    Dim mReader As SqlClient.SqlDataReader
    Public formMemberships As frmMemberships

    Private Sub PopulateCustomer(ByVal phone As String)
        lbxCustomer.Items.Clear()
        ' Matches the search text anywhere in the decrypted phone, so 555 finds both 5551234 and
        ' 1235550. An empty box matches every customer except ID 1.
        mSQL = "SELECT customer_id, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM customers WHERE CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) LIKE '%' + @phone + '%' AND customer_id != '1'"
        Try
            ' A new connection is made for each search. On failure it is disposed and the error is
            ' shown, and the list stays cleared apart from any rows already added.
            mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(mSQL, mConn)
            mCommand.Parameters.AddWithValue("@phone", phone)
            mReader = mCommand.ExecuteReader
            While mReader.Read
                ' Column 1 is read as a string, so a name that decrypts to NULL raises an error
                ' that ends the loop.
                Dim NewCategory As New Category(mReader.GetValue(0), mReader.GetString(1))
                lbxCustomer.Items.Add(NewCategory)
            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            mConn.Dispose()
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub PopulateCustomerName(ByVal name As String)
        lbxCustomer.Items.Clear()
        ' Unlike the phone search, only the start of the decrypted last name matches, so Sm finds
        ' Smith but not Osmond.
        mSQL = "SELECT customer_id, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM customers WHERE CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) LIKE @name + '%' AND customer_id != '1'"
        Try
            mConn = New SqlClient.SqlConnection(MELRATRA.Security.returnConnStr(""))
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(mSQL, mConn)
            mCommand.Parameters.AddWithValue("@name", name)
            mReader = mCommand.ExecuteReader
            While mReader.Read
                Dim NewCategory As New Category(mReader.GetValue(0), mReader.GetString(1))
                lbxCustomer.Items.Add(NewCategory)
            End While
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            mConn.Dispose()
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        PopulateCustomer(txtPhoneLookup.Text)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        PopulateCustomerName(txtNameLookup.Text)
    End Sub

    ''' <summary>
    ''' The keyboard form is shown only when the onscreen_keyboard setting is on. It gets the
    ''' clicked text box and is disposed once it closes.
    ''' </summary>
    Private Sub txtEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameLookup.Click
        If My.Settings.onscreen_keyboard = True Then
            Dim mKeyboard As New frmKeyboard
            mKeyboard.textBox = DirectCast(sender, TextBox)

            Try
                mKeyboard.ShowDialog()
            Finally
                mKeyboard.Dispose()
            End Try

        End If
    End Sub
    Private Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhoneLookup.Click
        If My.Settings.onscreen_keyboard = True Then
            Dim mKeyboard As New frmNumPad("", False, False)
            mKeyboard.textBox = DirectCast(sender, TextBox)
            Try
                mKeyboard.ShowDialog()
            Finally
                mKeyboard.Dispose()
            End Try
        End If

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Does nothing without a selection.
        If lbxCustomer.SelectedIndex < 0 Then Return
        Dim customer As New frmCustomer_Edit(CType(lbxCustomer.SelectedItem, Category)._CatID)
        Try
            customer.ShowDialog()
        Finally
            customer.Dispose()
        End Try

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Passes 0 where Button5 passes the selected customer's ID, so this works with nothing
        ' selected.
        Dim customer As New frmCustomer_Edit(0)
        Try
            customer.ShowDialog()
        Finally
            customer.Dispose()
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Not lbxCustomer.SelectedIndex < 0 Then
            Dim number As New frmMemberNumber(0, 0)
            number.formMemberships = formMemberships
            Try
                number.ShowDialog()
            Finally
                number.Dispose()
            End Try

            ' The ID is stored only after the member-number dialog closes, whatever that dialog
            ' returned. The OK result tells the caller a customer was chosen.
            formMemberships.mCustomerID = CType(lbxCustomer.SelectedItem, Category)._CatID

            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Cancel leaves formMemberships.mCustomerID unchanged.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
