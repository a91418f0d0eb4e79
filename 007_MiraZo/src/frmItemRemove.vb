''' <summary>
''' A modal dialog that loads the current order's items into a grid, lets the user scroll it with
''' four buttons and pick a reason and notes, then hands the removal to the main form. The
''' constructor stores the main form and whether a password prompt is required. Load builds the grid
''' columns before asking the main form to fill them. Submit checks for a reason and, when required,
''' a confirmed password. It then calls the main form's removeItems and closes with OK, while Exit
''' closes with Cancel.
''' </summary>
Public Class frmItemRemove

    ''' <summary>
    ''' The caller's form: Load reads its orderID, and submit reads its managerID and calls its
    ''' removeItems.
    ''' </summary>
    Private formMain As frmMain
    ''' <summary>
    ''' When True, submit runs the frmPassword dialog and proceeds only if it returns OK.
    ''' </summary>
    Private override As Boolean

    Public Sub New(ByRef mainForm As frmMain, ByVal needOverride As Boolean)
        InitializeComponent()
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        formMain = mainForm
        override = needOverride
    End Sub

    Private Sub btnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The row-count check keeps an empty grid from being scrolled to a row that doesn't exist.
        If dgvCart.RowCount > 0 Then dgvCart.FirstDisplayedScrollingRowIndex = 0
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim index As Integer
        index = dgvCart.FirstDisplayedScrollingRowIndex
        If index > 0 Then
            dgvCart.FirstDisplayedScrollingRowIndex = index - 1
        End If
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim index As Integer
        index = dgvCart.FirstDisplayedScrollingRowIndex
        ' Stops at the last row; with 10 rows and index 9, 9 + 1 is not below 10, so nothing
        ' moves.
        If index + 1 < dgvCart.Rows.Count Then
            dgvCart.FirstDisplayedScrollingRowIndex = index + 1
        End If
    End Sub

    Private Sub btnBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim index As Integer
        ' The top row is set to Rows.Count - 19; with 30 rows that is 11, and with 19 rows or
        ' fewer the index is not above zero, so nothing changes.
        index = dgvCart.Rows.Count - 19
        If index > 0 Then
            dgvCart.FirstDisplayedScrollingRowIndex = index
        End If
    End Sub

    Friend Sub txtEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNotes.Click
        If My.Settings.onscreen_keyboard = True Then
            ' Shows the on-screen keyboard modally, bound to the clicked text box, only when the
            ' setting is on.
            Using keyboard As New frmKeyboard
                keyboard.textBox = sender
                keyboard.ShowDialog()
            End Using
        End If
    End Sub
    Friend Sub txtEnterNum(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If My.Settings.onscreen_keyboard = True Then
            ' Same as txtEnter but opens the numeric pad.
            Using keyboard As New frmNumPad("", False, False)
                keyboard.textBox = sender
                keyboard.ShowDialog()
            End Using

        End If
    End Sub
    Private Sub frmRemoveItems_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared first so PopulateReasons never adds to entries already in the list.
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

            ' Column indices follow the Add order above, so 0 is "id" and 6 is "itemID", both
            ' hidden.
            .Columns(1).Width = 10
            .Columns(2).Width = 20
            .Columns(4).Width = 25
            .Columns(5).Width = 25

            .Columns(0).Visible = False
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(6).Visible = False

            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        ' Runs after the columns exist, because ShowItems fills this grid for the main form's
        ' current orderID.
        formMain.ShowItems(dgvCart, formMain.orderID, True, True)

    End Sub

    Private Sub btnSubmitRemoval_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmitRemoval.Click
        ' A blank reason stops the submission before any password prompt or removal.
        If txtReason.Text = "" Then
            Using dialog As New frmDialog("Please select a reason.")
                dialog.ShowDialog()
            End Using
            Exit Sub
        Else
            If override = True Then
                Using passwrd As New frmPassword("Remove Items?", 0, "Main", "remove_item", True, "")
                    passwrd.formLogin = formMain.formLogin
                    passwrd.formMain = formMain
                    ' Any result other than OK abandons the removal.
                    If passwrd.ShowDialog() <> DialogResult.OK Then
                        Exit Sub
                    End If
                End Using
            End If
            formMain.removeItems(txtReason.Text, txtNotes.Text, formMain.managerID)
            ' OK tells the caller a removal was submitted; btnExit returns Cancel instead.
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
