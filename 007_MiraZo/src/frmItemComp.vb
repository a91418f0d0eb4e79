''' <summary>
''' Lets the user comp items on the main form's current order with a chosen percentage, a reason and
''' notes. On load it builds the cart grid's columns, fills the reason list, and has the main form
''' load the order's items into the grid; the four scroll buttons move the grid's first displayed
''' row. Submitting needs a reason, may first demand a password when the form was built with the
''' override flag, turns the combo's percentage text into a number, and passes it all to the main
''' form's compItems before closing with OK. Text fields can open an on-screen keyboard or number
''' pad when that setting is on.
''' </summary>
Public Class frmItemComp

    Private formMain As frmMain
    ''' <summary>
    ''' Set once in the constructor; when True, submitting must first pass the password dialog.
    ''' </summary>
    Dim override As Boolean

    Public Sub New(ByRef mainForm As frmMain, ByVal needOverride As Boolean)

        InitializeComponent()
        ' Theming runs after InitializeComponent because the controls it walks only exist once
        ' that call has created them.
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        formMain = mainForm
        override = needOverride
    End Sub
    Private Sub btnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Guard keeps the index in range; with no rows there is no row 0 to scroll to.
        If dgvCart.RowCount > 0 Then dgvCart.FirstDisplayedScrollingRowIndex = 0
    End Sub
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'real up
        Dim currentTop As Integer = dgvCart.FirstDisplayedScrollingRowIndex
        ' FirstDisplayedScrollingRowIndex is -1 on an empty grid, so this check also stops
        ' scrolling when there are no rows, not just at the top.
        If currentTop > 0 Then
            dgvCart.FirstDisplayedScrollingRowIndex = currentTop - 1
        End If

    End Sub
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim currentTop As Integer = dgvCart.FirstDisplayedScrollingRowIndex
        ' Stops at the last row: with 5 rows, the top row can advance only as far as index 4.
        If currentTop < dgvCart.Rows.Count - 1 Then
            dgvCart.FirstDisplayedScrollingRowIndex = currentTop + 1
        End If
    End Sub
    Private Sub btnBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Places the top row 19 rows above the end: with 25 rows the top becomes 6; with 19 or
        ' fewer rows nothing moves.
        Dim currentTop As Integer = dgvCart.Rows.Count - 19
        If currentTop > 0 Then
            dgvCart.FirstDisplayedScrollingRowIndex = currentTop
        End If
    End Sub
    ''' <summary>
    ''' The clicked text box is handed to the keyboard form, which edits it directly; Dispose runs
    ''' in Finally because a form shown with ShowDialog is not disposed when it closes.
    ''' </summary>
    Friend Sub txtEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.Click
        If My.Settings.onscreen_keyboard Then
            Dim keyboard As frmKeyboard
            keyboard = New frmKeyboard
            keyboard.textBox = sender
            Try
                keyboard.ShowDialog()
            Finally
                keyboard.Dispose()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as txtEnter, but opens the number pad instead of the keyboard.
    ''' </summary>
    Friend Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs)
        If My.Settings.onscreen_keyboard Then
            Dim numPad As frmNumPad
            numPad = New frmNumPad("", False, False)
            numPad.textBox = sender
            Try
                numPad.ShowDialog()
            Finally
                numPad.Dispose()
            End Try
        End If
    End Sub
    Private Sub frmRemoveItems_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Clearing first keeps reasons from being listed twice if PopulateReasons adds to existing
        ' items.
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

            ' Indices follow the add order above: 1 Seat, 2 qty, 4 price, 5 total; 0 and 6 hold
            ' IDs and are hidden.
            .Columns(1).Width = 10
            .Columns(2).Width = 20
            .Columns(4).Width = 25
            .Columns(5).Width = 25
            .Columns(0).Visible = False
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(6).Visible = False
            ' Disabling sorting keeps rows in the order ShowItems loads them.
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        ' Runs after the columns exist, since it fills rows for the main form's current order into
        ' this grid.
        formMain.ShowItems(dgvCart, formMain.orderID, True, True)
    End Sub
    Private Sub btnSubmitRemoval_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmitComp.Click
        ' An empty reason only shows a message; nothing is comped and the form stays open.
        If txtReason.Text = "" Then
            Dim form As frmDialog
            form = New frmDialog("Please select a reason.")
            Try
                form.ShowDialog()
            Finally
                form.Dispose()
            End Try
        Else
            If override Then
                Dim passForm As frmPassword
                passForm = New frmPassword("Comp Items?", 0, "Main", "comps", True, "")
                passForm.formLogin = formMain.formLogin
                passForm.formMain = formMain
                Try
                    ' Any result other than OK cancels the submit; Finally still disposes the
                    ' password form after Exit Sub.
                    If passForm.ShowDialog <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                Finally
                    passForm.Dispose()
                End Try
            End If

            ' Stays 0 when nothing is selected or the text matches no case; selecting "35%" gives
            ' 35.
            Dim compPercent As Integer = 0
            Select Case cmbComp.SelectedItem
                Case "5%"
                    compPercent = 5
                Case "10%"
                    compPercent = 10
                Case "15%"
                    compPercent = 15
                Case "20%"
                    compPercent = 20
                Case "25%"
                    compPercent = 25
                Case "30%"
                    compPercent = 30
                Case "35%"
                    compPercent = 35
                Case "40%"
                    compPercent = 40
                Case "45%"
                    compPercent = 45
                Case "50%"
                    compPercent = 50
                Case "55%"
                    compPercent = 55
                Case "60%"
                    compPercent = 60
                Case "65%"
                    compPercent = 65
                Case "70%"
                    compPercent = 70
                Case "75%"
                    compPercent = 75
                Case "80%"
                    compPercent = 80
                Case "85%"
                    compPercent = 85
                Case "90%"
                    compPercent = 90
                Case "95%"
                    compPercent = 95
                Case "100%"
                    compPercent = 100
            End Select


            formMain.compItems(txtReason.Text, txtNotes.Text, formMain.managerID, compPercent)
            ' Setting DialogResult lets the caller of ShowDialog see that the comp went through.
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
