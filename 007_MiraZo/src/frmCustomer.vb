' Customer lookup dialog. Tapping the name or phone box opens an on-screen keyboard or number pad
' when that setting is on. The two search buttons fill the list box with customers whose stored
' fields are decrypted and matched inside the SQL query, each row added as a Category holding the
' id and full name. The edit button opens frmCustomer_Edit for the selected customer's id, the add
' button opens it with 0, and the OK button closes with DialogResult.OK. Both searches reuse the
' form-level connection, command and reader fields, creating fresh objects on every run.
Imports System.Data.SqlClient
Imports System.Math
Imports MELRATRA.Security
Imports MELRATRA.DataAccess
Imports MELRATRA.Query
Imports MELRATRA.EndOfDay

Public Class frmCustomer

    ''' <summary>
    ''' Built once per form from returnConnStr with an empty argument, then used by mQuery and by
    ''' every connection opened below.
    ''' </summary>
    Private mConnString As String = returnConnStr("")
    Private mQuery As New MELRATRA.Query(mConnString)

    Private mSQL As String

    '### ADO.NET Objects ###
    Private mConn As New SqlConnection(mConnString) 'Connection to the database
    Private mCommand As SqlCommand                  'Command to perform against the connection
    Private mReader As SqlDataReader                'Return results from a command

    Private mCustomerID As Integer
    Private mAddressID As Integer

    Private Sub txtEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameLookup.Click
        If My.Settings.onscreen_keyboard = True Then
            Using objNum As New MiraZo.frmKeyboard
                ' The dialog is handed the clicked text box so it can write its input straight
                ' into it.
                objNum.textBox = CType(sender, TextBox)
                objNum.ShowDialog()
            End Using
        End If
    End Sub
    Private Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhoneLookup.Click
        If My.Settings.onscreen_keyboard = True Then
            Using objNum As New MiraZo.frmNumPad("", False, False)
                objNum.textBox = CType(sender, TextBox)
                objNum.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        PopulateCustomer(txtPhoneLookup.Text)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        PopulateCustomerName(txtNameLookup.Text)
    End Sub

    Private Sub PopulateCustomer(ByVal phone As String)

        ' Clearing first means a failed search leaves an empty list instead of stale results.
        lbxCustomer.Items.Clear()

        ' The phone text may appear anywhere in the decrypted number, so "555" matches "2155550".
        ' Customer id 1 is excluded, and rows are sorted by decrypted last name.
        mSQL = "SELECT customer_id, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM customers WHERE CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)) LIKE '%' + @phone + '%' AND customer_id != '1' ORDER BY CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname))"

        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            ' A null argument becomes "", giving LIKE '%%', which matches every customer whose
            ' decrypted phone is not NULL.
            mCommand.Parameters.AddWithValue("@phone", If(phone, ""))
            mReader = mCommand.ExecuteReader

            While mReader.Read = True
                ' If either name part decrypts to NULL, the concatenated name is NULL and
                ' GetString throws, which lands in the Catch below.
                Dim info As New Category(mReader.GetValue(0), mReader.GetString(1))

                lbxCustomer.Items.Add(info)
            End While
            mReader.Close()

            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            ' Only the connection is released on failure before the error text is shown.
            mConn.Dispose()
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub PopulateCustomerName(ByVal name As String)

        lbxCustomer.Items.Clear()

        ' The last name is matched as a prefix only, so "Sm" finds "Smith" but not "Osmond".
        mSQL = "SELECT customer_id, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name FROM customers WHERE CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) LIKE @name + '%' AND customer_id != '1' ORDER BY CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname))"

        Try
            mConn = New SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mCommand.Parameters.AddWithValue("@name", If(name, ""))
            mReader = mCommand.ExecuteReader

            While mReader.Read = True
                Dim info As New Category(mReader.GetValue(0), mReader.GetString(1))

                lbxCustomer.Items.Add(info)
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

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' With no selection, CType yields Nothing and the click does nothing.
        Dim info As Category = CType(lbxCustomer.SelectedItem, Category)
        If info Is Nothing Then Exit Sub

        ' _CatID carries the customer_id read in the search, converted to Integer for the editor.
        Using frm As New frmCustomer_Edit(CInt(info._CatID))
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Passes id 0 instead of a list selection, so this button works with nothing selected.
        Using frm As New frmCustomer_Edit(0)
            frm.ShowDialog()
        End Using
    End Sub
End Class
