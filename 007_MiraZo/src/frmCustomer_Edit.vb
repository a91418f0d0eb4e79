' Edits one customer and that customer's addresses against SQL Server, with name, phone, email and
' both address lines stored through ENCRYPTBYPASSPHRASE and read back through DECRYPTBYPASSPHRASE.
' A customer ID of 0 marks a customer with no saved row: the constructor then loads nothing, and
' the save button inserts a row and keeps the new ID, which adding an address requires. Loading
' the address list selects its first entry, and the selection handler stores mAddressID and fills
' the address fields; address updates and deletes act on that stored ID. Single values are read
' through the Query helper, the address list through a reader on its own connection, and the
' customer and address saves through locally opened connections with parameters from TextParam.
Imports System.Data.SqlClient
Imports MELRATRA

Public Class frmCustomer_Edit
    Dim mSQL As String
    Dim mConnString As String = Security.returnConnStr("")
    ''' <summary>
    ''' Replaced by a new connection on every PopulateAddresses call; the write paths open local
    ''' connections instead.
    ''' </summary>
    Dim mConn As New SqlConnection(mConnString)
    Dim mCommand As SqlCommand
    Dim mReader As SqlDataReader
    ''' <summary>
    ''' Zero means no saved customer row yet; for an Integer, comparing with Nothing is comparing
    ''' with 0.
    ''' </summary>
    Dim mCustomerID As Integer
    ''' <summary>
    ''' Field initializers run in declaration order, so mConnString is already set when this Query
    ''' is built from it.
    ''' </summary>
    Dim mQuery As New Query(mConnString)
    ''' <summary>
    ''' Set only by the address list's selection handler; the address update and delete act on
    ''' whichever ID it last held.
    ''' </summary>
    Dim mAddressID As Integer

    Public Sub New(ByVal customerID As Integer)
        MyBase.New()

        InitializeComponent()
        ' New(42) loads customer 42, while New(0) skips loading and leaves a blank form for a new
        ' customer. Addresses load first, and selecting the first one fills the address fields
        ' before the customer fields are filled.
        If customerID <> Nothing Then
            mCustomerID = customerID
            PopulateAddresses()
            PopulateCustomerInfo()
        End If

    End Sub

    Private Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs)
        If My.Settings.onscreen_keyboard = True Then
            ' When the on-screen keyboard setting is on, a number pad dialog is bound to the
            ' sending control, which must be a TextBox or the CType cast throws.
            Using frmNumPad = New frmNumPad("", False, False)
                frmNumPad.textBox = CType(sender, TextBox)
                frmNumPad.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub PopulateCustomerInfo()
        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',phone)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',email)) FROM customers WHERE customer_id = '" & mCustomerID & "'"
        ' Each of the four calls passes the same statement with a column index, 0 to 3, matching
        ' the order of the SELECT list.
        txtFName.Text = mQuery.SelectString(mSQL, 0)
        txtLName.Text = mQuery.SelectString(mSQL, 1)
        txtPhone.Text = mQuery.SelectString(mSQL, 2)
        txtEmail.Text = mQuery.SelectString(mSQL, 3)
    End Sub

    Private Sub Clear()
        txtFName.Text = ""
        txtLName.Text = ""
        txtPhone.Text = ""
        txtEmail.Text = ""

        txtAdd1.Text = ""
        txtAdd2.Text = ""
        txtCity.Text = ""
        txtZip.Text = ""
        txtNotes.Text = ""

        ' The state combo goes back to its first item, index 0, not to an empty selection.
        cmbState.SelectedIndex = 0
    End Sub

    Private Sub PopulateAddresses()
        ' Clearing the list can raise SelectedIndexChanged with no selected item, which the
        ' handler skips.
        lbxAddress.Items.Clear()
        ' Each row becomes one display line of the form "1 Main St Unit 2, Dover, DE 19901": both
        ' address lines joined by a space, then city, state and the zip code cast to varchar(5).
        mSQL = "SELECT address_id, CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)) + ', ' + city + ', ' + state + ' ' + CONVERT(varchar(5), zipcode) FROM customers_addresses WHERE customer_id = '" & mCustomerID & "'"
        Try
            mConn = New SqlConnection(Security.returnConnStr(""))
            mConn.Open()

            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader

            While mReader.Read
                Dim newCategory As Category
                ' Category keeps address_id as the ID the selection handler reads back through
                ' _CatID, and the joined text as what the list shows.
                newCategory = New Category(mReader.GetValue(0), mReader.GetString(1))
                lbxAddress.Items.Add(newCategory)
            End While

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            ' On failure the error text is shown and the list keeps any rows already added.
            mConn.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        If lbxAddress.Items.Count > 0 Then
            ' Setting the index raises SelectedIndexChanged, which stores that address's ID and
            ' fills the address fields with it.
            lbxAddress.SelectedIndex = 0
        End If
    End Sub

    Private Sub PopulateAddress()
        mSQL = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address1)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',address2)), city, state, zipcode, notes FROM customers_addresses WHERE address_id = '" & mAddressID & "'"
        txtAdd1.Text = mQuery.SelectString(mSQL, 0)
        txtAdd2.Text = mQuery.SelectString(mSQL, 1)
        txtCity.Text = mQuery.SelectString(mSQL, 2)
        txtZip.Text = mQuery.SelectString(mSQL, 4)
        txtNotes.Text = mQuery.SelectString(mSQL, 5)

        ' The state code is column 3 of the same statement and is mapped to a combo index below
        ' rather than copied into a text box.
        Dim mState As String = mQuery.SelectString(mSQL, 3)
        ' Each code maps to a fixed position in cmbState; an unmatched code sets -1, leaving
        ' nothing selected, and a later save then writes Convert.ToString(Nothing), an empty
        ' string, as the state.
        Select Case mState
            Case "AL"
                cmbState.SelectedIndex = 0
            Case "AK"
                cmbState.SelectedIndex = 1
            Case "AR"
                cmbState.SelectedIndex = 2
            Case "AZ"
                cmbState.SelectedIndex = 3
            Case "CA"
                cmbState.SelectedIndex = 4
            Case "CO"
                cmbState.SelectedIndex = 5
            Case "CT"
                cmbState.SelectedIndex = 6
            Case "DE"
                cmbState.SelectedIndex = 7
            Case "DC"
                cmbState.SelectedIndex = 8
            Case "FL"
                cmbState.SelectedIndex = 9
            Case "GA"
                cmbState.SelectedIndex = 10
            Case "HI"
                cmbState.SelectedIndex = 11
            Case "IA"
                cmbState.SelectedIndex = 12
            Case "ID"
                cmbState.SelectedIndex = 13
            Case "IL"
                cmbState.SelectedIndex = 14
            Case "IN"
                cmbState.SelectedIndex = 15
            Case "KS"
                cmbState.SelectedIndex = 16
            Case "KY"
                cmbState.SelectedIndex = 17
            Case "LA"
                cmbState.SelectedIndex = 18
            Case "MA"
                cmbState.SelectedIndex = 19
            Case "MD"
                cmbState.SelectedIndex = 20
            Case "ME"
                cmbState.SelectedIndex = 21
            Case "MI"
                cmbState.SelectedIndex = 22
            Case "MN"
                cmbState.SelectedIndex = 23
            Case "MO"
                cmbState.SelectedIndex = 24
            Case "MS"
                cmbState.SelectedIndex = 25
            Case "MT"
                cmbState.SelectedIndex = 26
            Case "NC"
                cmbState.SelectedIndex = 27
            Case "ND"
                cmbState.SelectedIndex = 28
            Case "NE"
                cmbState.SelectedIndex = 29
            Case "NH"
                cmbState.SelectedIndex = 30
            Case "NJ"
                cmbState.SelectedIndex = 31
            Case "NM"
                cmbState.SelectedIndex = 32
            Case "NV"
                cmbState.SelectedIndex = 33
            Case "NY"
                cmbState.SelectedIndex = 34
            Case "OH"
                cmbState.SelectedIndex = 35
            Case "OK"
                cmbState.SelectedIndex = 36
            Case "OR"
                cmbState.SelectedIndex = 37
            Case "PA"
                cmbState.SelectedIndex = 38
            Case "RI"
                cmbState.SelectedIndex = 39
            Case "SC"
                cmbState.SelectedIndex = 40
            Case "SD"
                cmbState.SelectedIndex = 41
            Case "TN"
                cmbState.SelectedIndex = 42
            Case "TX"
                cmbState.SelectedIndex = 43
            Case "UT"
                cmbState.SelectedIndex = 44
            Case "VT"
                cmbState.SelectedIndex = 45
            Case "VA"
                cmbState.SelectedIndex = 46
            Case "WA"
                cmbState.SelectedIndex = 47
            Case "WV"
                cmbState.SelectedIndex = 48
            Case "WI"
                cmbState.SelectedIndex = 49
            Case "WY"
                cmbState.SelectedIndex = 50
            Case Else
                cmbState.SelectedIndex = -1
        End Select

    End Sub

    Private Function TextParam(ByVal name As String, ByVal value As String) As SqlParameter
        ' A size of -1 makes the parameter varchar(max), so long notes or names are not cut to a
        ' fixed length.
        Dim param As New SqlParameter(name, System.Data.SqlDbType.VarChar, -1)
        ' A Nothing string becomes an empty one, since an SqlParameter whose Value is Nothing
        ' counts as not supplied and the command would fail.
        param.Value = If(value, "")
        Return param
    End Function

    ''' <summary>
    ''' Each call opens and disposes its own connection. Failures are shown in a message box and not
    ''' rethrown; False tells callers to skip their "saved" dialog.
    ''' </summary>
    Private Function ExecuteWithParameters(ByVal sql As String, ByVal ParamArray values() As SqlParameter) As Boolean
        Using conn As New SqlConnection(Security.returnConnStr(""))
            Using cmd As New SqlCommand(sql, conn)
                ' A parameter can belong to only one command's collection, so every caller builds
                ' fresh ones through TextParam for each call.
                cmd.Parameters.AddRange(values)
                Try
                    conn.Open()
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    Return False
                End Try
            End Using
        End Using
        Return True
    End Function

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' A saved customer is updated in place; with mCustomerID at 0 a new row is inserted
        ' instead.
        If mCustomerID <> Nothing Then
            mSQL = "UPDATE customers SET fname = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@fname)"
            mSQL = mSQL & ", lname = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@lname)"
            mSQL = mSQL & ", phone = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@phone)"
            mSQL = mSQL & ", email = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@email)"
            mSQL = mSQL & " WHERE customer_id = '" & mCustomerID & "'"
            If Not ExecuteWithParameters(mSQL, TextParam("@fname", txtFName.Text), TextParam("@lname", txtLName.Text), TextParam("@phone", txtPhone.Text), TextParam("@email", txtEmail.Text)) Then Exit Sub
            Using frmDialog As New frmDialog("Customer has been saved!")
                frmDialog.ShowDialog()
            End Using
        Else
            ' The insert and the SELECT run as one batch so that SCOPE_IDENTITY returns the ID
            ' made by this insert rather than one from another scope.
            mSQL = "INSERT INTO customers (fname, lname, phone, email) VALUES (ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@fname),ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@lname),ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@phone),ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@email)); SELECT CAST(SCOPE_IDENTITY() AS int)"
            Dim newID As Object = Nothing
            Using conn As New SqlConnection(Security.returnConnStr(""))
                Using cmd As New SqlCommand(mSQL, conn)
                    cmd.Parameters.AddRange(New SqlParameter() {TextParam("@fname", txtFName.Text), TextParam("@lname", txtLName.Text), TextParam("@phone", txtPhone.Text), TextParam("@email", txtEmail.Text)})
                    Try
                        conn.Open()
                        newID = cmd.ExecuteScalar()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                        ' On failure mCustomerID stays 0 and no "saved" dialog appears, so the
                        ' next click tries the insert again.
                        Exit Sub
                    End Try
                End Using
            End Using
            ' This takes the ID generated by this insert as the new customer's ID. After it, Save Customer
            ' updates that row and Save As New can attach addresses.
            If newID IsNot Nothing AndAlso Not IsDBNull(newID) Then mCustomerID = CInt(newID)
            Using frmDialog As New frmDialog("Customer has been saved!")
                frmDialog.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Using frmConfirm As New frmConfirm("Are you sure you want to delete the selected customer?", False, "", "")
            ' Any result other than Yes, including closing the dialog, cancels the delete.
            If frmConfirm.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End Using
        ' The customer row and then all of its address rows are removed with two separate
        ' statements through the Query helper.
        mSQL = "DELETE FROM customers WHERE customer_id = '" & mCustomerID & "'"
        mQuery.NonQuery(mSQL)
        mSQL = "DELETE FROM customers_addresses WHERE customer_id = '" & mCustomerID & "'"
        mQuery.NonQuery(mSQL)
        Clear()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        mSQL = "UPDATE customers_addresses SET address1 = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@address1), address2 = ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@address2)"
        mSQL = mSQL & ", city = @city"
        mSQL = mSQL & ", state = @state"
        mSQL = mSQL & ", zipcode = @zipcode"
        mSQL = mSQL & ", notes = @notes"
        mSQL = mSQL & " WHERE address_id = '" & mAddressID & "'"
        ' The state is the text of the selected combo item; with nothing selected it is an empty
        ' string.
        If Not ExecuteWithParameters(mSQL, TextParam("@address1", txtAdd1.Text), TextParam("@address2", txtAdd2.Text), TextParam("@city", txtCity.Text), TextParam("@state", Convert.ToString(cmbState.SelectedItem)), TextParam("@zipcode", txtZip.Text), TextParam("@notes", txtNotes.Text)) Then Exit Sub
        Using frmDialog As New frmDialog("Address has been saved!")
            frmDialog.ShowDialog()
        End Using
        ' Reloading selects the first address again, so the fields then show that entry, not the
        ' one just edited unless it was first.
        PopulateAddresses()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Using frmConfirm As New frmConfirm("Are you sure you want to delete the selected address?", False, "", "")
            If frmConfirm.ShowDialog <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End Using
        mSQL = "DELETE FROM customers_addresses WHERE address_id = '" & mAddressID & "'"
        mQuery.NonQuery(mSQL)
        ' Clear also wipes the customer fields, which is why they are filled again before the
        ' address list reloads and refills the address fields.
        Clear()
        PopulateCustomerInfo()
        ' If no addresses remain, nothing gets selected and the address fields stay blank.
        PopulateAddresses()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' An address row needs a customer_id, so a new customer must be saved first to obtain one.
        If mCustomerID = Nothing Then
            Using frmDialog As New frmDialog("Must save customer first!")
                frmDialog.ShowDialog()
            End Using
            Exit Sub
        End If
        mSQL = "INSERT INTO customers_addresses (address1, address2, city, state, zipcode, notes, customer_id) VALUES (ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@address1), ENCRYPTBYPASSPHRASE('YOUR_PASSPHRASE',@address2)"
        mSQL = mSQL & ",@city"
        mSQL = mSQL & ",@state"
        mSQL = mSQL & ",@zipcode"
        mSQL = mSQL & ",@notes"
        ' The customer ID is written into the statement as the last value, while every other value
        ' goes through a parameter.
        mSQL = mSQL & ",'" & mCustomerID
        mSQL = mSQL & "')"
        If Not ExecuteWithParameters(mSQL, TextParam("@address1", txtAdd1.Text), TextParam("@address2", txtAdd2.Text), TextParam("@city", txtCity.Text), TextParam("@state", Convert.ToString(cmbState.SelectedItem)), TextParam("@zipcode", txtZip.Text), TextParam("@notes", txtNotes.Text)) Then Exit Sub
        Using frmDialog As New frmDialog("Address has been saved!")
            frmDialog.ShowDialog()
        End Using

        ' After reloading, the first address is selected, so the fields switch to that entry
        ' rather than the one just added.
        PopulateAddresses()

    End Sub

    Private Sub lbxAddress_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxAddress.SelectedIndexChanged
        ' Clearing the list leaves no selected item, so there is no address ID to read.
        If lbxAddress.SelectedItem Is Nothing Then Exit Sub
        ' The list holds only Category items, built in PopulateAddresses, so the cast yields the
        ' address_id stored there.
        mAddressID = CType(lbxAddress.SelectedItem, Category)._CatID
        PopulateAddress()
    End Sub

    ''' <summary>
    ''' Clicking any of the nine text boxes, but not the state combo, opens the on-screen keyboard
    ''' bound to that box when the setting is on.
    ''' </summary>
    Private Sub txtEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdd1.Click, txtAdd2.Click, txtCity.Click, txtEmail.Click, txtFName.Click, txtLName.Click, txtNotes.Click, txtPhone.Click, txtZip.Click
        If My.Settings.onscreen_keyboard = True Then
            Using frmKeyboard = New frmKeyboard
                frmKeyboard.textBox = CType(sender, TextBox)
                frmKeyboard.ShowDialog()
            End Using
        End If
    End Sub
End Class
