Imports MELRATRA

Public Class frmMenu_Sets_Edit

    ' Set by frmMenu_Set_Edit to the id of a set it has just added, so the list selects it.
    Public mSelectID As Integer
    Private mQuery As New Query(Security.returnConnStr(""))

    ''' <summary>
    ''' Lists the option sets; Add and Edit open frmMenu_Set_Edit, and the list reloads after a
    ''' save.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' Runs after InitializeComponent so the theme reaches the created controls.
        frmLogin.setFormBackground(Me, False)
        frmLogin.applyTheme(Me.Controls)
    End Sub

    Private Sub frmMenu_Sets_Edit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateSets()
    End Sub

    Private Sub PopulateSets()
        lbxSets.Items.Clear()
        For Each row As DataRow In mQuery.SelectAll("SELECT optionset_id, optionset_name FROM menu_optionsets ORDER BY optionset_name").Rows
            Dim item As New Category(CInt(row(0)), CStr(row(1)))
            lbxSets.Items.Add(item)
            If CInt(row(0)) = mSelectID Then lbxSets.SelectedItem = item
        Next
    End Sub

    Private Sub EditSet(ByVal setID As Integer)
        Using frm As New frmMenu_Set_Edit(setID)
            frm.formMenu_Sets_Edit = Me
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If setID <> 0 Then mSelectID = setID
                PopulateSets()
            End If
        End Using
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        EditSet(0)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' With nothing selected the button does nothing.
        If lbxSets.SelectedItem Is Nothing Then Exit Sub
        EditSet(CInt(CType(lbxSets.SelectedItem, Category)._CatID))
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
