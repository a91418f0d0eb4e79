Imports MELRATRA

Public Class frmTaxSelect

    ' The caller's box; OK writes the chosen taxcode_id into it.
    Public textBox As TextBox
    Private mQuery As New Query(Security.returnConnStr(""))

    ''' <summary>
    ''' Picks the tax for an item whose tax code is selectable; the chosen tax id goes to textBox.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub frmTaxSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mSQL As String = "SELECT taxcode_id, taxcode_name FROM menu_taxcodes ORDER BY taxcode_id"
        For Each row As DataRow In mQuery.SelectAll(mSQL).Rows
            lbxList.Items.Add(New Category(CInt(row(0)), CStr(row(1))))
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If lbxList.SelectedIndex < 0 Then Exit Sub
        textBox.Text = CStr(DirectCast(lbxList.SelectedItem, Category)._CatID)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
