''' <summary>
''' Numeric keypad dialog that builds an order number and writes it into the caller's TextBox when
''' closed with OK. The constructor reads this terminal's single orders_numbers row, which holds a
''' number and a letter. It labels btnNextOrder with that number plus the following letter and btnZ
''' with the number plus Z. The click handlers then replace or delete that row, so the next opening
''' continues the sequence. The textBox field must be assigned before the form loads, because Load
''' and every OK path read or write it.
''' </summary>
Public Class frmOrderNum
    Public textBox As TextBox

    ''' <summary>
    ''' Every digit button shares this handler and appends its own caption, so a button's Text is
    ''' the character it types.
    ''' </summary>
    Private Sub ClickButton(ByVal sender As Object, ByVal e As EventArgs) Handles Button14.Click, Button15.Click, Button16.Click, Button17.Click, Button18.Click, Button19.Click, Button20.Click, Button21.Click, Button22.Click, Button25.Click, Button24.Click

        txtInput2.Text += CType(sender, Button).Text

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the typed text as is, without a letter, and leaves the stored row unchanged.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        textBox.Text = txtInput2.Text
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmNumPad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Starts from the caller's current value, so a NullReferenceException occurs here if
        ' textBox was never set.
        txtInput2.Text = textBox.Text
        txtInput2.Focus()
        ' Pressing Enter anywhere on the form submits.
        Me.AcceptButton = Me.btnSubmit
    End Sub
    Private mQuery As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    Private mSQL As String

    ''' <summary>
    ''' Doubling each single quote keeps the value inside the quoted SQL literal.
    ''' </summary>
    Private Shared Function QuoteText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    Sub New(Optional ByVal text As String = "")

        ' This call is required by the designer.
        InitializeComponent()
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)

        Dim gNum As String = Nothing
        ' Each terminal's rows are filtered by the terminal setting, and sorting by letter
        ' descending puts the highest letter first.
        mSQL = "SELECT number, letter FROM orders_numbers WHERE terminal = '" & QuoteText(My.Settings.terminal) & "' ORDER BY letter DESC"

        If mQuery.NumRows(mSQL) <> 0 Then

            ' Reads the letter column (index 1) of the result.
            Dim cNum As String = mQuery.SelectString(mSQL, 1)
            ' Maps the stored letter to the next one and keeps it in the Tag for the click
            ' handler. For example, a stored "C" gives "D". A stored "Z", or any value outside
            ' A–Y, matches no branch. gNum then stays Nothing and the Tag keeps its earlier value.
            If cNum = "A" Then
                gNum = "B"
                btnNextOrder.Tag = "B"

            ElseIf cNum = "B" Then
                gNum = "C"
                btnNextOrder.Tag = "C"

            ElseIf cNum = "C" Then
                gNum = "D"
                btnNextOrder.Tag = "D"

            ElseIf cNum = "D" Then
                gNum = "E"
                btnNextOrder.Tag = "E"

            ElseIf cNum = "E" Then
                gNum = "F"
                btnNextOrder.Tag = "F"

            ElseIf cNum = "F" Then
                gNum = "G"
                btnNextOrder.Tag = "G"

            ElseIf cNum = "G" Then
                gNum = "H"
                btnNextOrder.Tag = "H"

            ElseIf cNum = "H" Then
                gNum = "I"
                btnNextOrder.Tag = "I"

            ElseIf cNum = "I" Then
                gNum = "J"
                btnNextOrder.Tag = "J"

            ElseIf cNum = "J" Then
                gNum = "K"
                btnNextOrder.Tag = "K"

            ElseIf cNum = "K" Then
                gNum = "L"
                btnNextOrder.Tag = "L"

            ElseIf cNum = "L" Then
                gNum = "M"
                btnNextOrder.Tag = "M"

            ElseIf cNum = "M" Then
                gNum = "N"
                btnNextOrder.Tag = "N"

            ElseIf cNum = "N" Then
                gNum = "O"
                btnNextOrder.Tag = "O"

            ElseIf cNum = "O" Then
                gNum = "P"
                btnNextOrder.Tag = "P"

            ElseIf cNum = "P" Then
                gNum = "Q"
                btnNextOrder.Tag = "Q"

            ElseIf cNum = "Q" Then
                gNum = "R"
                btnNextOrder.Tag = "R"

            ElseIf cNum = "R" Then
                gNum = "S"
                btnNextOrder.Tag = "S"

            ElseIf cNum = "S" Then
                gNum = "T"
                btnNextOrder.Tag = "T"

            ElseIf cNum = "T" Then
                gNum = "U"
                btnNextOrder.Tag = "U"

            ElseIf cNum = "U" Then
                gNum = "V"
                btnNextOrder.Tag = "V"

            ElseIf cNum = "V" Then
                gNum = "W"
                btnNextOrder.Tag = "W"

            ElseIf cNum = "W" Then
                gNum = "X"
                btnNextOrder.Tag = "X"

            ElseIf cNum = "X" Then
                gNum = "Y"
                btnNextOrder.Tag = "Y"

            ElseIf cNum = "Y" Then
                gNum = "Z"
                btnNextOrder.Tag = "Z"

            End If

            ' With a stored number of "42", btnZ reads "42Z" and btnNextOrder below reads "42D"
            ' after a "C". With no match it reads just "42".
            btnZ.Text = mQuery.SelectString(mSQL, 0) & "Z"
            btnZ.Visible = True

            btnNextOrder.Text = mQuery.SelectString(mSQL, 0) & gNum
        End If


        If text <> "" Then
            lblText.Text = text
        Else
            lblText.Text = ""
        End If


    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        txtInput2.Text = ""
    End Sub

    Private Sub btnNextOrder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNextOrder.Click

        ' When the button's caption is exactly "A", the number must come from the keypad.
        ' Otherwise it comes from the stored row.
        If txtInput2.Text = "" And btnNextOrder.Text = "A" Then
            Using frmDialog As New frmDialog("Please enter an order number.")
                frmDialog.ShowDialog()
            End Using
        ElseIf btnNextOrder.Text = "A" Then

            ' Deleting before inserting leaves at most one row per terminal for the constructor to
            ' read next time.
            mSQL = "DELETE FROM orders_numbers WHERE terminal = '" & QuoteText(My.Settings.terminal) & "'"
            mQuery.NonQuery(mSQL)
            mSQL = "INSERT INTO orders_numbers (terminal, number, letter) " _
                & "VALUES ('" & QuoteText(My.Settings.terminal) & "','" & txtInput2.Text.Replace("'", "''") & "','" & QuoteText(btnNextOrder.Tag) & "')"
            mQuery.NonQuery(mSQL)


            ' The result is the typed number followed by the Tag letter.
            textBox.Text = txtInput2.Text & btnNextOrder.Tag
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Else

            ' Reuses the stored number rather than the keypad input. For a row of ("42", "C"),
            ' this writes ("42", "D") and returns "42D".
            mSQL = "SELECT number FROM orders_numbers WHERE terminal = '" & QuoteText(My.Settings.terminal) & "'"
            Dim num As String = mQuery.SelectString(mSQL, 0)

            mSQL = "DELETE FROM orders_numbers WHERE terminal = '" & QuoteText(My.Settings.terminal) & "'"
            mQuery.NonQuery(mSQL)
            mSQL = "INSERT INTO orders_numbers (terminal, number, letter) " _
                & "VALUES ('" & QuoteText(My.Settings.terminal) & "','" & QuoteText(num) & "','" & QuoteText(btnNextOrder.Tag) & "')"
            mQuery.NonQuery(mSQL)


            textBox.Text = num & btnNextOrder.Tag
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        End If


    End Sub

    ''' <summary>
    ''' Deleting the row ends the sequence at Z. The next dialog finds no row, so btnNextOrder keeps
    ''' its designer caption and a new number must be typed.
    ''' </summary>
    Private Sub btnZ_Click(sender As Object, e As EventArgs) Handles btnZ.Click
        mSQL = "DELETE FROM orders_numbers WHERE terminal = '" & QuoteText(My.Settings.terminal) & "'"
        mQuery.NonQuery(mSQL)

        textBox.Text = btnZ.Text
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
