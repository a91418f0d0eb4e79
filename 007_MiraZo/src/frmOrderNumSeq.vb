' Shows a touch dialog for choosing, starting, finishing or removing order-number sequences, and
' writes the chosen value into a TextBox the caller provides. On load, PopulateSequences reads up
' to five numbers from orders_numbers and fills one button row per number. The A to D buttons show
' the number plus a letter, and the Z and X buttons keep the bare number in Tag. A lettered button
' returns its text, Z returns its text and deletes the row, and X prints a kitchen end-of-receipt,
' deletes the row and rebuilds the rows. The keypad builds a new number in txtInput2, which
' btnSubmit passes back and Button38 also stores.
Imports MELRATRA

Public Class frmOrderNumSeq


    ''' <summary>
    ''' Receives the result. The caller must set it before the form is shown, because every handler
    ''' that closes with OK writes to its Text.
    ''' </summary>
    Public textBox As TextBox
    ''' <summary>
    ''' Holds the most recent SQL text. The Catch in PopulateSequences logs it, so each method
    ''' assigns it before it runs a statement.
    ''' </summary>
    Dim mSQL As String
    ''' <summary>
    ''' Built once per form from the same connection string that PopulateSequences uses for its own
    ''' reader connection.
    ''' </summary>
    Private mQuery As New Query(Security.returnConnStr(""))

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Styling runs after InitializeComponent so that the designer controls already exist when
        ' the background and theme are applied.
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Every one of the thirty buttons is hidden first, because the X handler calls this again
    ''' while the form stays open. Rows from the earlier fill must not stay visible when fewer
    ''' numbers remain. For example, with three rows in the table, rows 4 and 5 stay hidden.
    ''' </summary>
    Sub PopulateSequences()

        btnRow1A.Visible = False
        btnRow1B.Visible = False
        btnRow1C.Visible = False
        btnRow1D.Visible = False
        btnRow1Z.Visible = False
        btnRow1X.Visible = False

        btnRow2A.Visible = False
        btnRow2B.Visible = False
        btnRow2C.Visible = False
        btnRow2D.Visible = False
        btnRow2Z.Visible = False
        btnRow2X.Visible = False

        btnRow3A.Visible = False
        btnRow3B.Visible = False
        btnRow3C.Visible = False
        btnRow3D.Visible = False
        btnRow3Z.Visible = False
        btnRow3X.Visible = False

        btnRow4A.Visible = False
        btnRow4B.Visible = False
        btnRow4C.Visible = False
        btnRow4D.Visible = False
        btnRow4Z.Visible = False
        btnRow4X.Visible = False

        btnRow5A.Visible = False
        btnRow5B.Visible = False
        btnRow5C.Visible = False
        btnRow5D.Visible = False
        btnRow5Z.Visible = False
        btnRow5X.Visible = False


        ' Ascending order with TOP 5 means only the five lowest numbers get button rows. Any
        ' further rows are not shown.
        mSQL = "SELECT TOP 5 number FROM orders_numbers ORDER BY number"

        ' Opens a separate SqlConnection because this method reads several rows through a data
        ' reader rather than going through mQuery.
        Dim conn As New SqlClient.SqlConnection(Security.returnConnStr(""))
        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim num As String

        Dim i As Integer = 0


        Try
            conn.Open()
            cmd = New SqlClient.SqlCommand(mSQL, conn)
            dr = cmd.ExecuteReader
            While dr.Read
                ' The first column is assigned to a String. Any exception while reading jumps to
                ' the Catch, and rows already filled stay visible.
                num = dr.GetValue(0)

                ' The counter maps reader order to button rows, so the lowest number fills row 1,
                ' the next fills row 2, and so on up to row 5.
                i = i + 1
                Select Case i
                    Case 1

                        ' For a number 12, the A to D buttons read 12A to 12D and Z reads 12Z,
                        ' while both the Z and X tags hold "12". The X button's caption is not
                        ' changed here.
                        btnRow1A.Text = num & "A"
                        btnRow1B.Text = num & "B"
                        btnRow1C.Text = num & "C"
                        btnRow1D.Text = num & "D"
                        btnRow1Z.Text = num & "Z"
                        btnRow1Z.Tag = num
                        btnRow1X.Tag = num

                        btnRow1A.Visible = True
                        btnRow1B.Visible = True
                        btnRow1C.Visible = True
                        btnRow1D.Visible = True
                        btnRow1Z.Visible = True
                        btnRow1X.Visible = True

                    Case 2

                        btnRow2A.Text = num & "A"
                        btnRow2B.Text = num & "B"
                        btnRow2C.Text = num & "C"
                        btnRow2D.Text = num & "D"
                        btnRow2Z.Text = num & "Z"
                        btnRow2Z.Tag = num
                        btnRow2X.Tag = num

                        btnRow2A.Visible = True
                        btnRow2B.Visible = True
                        btnRow2C.Visible = True
                        btnRow2D.Visible = True
                        btnRow2Z.Visible = True
                        btnRow2X.Visible = True

                    Case 3

                        btnRow3A.Text = num & "A"
                        btnRow3B.Text = num & "B"
                        btnRow3C.Text = num & "C"
                        btnRow3D.Text = num & "D"
                        btnRow3Z.Text = num & "Z"
                        btnRow3Z.Tag = num
                        btnRow3X.Tag = num

                        btnRow3A.Visible = True
                        btnRow3B.Visible = True
                        btnRow3C.Visible = True
                        btnRow3D.Visible = True
                        btnRow3Z.Visible = True
                        btnRow3X.Visible = True

                    Case 4

                        btnRow4A.Text = num & "A"
                        btnRow4B.Text = num & "B"
                        btnRow4C.Text = num & "C"
                        btnRow4D.Text = num & "D"
                        btnRow4Z.Text = num & "Z"
                        btnRow4Z.Tag = num
                        btnRow4X.Tag = num

                        btnRow4A.Visible = True
                        btnRow4B.Visible = True
                        btnRow4C.Visible = True
                        btnRow4D.Visible = True
                        btnRow4Z.Visible = True
                        btnRow4X.Visible = True

                    Case 5

                        btnRow5A.Text = num & "A"
                        btnRow5B.Text = num & "B"
                        btnRow5C.Text = num & "C"
                        btnRow5D.Text = num & "D"
                        btnRow5Z.Text = num & "Z"
                        btnRow5Z.Tag = num
                        btnRow5X.Tag = num

                        btnRow5A.Visible = True
                        btnRow5B.Visible = True
                        btnRow5C.Visible = True
                        btnRow5D.Visible = True
                        btnRow5Z.Visible = True
                        btnRow5X.Visible = True


                End Select

            End While
            ' Reader, command and connection are closed in the success path. The Finally disposes
            ' the connection whether or not the read succeeded.
            dr.Close()
            cmd.Dispose()
            conn.Close()
        Catch ex As Exception

            ' The failing SQL text goes to the log together with the exception. The method then
            ' continues, leaving the rows filled so far.
            ErrorLog.AppEventLog(ex, mSQL)

        Finally
            conn.Dispose()
        End Try

        If mQuery.SelectInteger(mSQL, 0) Then

        End If

    End Sub

    ''' <summary>
    ''' Each keypad button appends its own caption to txtInput2, so the typed number grows one key
    ''' at a time.
    ''' </summary>
    Sub btnClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button17.Click, Button21.Click, Button20.Click, Button19.Click, Button18.Click, Button15.Click, Button14.Click, Button22.Click, Button24.Click, Button16.Click
        txtInput2.Text = txtInput2.Text & CType(sender, Button).Text
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Clears the number being typed and leaves the button rows unchanged.
        txtInput2.Text = ""
    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        ' Cancel closes without touching textBox, so the caller keeps its old value.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub Button12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        ' Passes the typed text back exactly as entered and writes nothing to the database, unlike
        ' Button38.
        textBox.Text = txtInput2.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts a new sequence from the typed number. An empty input shows a message and returns with
    ''' the form still open.
    ''' </summary>
    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click

        'check if an order num was entered
        If txtInput2.Text = "" Then
            Using msg As New frmDialog("You must enter a order number first.")
                msg.ShowDialog()
            End Using
            Return
        End If

        ' Single quotes in the typed number are doubled so the value stays inside its SQL string
        ' literal. The letter column is filled from btnRow1A.Tag.
        mSQL = "INSERT INTO orders_numbers (terminal, number, letter) VALUES ('" & My.Settings.terminal & "','" & txtInput2.Text.Replace("'", "''") & "','" & btnRow1A.Tag & "')"
        mQuery.NonQuery(mSQL)

        ' The caller receives the typed number followed by the same btnRow1A.Tag value that was
        ' stored as the letter.
        textBox.Text = txtInput2.Text & btnRow1A.Tag
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Picking a lettered button, such as 12B, returns its caption and changes nothing in the
    ''' database. The sequence row remains and can be picked again.
    ''' </summary>
    Sub seqClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnRow5A.Click, btnRow5B.Click, btnRow5C.Click, btnRow5D.Click, _
                                                                        btnRow4A.Click, btnRow4B.Click, btnRow4C.Click, btnRow4D.Click, _
                                                                        btnRow3A.Click, btnRow3B.Click, btnRow3C.Click, btnRow3D.Click, _
                                                                        btnRow2A.Click, btnRow2B.Click, btnRow2C.Click, btnRow2D.Click, _
                                                                        btnRow1A.Click, btnRow1B.Click, btnRow1C.Click, btnRow1D.Click
        textBox.Text = CType(sender, Button).Text


        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Fills the button rows from the table before the form is first shown.
    ''' </summary>
    Private Sub frmOrderNumSeq_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PopulateSequences()

    End Sub

    Private Sub btnRow1Z_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRow5Z.Click, btnRow4Z.Click, btnRow3Z.Click, btnRow2Z.Click, btnRow1Z.Click

        ' The Z button's caption, for example 12Z, goes to the caller before the row is removed.
        textBox.Text = CType(sender, Button).Text

        ' Tag holds the bare number, so Z on row "12" deletes the orders_numbers row whose number
        ' equals 12. The value is added to the SQL without quotes.
        mSQL = "DELETE FROM orders_numbers WHERE number = " & CType(sender, Button).Tag
        mQuery.NonQuery(mSQL)

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' X removes a sequence without closing the form. It prints an end-of-receipt for it, deletes
    ''' its row and refreshes the rows.
    ''' </summary>
    Private Sub btnRow1X_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRow5X.Click, btnRow4X.Click, btnRow3X.Click, btnRow2X.Click, btnRow1X.Click

        ' First, ask the cashier to confirm the removal.
        Using confirm As New frmConfirm("Are you sure you wish to remove this sequence?", False, "", "")
            ' Any answer other than Yes returns before anything is printed or deleted. The Using
            ' block still disposes the dialog on that early return.
            If confirm.ShowDialog() <> Windows.Forms.DialogResult.Yes Then Return
        End Using

        ' The number with a Z suffix, for example 12Z, becomes the table identifier passed to
        ' CreateKitchenReceiptEnd below.
        Dim table As String = CType(sender, Button).Tag & "Z" 'Double tag to make printing work

        'Bringing a lot of the ideas from Orders.vb here, as I want to print the INSTA End-Of-Receipt, which normally prints when switching to a table that is not empty
        '----
        ''Create new Kitchen ID serialized to the Terminal. 
        Dim kitchenID As Integer
        Dim kData(9) As String
        ' A new row is inserted for this terminal first, and then MAX(kitchen_id) for the same
        ' terminal is read. That order makes the read return the ID just created. If the select
        ' returns nothing, kitchenID falls back to 0.
        mSQL = "INSERT INTO orders_kitchen_id (terminal) VALUES ('" & My.Settings.terminal & "')"
        mQuery.NonQuery(mSQL)
        mSQL = "SELECT MAX(kitchen_id) AS kitchen_id FROM orders_kitchen_id WHERE terminal = '" & My.Settings.terminal & "'"
        kitchenID = mQuery.SelectInteger(mSQL, 0)

        Dim i As Integer
        ' Fills one receipt slot per configured printer, indexes 0 to numPrinters - 1. kData has
        ' ten slots, 0 to 9, which matches the ten printer names passed to PrintKitchen.
        For i = 0 To My.Settings.numPrinters - 1

            Dim printerNum As Integer = i + 1
            Dim hasFkey As String = "N"
            Dim ordersColRef As New Orders(Security.returnConnStr(""))
            ' Each slot receives the end-of-receipt text built from the same table identifier, so
            ' every printer gets the same content.
            kData(i) = ordersColRef.CreateKitchenReceiptEnd(table)

        Next

        Dim Printer As New Printer(Security.returnConnStr(""))
        Dim primaryPrinter As String, secondaryPrinter As String, tertiaryPrinter As String, quaternaryPrinter As String, _
        quinaryPrinter As String, senaryPrinter As String, septenaryPrinter As String, octonaryPrinter As String, _
        novemaryPrinter As String, denaryPrinter As String

        ' mealType is "F", so the for-here branch below supplies the ten printer names from
        ' settings.
        Dim mealType = "F"
        'Set printer names for kitchen
        If mealType = "D" Then

            primaryPrinter = My.Settings.printer1_dinein
            secondaryPrinter = My.Settings.printer2_dinein
            tertiaryPrinter = My.Settings.printer3_dinein
            quaternaryPrinter = My.Settings.printer4_dinein
            quinaryPrinter = My.Settings.printer5_dinein
            senaryPrinter = My.Settings.printer6_dinein
            septenaryPrinter = My.Settings.printer7_dinein
            octonaryPrinter = My.Settings.printer8_dinein
            novemaryPrinter = My.Settings.printer9_dinein
            denaryPrinter = My.Settings.printer10_dinein

        ElseIf mealType = "T" Then

            primaryPrinter = My.Settings.printer1_takeout
            secondaryPrinter = My.Settings.printer2_takeout
            tertiaryPrinter = My.Settings.printer3_takeout
            quaternaryPrinter = My.Settings.printer4_takeout
            quinaryPrinter = My.Settings.printer5_takeout
            senaryPrinter = My.Settings.printer6_takeout
            septenaryPrinter = My.Settings.printer7_takeout
            octonaryPrinter = My.Settings.printer8_takeout
            novemaryPrinter = My.Settings.printer9_takeout
            denaryPrinter = My.Settings.printer10_takeout

        ElseIf mealType = "V" Then

            primaryPrinter = My.Settings.printer1_delivery
            secondaryPrinter = My.Settings.printer2_delivery
            tertiaryPrinter = My.Settings.printer3_delivery
            quaternaryPrinter = My.Settings.printer4_delivery
            quinaryPrinter = My.Settings.printer5_delivery
            senaryPrinter = My.Settings.printer6_delivery
            septenaryPrinter = My.Settings.printer7_delivery
            octonaryPrinter = My.Settings.printer8_delivery
            novemaryPrinter = My.Settings.printer9_delivery
            denaryPrinter = My.Settings.printer10_delivery

        ElseIf mealType = "L" Then

            primaryPrinter = My.Settings.printer1_table
            secondaryPrinter = My.Settings.printer2_table
            tertiaryPrinter = My.Settings.printer3_table
            quaternaryPrinter = My.Settings.printer4_table
            quinaryPrinter = My.Settings.printer5_table
            senaryPrinter = My.Settings.printer6_table
            septenaryPrinter = My.Settings.printer7_table
            octonaryPrinter = My.Settings.printer8_table
            novemaryPrinter = My.Settings.printer9_table
            denaryPrinter = My.Settings.printer10_table

        ElseIf mealType = "B" Then

            primaryPrinter = My.Settings.printer1_bar
            secondaryPrinter = My.Settings.printer2_bar
            tertiaryPrinter = My.Settings.printer3_bar
            quaternaryPrinter = My.Settings.printer4_bar
            quinaryPrinter = My.Settings.printer5_bar
            senaryPrinter = My.Settings.printer6_bar
            septenaryPrinter = My.Settings.printer7_bar
            octonaryPrinter = My.Settings.printer8_bar
            novemaryPrinter = My.Settings.printer9_bar
            denaryPrinter = My.Settings.printer10_bar

        ElseIf mealType = "F" Then

            primaryPrinter = My.Settings.printer1_forhere
            secondaryPrinter = My.Settings.printer2_forhere
            tertiaryPrinter = My.Settings.printer3_forhere
            quaternaryPrinter = My.Settings.printer4_forhere
            quinaryPrinter = My.Settings.printer5_forhere
            senaryPrinter = My.Settings.printer6_forhere
            septenaryPrinter = My.Settings.printer7_forhere
            octonaryPrinter = My.Settings.printer8_forhere
            novemaryPrinter = My.Settings.printer9_forhere
            denaryPrinter = My.Settings.printer10_forhere

        ElseIf mealType = "G" Then

            primaryPrinter = My.Settings.printer1_togo
            secondaryPrinter = My.Settings.printer2_togo
            tertiaryPrinter = My.Settings.printer3_togo
            quaternaryPrinter = My.Settings.printer4_togo
            quinaryPrinter = My.Settings.printer5_togo
            senaryPrinter = My.Settings.printer6_togo
            septenaryPrinter = My.Settings.printer7_togo
            octonaryPrinter = My.Settings.printer8_togo
            novemaryPrinter = My.Settings.printer9_togo
            denaryPrinter = My.Settings.printer10_togo

        ElseIf mealType = "U" Then

            primaryPrinter = My.Settings.printer1_drivethru
            secondaryPrinter = My.Settings.printer2_drivethru
            tertiaryPrinter = My.Settings.printer3_drivethru
            quaternaryPrinter = My.Settings.printer4_drivethru
            quinaryPrinter = My.Settings.printer5_drivethru
            senaryPrinter = My.Settings.printer6_drivethru
            septenaryPrinter = My.Settings.printer7_drivethru
            octonaryPrinter = My.Settings.printer8_drivethru
            novemaryPrinter = My.Settings.printer9_drivethru
            denaryPrinter = My.Settings.printer10_drivethru

        End If

        ' The receipts must be placed in _Receipt before PrintKitchen runs. PrintKitchen then
        ' receives the printer count, the ten names, the terminal, the new kitchen ID and 0.
        Printer._Receipt = kData
        Printer.PrintKitchen(My.Settings.numPrinters, primaryPrinter, secondaryPrinter, tertiaryPrinter, _
                             quaternaryPrinter, quinaryPrinter, senaryPrinter, _
                             septenaryPrinter, octonaryPrinter, novemaryPrinter, _
                             denaryPrinter, My.Settings.terminal, kitchenID, 0)
        ' ----


        mSQL = "DELETE FROM orders_numbers WHERE number = " & CType(sender, Button).Tag
        ' The row is deleted only after the print call returns. If printing throws an exception,
        ' the sequence row stays in the table.
        mQuery.NonQuery(mSQL)

        ' Rebuilds the rows so that the removed number disappears and the next lowest numbers move
        ' up into the freed rows.
        PopulateSequences()
    End Sub

End Class
