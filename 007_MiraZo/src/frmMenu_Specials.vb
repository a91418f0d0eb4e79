' Edits one item's entry in a menu special: the constructor records the item and special IDs, and
' Load lists active menu items and, for an existing entry, reads its special price. The save
' button updates the existing row when an item ID was given and inserts a new row when it is zero,
' while delete removes the row after confirmation. Each of these actions sets DialogResult to OK
' before closing, so the caller can tell that data changed.
Imports System.Data.SqlClient
Imports MELRATRA

Public Class frmMenu_Specials

    Dim mConnString As String = CStr(MELRATRA.Security.returnConnStr(""))
    Dim mConn As New SqlClient.SqlConnection(mConnString)
    Dim mSQL As String
    ''' <summary>
    ''' Zero means a new entry is being added; otherwise this ID, together with mSpecialID,
    ''' identifies the row being edited or deleted.
    ''' </summary>
    Dim mItemID As Integer
    Dim mCommand As SqlCommand
    Dim mReader As SqlDataReader
    Dim mSpecialID As Integer
    Dim mQuery As New Query(mConnString)

    Public Sub New(ByVal itemID As Integer, ByVal specialID As Integer)
        InitializeComponent()
        frmLogin.setFormBackground(Me, False)
        frmLogin.applyTheme(Me.Controls)

        mItemID = itemID
        mSpecialID = specialID

    End Sub


    Private Sub frmMenu_Specials_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim thisCat As Category


        mSQL = "SELECT item_id, item_name FROM menu_items WHERE active = 'Y' ORDER BY item_name"
        Try
            mConn = New SqlClient.SqlConnection(CStr(MELRATRA.Security.returnConnStr("")))
            mConn.Open()
            mCommand = New SqlCommand(mSQL, mConn)
            mReader = mCommand.ExecuteReader()

            ' Each active item becomes a Category holding its ID and name, and the one matching
            ' mItemID is preselected, so an existing entry opens showing its own item.
            Do While mReader.Read()
                thisCat = New Category(CInt(mReader.GetValue(0)), mReader.GetString(1))
                cmbItems.Items.Add(thisCat)
                If mItemID = mReader.GetValue(0) Then
                    cmbItems.SelectedItem = thisCat
                End If
            Loop

            mReader.Close()
            mConn.Close()
            mConn.Dispose()
            mCommand.Dispose()

        Catch err As SqlException
            Dim f As New frmDialog("An error has occured with the database connection." + vbCrLf + "Error: " + err.Message)
            f.Show()
            mConn.Dispose()
        End Try

        ' Only an existing entry has a stored price to show; a new entry starts with an empty
        ' price box.
        If Not mItemID = 0 Then
            mSQL = "SELECT special_price FROM menu_specials_items WHERE group_id = '" & mSpecialID & "' AND item_id = '" & mItemID & "'"
            txtPrice.Text = CStr(mQuery.SelectDecimal(mSQL, 0))
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The update is keyed on the original item ID but writes the selected one, so the user can
        ' switch which item this entry refers to.
        If Not mItemID = 0 Then
            mSQL = "UPDATE menu_specials_items " + _
                   "SET item_id = '" & CType(cmbItems.SelectedItem, Category)._CatID & "', special_price = '" & txtPrice.Text.Replace("'", "''") & "' " + _
                   "WHERE group_id = '" & mSpecialID & "' AND item_id = '" & mItemID & "'"
            mQuery.NonQuery(mSQL)

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' In add mode, nothing is saved until an item is chosen, and the dialog stays open.
            If cmbItems.SelectedItem Is Nothing Then Return
            mSQL = "INSERT INTO menu_specials_items (group_id, item_id, special_price) " + _
                   "VALUES ('" & mSpecialID & "','" & CType(cmbItems.SelectedItem, Category)._CatID & "','" & txtPrice.Text.Replace("'", "''") & "')"
            mQuery.NonQuery(mSQL)

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Using f As New frmConfirm("Are you sure you want to remove this item from this special?", False, "", "")
            ' Any answer other than Yes leaves the row untouched and the dialog open.
            If Not f.ShowDialog() = Windows.Forms.DialogResult.Yes Then Return
        End Using

        mSQL = "DELETE FROM menu_specials_items WHERE group_id = '" & mSpecialID & "' AND item_id = '" & mItemID & "'"
        mQuery.NonQuery(mSQL)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closing without setting OK lets a ShowDialog caller see Cancel and skip refreshing.
        Me.Close()
    End Sub
End Class
