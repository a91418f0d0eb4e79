' Fills the item-reference combo box with active menu items and lets the Save button return the
' form's result. A placeholder entry is added first, and the row whose id matches mItemRef is
' preselected.
Imports System.Data.SqlClient

Partial Public Class frmMenu_Items
    Inherits System.Windows.Forms.Form

    Private Sub PopulateReferenceItems()
        ' This is added before the query, so it stays at index 0 even if the database read fails.
        Dim i As New Category(0, "-- NO ITEM REFERENCE --")
        cmbItemRef.Items.Add(i)
        SQL = "SELECT item_id, item_name FROM menu_items WHERE active = 'Y' ORDER BY menu_id"
        Try
            myConn = New SqlConnection(myConnString)
            myConn.Open()
            myCommand = New SqlCommand(SQL, myConn)
            myReader = myCommand.ExecuteReader
            While myReader.Read
                Dim newItem As New Category(myReader.GetValue(0), myReader.GetString(1))
                cmbItemRef.Items.Add(newItem)
                ' The stored reference is selected as each row arrives, so no second pass over the
                ' list is needed.
                If mItemRef = myReader.GetValue(0) Then
                    cmbItemRef.SelectedItem = newItem
                End If
            End While
            myReader.Close()
            myConn.Close()
            myConn.Dispose()
            myCommand.Dispose()
        Catch ex As SqlException
            Dim dialog As New frmDialog("An error has occured with the database connection." + vbNewLine + "Error: " + ex.Message)
            dialog.Show()
            myConn.Dispose()
        End Try
        ' This runs after the Try block, so the placeholder is still chosen when the query fails.
        If mItemRef = Nothing Then
            cmbItemRef.SelectedIndex = 0
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SaveItem()
        ' This is set after SaveItem, so a ShowDialog caller sees OK only after the save call
        ' returns.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
