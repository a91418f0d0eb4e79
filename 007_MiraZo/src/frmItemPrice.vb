''' <summary>
''' A dialog for changing the price of items in the current order. The constructor keeps the main
''' form and an override flag. Load builds the grid columns and asks the main form to fill them for
''' its current order. The arrow buttons scroll that grid. Submit checks that a reason and a numeric
''' price are present. If the flag was set, it then asks for a password before passing the reason,
''' notes, managerID and price to formMain.priceItems and returning OK. Exit returns Cancel.
''' </summary>
Public Class frmItemPrice
    Dim formMain As frmMain
    Dim override As Boolean
    Public Sub New(ByRef mainForm As frmMain, ByVal needOverride As Boolean)

        ' This call is required by the designer.
        InitializeComponent()
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        ' Add any initialization after the InitializeComponent() call.
        formMain = mainForm
        ' Read at submit time to decide whether the password dialog must be passed before any
        ' price change.
        override = needOverride
    End Sub

    Private Sub btnTop_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If dgvCart.RowCount > 0 Then dgvCart.FirstDisplayedScrollingRowIndex = 0
    End Sub

    Private Sub btnUp_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim FirstInvisibleRow As Integer = dgvCart.FirstDisplayedScrollingRowIndex
        ' An index of 0 means the grid is already at the top, so nothing scrolls.
        If FirstInvisibleRow > 0 Then
            dgvCart.FirstDisplayedScrollingRowIndex = FirstInvisibleRow - 1
        End If
    End Sub

    Private Sub btnDown_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim FirstInvisibleRow As Integer = dgvCart.FirstDisplayedScrollingRowIndex
        ' Keeping the new index below Rows.Count stops the grid from being asked to show a row
        ' that does not exist.
        If FirstInvisibleRow + 1 < dgvCart.Rows.Count Then
            dgvCart.FirstDisplayedScrollingRowIndex = FirstInvisibleRow + 1
        End If

    End Sub

    Private Sub btnBottom_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        ' With 30 rows this sets the first displayed row to 11. With 19 rows or fewer the result
        ' is not above 0, so the scroll position is left unchanged.
        Dim LastVisibleRow As Integer = dgvCart.Rows.Count - 19
        If LastVisibleRow > 0 Then
            dgvCart.FirstDisplayedScrollingRowIndex = LastVisibleRow
        End If

    End Sub

    Friend Sub txtEnter(sender As Object, e As EventArgs) Handles txtNotes.Click
        If My.Settings.onscreen_keyboard Then
            Using newFrmKeyboard As New MiraZo.frmKeyboard
                ' The keyboard is handed the clicked text box to type into. Using disposes the
                ' keyboard once its modal dialog closes.
                newFrmKeyboard.textBox = sender
                newFrmKeyboard.ShowDialog()
            End Using
        End If
    End Sub
    Friend Sub txtEnterNum(sender As Object, e As EventArgs) Handles txtPrice.Click
        If My.Settings.onscreen_keyboard Then
            Using newFrmNumPad As New MiraZo.frmNumPad("", False, False)
                ' The numeric pad gets the clicked price box. The typed text is checked with
                ' IsNumeric only when the user submits.
                newFrmNumPad.textBox = sender
                newFrmNumPad.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub frmRemoveItems_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        txtReason.Items.Clear()
        frmLogin.PopulateReasons(txtReason)
        With dgvCart
            .Columns.Add("id", "Unique ID")
            .Columns.Add("Seat", "S")
            .Columns.Add("qty", "#")
            .Columns.Add("name", "Item Name")
            .Columns.Add("price", "Price")
            .Columns.Add("total", "Total")
            .Columns.Add("itemID", "Item ID")
            ' The column indexes follow the order of the Add calls above. Indexes 0 (id) and 6
            ' (itemID) are hidden, so they hold data only and are not shown.
            .Columns(1).Width = 10
            .Columns(2).Width = 20
            .Columns(4).Width = 25
            .Columns(5).Width = 25
            .Columns(0).Visible = False
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(6).Visible = False
            ' Sorting is turned off on every visible column, so rows stay in the order that
            ' ShowItems adds them.
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        ' Runs after the columns exist, so ShowItems fills the grid for formMain.orderID using
        ' this layout.
        formMain.ShowItems(dgvCart, formMain.orderID, True, True)
    End Sub

    Private Sub btnSubmitRemoval_Click(sender As System.Object, e As System.EventArgs) Handles btnSubmitPrice.Click

        'Check the reason selected is valid
        If txtReason.Text = "" Then
            Using newFrmDialog As New frmDialog("Please select a reason.")
                newFrmDialog.ShowDialog()
            End Using
            Exit Sub
        End If
        ' Checking for a number here keeps the later CDec call from throwing on text that is not a
        ' number.
        If txtPrice.Text = "" OrElse Not IsNumeric(txtPrice.Text) Then
            Using newFrmDialog As New frmDialog("Please enter a valid price.")
                newFrmDialog.ShowDialog()
            End Using
            Exit Sub
        End If

        If override Then
            Using newFrmPassword As New frmPassword("Change price of items?", 0, "Main", "price", True, "")
                newFrmPassword.formLogin = formMain.formLogin
                newFrmPassword.formMain = formMain
                ' Any result other than OK, such as the user cancelling, leaves the method before
                ' priceItems is called, so no price changes.
                If newFrmPassword.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            End Using
        End If
        Dim numRemoved As Integer = 0
        formMain.priceItems(txtReason.Text, txtNotes.Text, formMain.managerID, CDec(txtPrice.Text))

        ' OK tells the caller that priceItems ran.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
