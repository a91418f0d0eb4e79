' Collects a custom order item (name, price, up to three printer stations and a tax code) and adds
' it to the main form's open order. The constructor fills the combo boxes from settings and the
' menu_taxcodes table and selects first entries. The submit handler validates the input and may
' require a password for priced items. It then adds the item under a fresh unique ID, writes the
' current seat onto that pending_order row and closes with OK. The formMain field must be set
' before submit, because the handler reads and updates its order state.
Imports MELRATRA

Public Class frmCustomItem
    Public formMain As frmMain
    ''' <summary>
    ''' Shared query helper, used for the station-name and price-override setting lookups.
    ''' </summary>
    Dim qry As New Query(Security.returnConnStr(""))

    Dim sql As String
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.      
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)

        ' One shared entry with ID 0 heads all three printer lists, so 0 is the value that reaches
        ' the cart when a slot has no printer.
        Dim cat As New Category(0, "-- NONE --")
        cmbPrinter1.Items.Add(cat)
        cmbPrinter2.Items.Add(cat)
        cmbPrinter3.Items.Add(cat)

        ' Station IDs are fixed at 1 to 10; only their display names come from the settings
        ' "station1" to "station10".
        For stationID = 1 To 10
            Dim cat2 As New Category(stationID, qry.GetSetting("station" & stationID, "settings_pos", False, ""))
            cmbPrinter1.Items.Add(cat2)
            cmbPrinter2.Items.Add(cat2)
            cmbPrinter3.Items.Add(cat2)
        Next


        sql = "SELECT taxcode_id, taxcode_name FROM menu_taxcodes ORDER BY taxcode_id"
        Dim con = New SqlClient.SqlConnection(Security.returnConnStr(""))
        Try
            con.Open()

            Dim cmd = New SqlClient.SqlCommand(sql, con)
            Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader()

            While reader.Read() = True
                ' The raw taxcode_id column value becomes the entry's ID, later converted with
                ' CInt at submit.
                Dim taxCat As New Category(reader.GetValue(0), reader.GetString(1))
                cmbTaxcode.Items.Add(taxCat)
            End While
            reader.Close()
            cmd.Dispose()
            con.Close()
        Catch ex As Exception
            ' On a database error the message is shown and logged, and the tax list may stay
            ' empty, which the guard before SelectedIndex handles.
            MessageBox.Show(ex.Message)
            ErrorLog.AppEventLog(ex, "")
        Finally
            con.Dispose()
        End Try

        ' Every printer slot starts on the ID 0 entry, so the casts at submit always find a
        ' selected item.
        cmbPrinter1.SelectedIndex = 0
        cmbPrinter2.SelectedIndex = 0
        cmbPrinter3.SelectedIndex = 0
        ' The first row by taxcode_id is the default; with no rows nothing is selected.
        If cmbTaxcode.Items.Count > 0 Then
            cmbTaxcode.SelectedIndex = 0
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmitItem.Click
        If (txtName.Text = "" Or txtPrice.Text = "") Then
            Using message = New frmDialog("You must enter an item name and price.")
                message.ShowDialog()
            End Using

        ElseIf (Not IsNumeric(txtPrice.Text)) Then
            Using message = New frmDialog("Item price must be a valid decimal.")
                message.ShowDialog()
            End Using
        ElseIf cmbTaxcode.SelectedItem Is Nothing Then
            Using message = New frmDialog("You must select a tax code.")
                message.ShowDialog()
            End Using
        Else
            ' The override prompt applies only to prices above zero; if the setting is "Y" and the
            ' password dialog is not confirmed, nothing is added.
            If CType(txtPrice.Text, Double) > 0 Then
                If qry.GetSetting("override_custom_item_price", "settings_pos", False, "") = "Y" Then
                    Using pw = New frmPassword("Add a custom item with a price?", 0, "Main", "override_custom_item_price", True, "")
                        pw.formMain = formMain
                        pw.formLogin = formMain.formLogin
                        If pw.ShowDialog <> Windows.Forms.DialogResult.OK Then
                            Return
                        End If
                    End Using
                End If
            End If


            Dim printer1 = CInt(CType(cmbPrinter1.SelectedItem, Category)._CatID)
            Dim printer2 = CInt(CType(cmbPrinter2.SelectedItem, Category)._CatID)
            Dim printer3 = CInt(CType(cmbPrinter3.SelectedItem, Category)._CatID)
            Dim taxcode = CInt(CType(cmbTaxcode.SelectedItem, Category)._CatID)

            ' The new unique ID is kept as both the current and last unique ID, and the seat
            ' update below finds the item's row by the same value.
            formMain.uniqueID = formMain.Order.GetUniqueID(My.Settings.terminal)
            formMain.lastUnique = formMain.uniqueID
            formMain.Cart.AddCustomItem(formMain.orderID, txtPrice.Text, formMain.uniqueID, My.Settings.terminal, txtName.Text, printer1, printer2, printer3, taxcode, formMain.ticketID, -1)

            ' The seat is written after AddCustomItem, using the seat button's text on the main
            ' form.
            sql = "UPDATE pending_order SET seat = @seat WHERE unique_id = @uniqueID"
            Try
                Using con As New SqlClient.SqlConnection(Security.returnConnStr(""))
                    Using cmd As New SqlClient.SqlCommand(sql, con)
                        cmd.Parameters.AddWithValue("@seat", formMain.btnSeat.Text)
                        cmd.Parameters.AddWithValue("@uniqueID", formMain.uniqueID)
                        con.Open()
                        cmd.ExecuteNonQuery()
                    End Using
                End Using
            Catch ex As Exception
                ' A failed seat update is only logged; the form still closes with OK.
                ErrorLog.AppEventLog(ex, "")
            End Try
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' With the on-screen keyboard enabled, clicking the name box opens a keyboard that edits the
    ''' clicked text box.
    ''' </summary>
    Private Sub txtEnter(ByVal sender As System.Object, ByVal e As EventArgs) Handles txtName.Click
        If My.Settings.onscreen_keyboard = True Then
            Using keyboard As New frmKeyboard
                keyboard.textBox = sender
                keyboard.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub txtEnterNum(ByVal sender As System.Object, ByVal e As EventArgs) Handles txtPrice.Click
        If My.Settings.onscreen_keyboard = True Then
            ' The price box gets a numeric pad instead of the full keyboard.
            Using keyboard As New frmNumPad("", False, False)
                keyboard.textBox = sender
                keyboard.ShowDialog()
            End Using
        End If
    End Sub

End Class
