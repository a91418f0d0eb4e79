' A modal picker that searches active items by a name or barcode fragment and returns the chosen
' item's id. The constructor fixes the table searched (inventory items or menu items) and an
' optional barcode. On load the barcode, if given, is searched at once. Each search refills the
' grid from a parameterized SQL Server query. Selecting a row writes its hidden id into the
' caller-supplied txtSearched box and closes with OK, so the caller must assign txtSearched first.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Public Class frmSearchItems
    Private SQL As String
    Private Query As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    Public txtSearched As TextBox
    Private mInventory As Boolean = False
    Private searchBarcode As String
    Private Enum ItemType
        AllItems
        MenuItems
        RetailItems
    End Enum

    Private selectedItemType As ItemType = ItemType.AllItems

    Public Sub New(ByVal inventory As Boolean, Optional ByVal barcode As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        mInventory = inventory
        searchBarcode = barcode
    End Sub
    Private Sub PopulateResults()
        ' Wrapping the text in % lets LIKE match anywhere in the value; empty text gives "%%",
        ' which matches every active row.
        Dim searchText As String = "%" & txtSearch.Text & "%"
        If mInventory = True Then
            SQL = "SELECT item_id, item_name AS 'Item Name', barcode AS 'Barcode' FROM inventory_items WHERE (item_name LIKE @search OR barcode LIKE @search) AND active = 'Y'"
        Else
            ' The type filter applies only to menu_items. A menu_id of 0 is treated as retail and
            ' non-zero as menu; AllItems adds no condition.
            Dim Condition As String = ""
            If selectedItemType = ItemType.MenuItems Then
                Condition = " AND menu_id <> 0 "
            ElseIf selectedItemType = ItemType.RetailItems Then
                Condition = " AND menu_id = 0 "
            End If
            SQL = "SELECT item_id, item_name AS 'Item Name', item_price AS 'Item Price', barcode AS 'Barcode' FROM menu_items WHERE (item_name LIKE @search OR barcode LIKE @search) AND active = 'Y' " & Condition
        End If


        Dim tbl As New DataTable
        Using conn As New SqlConnection(MELRATRA.Security.returnConnStr(""))
            Using cmd As New SqlCommand(SQL, conn)
                ' One parameter feeds both LIKE clauses, so name and barcode are tested against
                ' the same fragment.
                cmd.Parameters.AddWithValue("@search", searchText)
                Using adapter As New SqlDataAdapter(cmd)
                    adapter.Fill(tbl)
                End Using
            End Using
        End Using
        With dgvResults
            .DataSource = tbl
        End With
        ' Column 0 is item_id: hidden from the user but still read when a row is chosen.
        dgvResults.Columns(0).Visible = False
        ' Clearing the selection means nothing is picked until the user taps a row.
        dgvResults.ClearSelection()
    End Sub

    Private Sub dgvCredit_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvResults.CellFormatting

        ' Matches the SQL alias, so only menu results are shown in currency format; inventory
        ' results have no price column.
        If dgvResults.Columns(e.ColumnIndex).Name = "Item Price" Then
            e.Value = Format(e.Value, "c")
        End If
    End Sub

    Private Sub TextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.Click
        ' The keyboard dialog edits txtSearch directly and is disposed once it closes.
        If My.Settings.onscreen_keyboard = True Then
            Dim frmKeyboard As New frmKeyboard
            frmKeyboard.textBox = Me.txtSearch
            frmKeyboard.ShowDialog()
            frmKeyboard.Dispose()
        End If
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Call PopulateResults()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If dgvResults.SelectedRows.Count = 0 OrElse dgvResults.SelectedRows(0).Index < 0 Then
            Exit Sub
        Else
            ' The hidden item_id cell is converted to text for the caller's box.
            txtSearched.Text = dgvResults.SelectedRows(0).Cells(0).Value
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnTop2_Click(sender As System.Object, e As System.EventArgs) Handles btnTop2.Click
        If dgvResults.Rows.Count > 0 Then
            dgvResults.FirstDisplayedScrollingRowIndex = 0
        End If
    End Sub

    Private Sub btnUp2_Click(sender As System.Object, e As System.EventArgs) Handles btnUp2.Click
        Try
            ' Scrolling above the first row or below the last raises an exception, which the empty
            ' Catch swallows so the click does nothing.
            dgvResults.FirstDisplayedScrollingRowIndex -= 1
        Catch
        End Try
    End Sub

    Private Sub btnDown2_Click(sender As System.Object, e As System.EventArgs) Handles btnDown2.Click
        Try
            dgvResults.FirstDisplayedScrollingRowIndex += 1
        Catch
        End Try
    End Sub

    Private Sub btnBottom2_Click(sender As System.Object, e As System.EventArgs) Handles btnBottom2.Click
        ' Puts the last 19 rows in view. For example, 50 rows gives a first displayed row of 31,
        ' while 19 or fewer rows give pos <= 0 and nothing scrolls.
        Dim pos As Integer = dgvResults.Rows.Count - 19
        If pos > 0 Then
            dgvResults.FirstDisplayedScrollingRowIndex = pos
        End If
    End Sub

    Private Sub frmSearchItems_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Selecting index 0 starts the filter at All Items before any barcode text is set.
        cmbItemType.SelectedIndex = 0

        If searchBarcode <> "" Then
            txtSearch.Text = searchBarcode
            Call PopulateResults()
        End If
    End Sub

    Private Sub cmbItemType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbItemType.SelectedIndexChanged
        If cmbItemType.SelectedIndex = 0 Then
            selectedItemType = ItemType.AllItems
        ElseIf cmbItemType.SelectedIndex = 1 Then
            selectedItemType = ItemType.MenuItems
        ElseIf cmbItemType.SelectedIndex = 2 Then
            selectedItemType = ItemType.RetailItems
        End If
        ' A filter change re-runs the search only when there is search text, so an empty box never
        ' loads the whole table.
        If Not txtSearch.Text = "" Then
            PopulateResults()
        End If
    End Sub
End Class
