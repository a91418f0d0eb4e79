' Copies the station's printer routing, cash drawer, display, pole display and scale options
' between stored settings and the form's controls: the Load handler fills the controls and the
' btnTill click writes them back. Most values live in My.Settings, mapped one to one onto text
' boxes, with eight order-type fields for each of ten numbered printers. The seat and
' Windows-driver flags come instead from settings_pos columns through getSetting and go back as
' Y/N strings in two UPDATE statements. Saving writes My.Settings first, then the database, then
' calls UploadSettings for this terminal and closes the form. Clicking certain text boxes opens
' frmKeyboard as a modal editor for the clicked box.
Partial Public Class frmPrinterSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once as the form opens, before the user can press btnTill, so any control the user
    ''' leaves alone is saved back with its stored value rather than its designer default.
    ''' </summary>
    Private Sub frmPrinterSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtPrinter0.Text = My.Settings.station_printer
        ' Only an exact "Y" checks a box; "N", an empty string or any other value leaves the box
        ' in its designer state, because this handler never sets Unchecked.
        If getSetting("seatNum1", "settings_pos", False, "") = "Y" Then chkSeat1.CheckState = CheckState.Checked
        If getSetting("seatNum2", "settings_pos", False, "") = "Y" Then chkSeat2.CheckState = CheckState.Checked
        If getSetting("seatNum3", "settings_pos", False, "") = "Y" Then chkSeat3.CheckState = CheckState.Checked
        If getSetting("seatNum4", "settings_pos", False, "") = "Y" Then chkSeat4.CheckState = CheckState.Checked
        If getSetting("seatNum5", "settings_pos", False, "") = "Y" Then chkSeat5.CheckState = CheckState.Checked
        If getSetting("seatNum6", "settings_pos", False, "") = "Y" Then chkSeat6.CheckState = CheckState.Checked
        If getSetting("seatNum7", "settings_pos", False, "") = "Y" Then chkSeat7.CheckState = CheckState.Checked
        If getSetting("seatNum8", "settings_pos", False, "") = "Y" Then chkSeat8.CheckState = CheckState.Checked
        If getSetting("seatNum9", "settings_pos", False, "") = "Y" Then chkSeat9.CheckState = CheckState.Checked
        If getSetting("seatNum10", "settings_pos", False, "") = "Y" Then chkSeat10.CheckState = CheckState.Checked
        ' Same Y-only rule as the seat flags, read from the win_drivers_1 to win_drivers_10
        ' columns of settings_pos; the save handler writes these same column names back.
        If getSetting("win_drivers_1", "settings_pos", False, "") = "Y" Then chkWin1.CheckState = CheckState.Checked
        If getSetting("win_drivers_2", "settings_pos", False, "") = "Y" Then chkWin2.CheckState = CheckState.Checked
        If getSetting("win_drivers_3", "settings_pos", False, "") = "Y" Then chkWin3.CheckState = CheckState.Checked
        If getSetting("win_drivers_4", "settings_pos", False, "") = "Y" Then chkWin4.CheckState = CheckState.Checked
        If getSetting("win_drivers_5", "settings_pos", False, "") = "Y" Then chkWin5.CheckState = CheckState.Checked
        If getSetting("win_drivers_6", "settings_pos", False, "") = "Y" Then chkWin6.CheckState = CheckState.Checked
        If getSetting("win_drivers_7", "settings_pos", False, "") = "Y" Then chkWin7.CheckState = CheckState.Checked
        If getSetting("win_drivers_8", "settings_pos", False, "") = "Y" Then chkWin8.CheckState = CheckState.Checked
        If getSetting("win_drivers_9", "settings_pos", False, "") = "Y" Then chkWin9.CheckState = CheckState.Checked
        If getSetting("win_drivers_10", "settings_pos", False, "") = "Y" Then chkWin10.CheckState = CheckState.Checked


        ' Each printer N has eight text fields, txtXxxN, that mirror printerN_xxx in My.Settings;
        ' the save handler copies the same 80 pairs back, so a field added here must also be added
        ' there.
        txtDineIn1.Text = My.Settings.printer1_dinein
        txtTakeout1.Text = My.Settings.printer1_takeout
        txtDelivery1.Text = My.Settings.printer1_delivery
        txtTable1.Text = My.Settings.printer1_table
        txtBar1.Text = My.Settings.printer1_bar
        txtForHere1.Text = My.Settings.printer1_forhere
        txtToGo1.Text = My.Settings.printer1_togo
        txtDriveThru1.Text = My.Settings.printer1_drivethru

        txtDineIn2.Text = My.Settings.printer2_dinein
        txtTakeout2.Text = My.Settings.printer2_takeout
        txtDelivery2.Text = My.Settings.printer2_delivery
        txtTable2.Text = My.Settings.printer2_table
        txtBar2.Text = My.Settings.printer2_bar
        txtForHere2.Text = My.Settings.printer2_forhere
        txtToGo2.Text = My.Settings.printer2_togo
        txtDriveThru2.Text = My.Settings.printer2_drivethru

        txtDineIn3.Text = My.Settings.printer3_dinein
        txtTakeout3.Text = My.Settings.printer3_takeout
        txtDelivery3.Text = My.Settings.printer3_delivery
        txtTable3.Text = My.Settings.printer3_table
        txtBar3.Text = My.Settings.printer3_bar
        txtForHere3.Text = My.Settings.printer3_forhere
        txtToGo3.Text = My.Settings.printer3_togo
        txtDriveThru3.Text = My.Settings.printer3_drivethru

        txtDineIn4.Text = My.Settings.printer4_dinein
        txtTakeout4.Text = My.Settings.printer4_takeout
        txtDelivery4.Text = My.Settings.printer4_delivery
        txtTable4.Text = My.Settings.printer4_table
        txtBar4.Text = My.Settings.printer4_bar
        txtForHere4.Text = My.Settings.printer4_forhere
        txtToGo4.Text = My.Settings.printer4_togo
        txtDriveThru4.Text = My.Settings.printer4_drivethru

        txtDineIn5.Text = My.Settings.printer5_dinein
        txtTakeout5.Text = My.Settings.printer5_takeout
        txtDelivery5.Text = My.Settings.printer5_delivery
        txtTable5.Text = My.Settings.printer5_table
        txtBar5.Text = My.Settings.printer5_bar
        txtForHere5.Text = My.Settings.printer5_forhere
        txtToGo5.Text = My.Settings.printer5_togo
        txtDriveThru5.Text = My.Settings.printer5_drivethru

        txtDineIn6.Text = My.Settings.printer6_dinein
        txtTakeout6.Text = My.Settings.printer6_takeout
        txtDelivery6.Text = My.Settings.printer6_delivery
        txtTable6.Text = My.Settings.printer6_table
        txtBar6.Text = My.Settings.printer6_bar
        txtForHere6.Text = My.Settings.printer6_forhere
        txtToGo6.Text = My.Settings.printer6_togo
        txtDriveThru6.Text = My.Settings.printer6_drivethru

        txtDineIn7.Text = My.Settings.printer7_dinein
        txtTakeout7.Text = My.Settings.printer7_takeout
        txtDelivery7.Text = My.Settings.printer7_delivery
        txtTable7.Text = My.Settings.printer7_table
        txtBar7.Text = My.Settings.printer7_bar
        txtForHere7.Text = My.Settings.printer7_forhere
        txtToGo7.Text = My.Settings.printer7_togo
        txtDriveThru7.Text = My.Settings.printer7_drivethru

        txtDineIn8.Text = My.Settings.printer8_dinein
        txtTakeout8.Text = My.Settings.printer8_takeout
        txtDelivery8.Text = My.Settings.printer8_delivery
        txtTable8.Text = My.Settings.printer8_table
        txtBar8.Text = My.Settings.printer8_bar
        txtForHere8.Text = My.Settings.printer8_forhere
        txtToGo8.Text = My.Settings.printer8_togo
        txtDriveThru8.Text = My.Settings.printer8_drivethru

        txtDineIn9.Text = My.Settings.printer9_dinein
        txtTakeout9.Text = My.Settings.printer9_takeout
        txtDelivery9.Text = My.Settings.printer9_delivery
        txtTable9.Text = My.Settings.printer9_table
        txtBar9.Text = My.Settings.printer9_bar
        txtForHere9.Text = My.Settings.printer9_forhere
        txtToGo9.Text = My.Settings.printer9_togo
        txtDriveThru9.Text = My.Settings.printer9_drivethru

        txtDineIn10.Text = My.Settings.printer10_dinein
        txtTakeout10.Text = My.Settings.printer10_takeout
        txtDelivery10.Text = My.Settings.printer10_delivery
        txtTable10.Text = My.Settings.printer10_table
        txtBar10.Text = My.Settings.printer10_bar
        txtForHere10.Text = My.Settings.printer10_forhere
        txtToGo10.Text = My.Settings.printer10_togo
        txtDriveThru10.Text = My.Settings.printer10_drivethru

        ' The printer count and both drawer values are shown as raw text, and on save they are
        ' written back from the text unchecked, so whatever the user types is what gets stored.
        txtNumPrinters.Text = My.Settings.numPrinters
        txtDrawer1.Text = My.Settings.drawer1
        txtDrawer2.Text = My.Settings.drawer2

        txtDisplayName.Text = My.Settings.pole_display_name
        txtLine1.Text = My.Settings.pole_display_line1

        ' Stored 0 selects the first entry and any other number selects the second; because saving
        ' writes only 0 or 1, a stored 2 loads as index 1 and is saved back as 1.
        If My.Settings.external_display_monitor = 0 Then cmbMonitor.SelectedIndex = 0 Else cmbMonitor.SelectedIndex = 1
        ' For these three combos index 0 stands for True and index 1 for False, so the item order
        ' in each combo must stay in that order for the save mapping to match.
        If My.Settings.external_display Then cmbDisplay.SelectedIndex = 0 Else cmbDisplay.SelectedIndex = 1
        If My.Settings.pole_display Then cmbPole.SelectedIndex = 0 Else cmbPole.SelectedIndex = 1
        ' Like the seat boxes, this is only ever set to Checked, so a False setting relies on the
        ' box starting unchecked.
        If My.Settings.dot_matix Then chkDotMatrix.CheckState = CheckState.Checked
        If My.Settings.scale Then cmbScale.SelectedIndex = 0 Else cmbScale.SelectedIndex = 1
        txtScale.Text = My.Settings.scaleName

    End Sub

    ''' <summary>
    ''' Saves every control back in a fixed order: the My.Settings values, then Save(), then the two
    ''' settings_pos updates, then the upload and close; an exception at any step stops the steps
    ''' after it, and the form stays open.
    ''' </summary>
    Private Sub btnTill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTill.Click

        ' These plain text copies are the reverse of the Load assignments, so load followed by
        ' save with no edits writes the same values back.
        My.Settings.station_printer = txtPrinter0.Text
        My.Settings.numPrinters = txtNumPrinters.Text
        My.Settings.drawer1 = txtDrawer1.Text
        My.Settings.drawer2 = txtDrawer2.Text

        ' Printer blocks 1 to 10 are copied field by field in the same order as in Load; a missing
        ' line here would leave that setting at its old value while the text box shows the new
        ' one.
        My.Settings.printer1_dinein = txtDineIn1.Text
        My.Settings.printer1_takeout = txtTakeout1.Text
        My.Settings.printer1_delivery = txtDelivery1.Text
        My.Settings.printer1_table = txtTable1.Text
        My.Settings.printer1_bar = txtBar1.Text
        My.Settings.printer1_forhere = txtForHere1.Text
        My.Settings.printer1_togo = txtToGo1.Text
        My.Settings.printer1_drivethru = txtDriveThru1.Text

        My.Settings.printer2_dinein = txtDineIn2.Text
        My.Settings.printer2_takeout = txtTakeout2.Text
        My.Settings.printer2_delivery = txtDelivery2.Text
        My.Settings.printer2_table = txtTable2.Text
        My.Settings.printer2_bar = txtBar2.Text
        My.Settings.printer2_forhere = txtForHere2.Text
        My.Settings.printer2_togo = txtToGo2.Text
        My.Settings.printer2_drivethru = txtDriveThru2.Text

        My.Settings.printer3_dinein = txtDineIn3.Text
        My.Settings.printer3_takeout = txtTakeout3.Text
        My.Settings.printer3_delivery = txtDelivery3.Text
        My.Settings.printer3_table = txtTable3.Text
        My.Settings.printer3_bar = txtBar3.Text
        My.Settings.printer3_forhere = txtForHere3.Text
        My.Settings.printer3_togo = txtToGo3.Text
        My.Settings.printer3_drivethru = txtDriveThru3.Text

        My.Settings.printer4_dinein = txtDineIn4.Text
        My.Settings.printer4_takeout = txtTakeout4.Text
        My.Settings.printer4_delivery = txtDelivery4.Text
        My.Settings.printer4_table = txtTable4.Text
        My.Settings.printer4_bar = txtBar4.Text
        My.Settings.printer4_forhere = txtForHere4.Text
        My.Settings.printer4_togo = txtToGo4.Text
        My.Settings.printer4_drivethru = txtDriveThru4.Text

        My.Settings.printer5_dinein = txtDineIn5.Text
        My.Settings.printer5_takeout = txtTakeout5.Text
        My.Settings.printer5_delivery = txtDelivery5.Text
        My.Settings.printer5_table = txtTable5.Text
        My.Settings.printer5_bar = txtBar5.Text
        My.Settings.printer5_forhere = txtForHere5.Text
        My.Settings.printer5_togo = txtToGo5.Text
        My.Settings.printer5_drivethru = txtDriveThru5.Text

        My.Settings.printer6_dinein = txtDineIn6.Text
        My.Settings.printer6_takeout = txtTakeout6.Text
        My.Settings.printer6_delivery = txtDelivery6.Text
        My.Settings.printer6_table = txtTable6.Text
        My.Settings.printer6_bar = txtBar6.Text
        My.Settings.printer6_forhere = txtForHere6.Text
        My.Settings.printer6_togo = txtToGo6.Text
        My.Settings.printer6_drivethru = txtDriveThru6.Text

        My.Settings.printer7_dinein = txtDineIn7.Text
        My.Settings.printer7_takeout = txtTakeout7.Text
        My.Settings.printer7_delivery = txtDelivery7.Text
        My.Settings.printer7_table = txtTable7.Text
        My.Settings.printer7_bar = txtBar7.Text
        My.Settings.printer7_forhere = txtForHere7.Text
        My.Settings.printer7_togo = txtToGo7.Text
        My.Settings.printer7_drivethru = txtDriveThru7.Text

        My.Settings.printer8_dinein = txtDineIn8.Text
        My.Settings.printer8_takeout = txtTakeout8.Text
        My.Settings.printer8_delivery = txtDelivery8.Text
        My.Settings.printer8_table = txtTable8.Text
        My.Settings.printer8_bar = txtBar8.Text
        My.Settings.printer8_forhere = txtForHere8.Text
        My.Settings.printer8_togo = txtToGo8.Text
        My.Settings.printer8_drivethru = txtDriveThru8.Text

        My.Settings.printer9_dinein = txtDineIn9.Text
        My.Settings.printer9_takeout = txtTakeout9.Text
        My.Settings.printer9_delivery = txtDelivery9.Text
        My.Settings.printer9_table = txtTable9.Text
        My.Settings.printer9_bar = txtBar9.Text
        My.Settings.printer9_forhere = txtForHere9.Text
        My.Settings.printer9_togo = txtToGo9.Text
        My.Settings.printer9_drivethru = txtDriveThru9.Text

        My.Settings.printer10_dinein = txtDineIn10.Text
        My.Settings.printer10_takeout = txtTakeout10.Text
        My.Settings.printer10_delivery = txtDelivery10.Text
        My.Settings.printer10_table = txtTable10.Text
        My.Settings.printer10_bar = txtBar10.Text
        My.Settings.printer10_forhere = txtForHere10.Text
        My.Settings.printer10_togo = txtToGo10.Text
        My.Settings.printer10_drivethru = txtDriveThru10.Text

        ' A checkbox in the Indeterminate state is not Checked, so it saves as False.
        If chkDotMatrix.CheckState = CheckState.Checked Then
            My.Settings.dot_matix = True
        Else
            My.Settings.dot_matix = False
        End If

        ' Index 0 means True, as on load; any other index, including -1 for no selection, saves as
        ' False.
        If cmbPole.SelectedIndex = 0 Then
            My.Settings.pole_display = True
        Else
            My.Settings.pole_display = False
        End If

        My.Settings.pole_display_name = txtDisplayName.Text
        My.Settings.pole_display_line1 = txtLine1.Text
        ' Only index 0 maps to 0, and every other index maps to 1, which is the normalisation
        ' traced in the Load handler.
        If cmbMonitor.SelectedIndex = 0 Then My.Settings.external_display_monitor = 0 Else My.Settings.external_display_monitor = 1

        If cmbDisplay.SelectedIndex = 0 Then
            My.Settings.external_display = True
        Else
            My.Settings.external_display = False
        End If

        ' Same index-0-is-True mapping as the pole and display combos.
        If cmbScale.SelectedIndex = 0 Then
            My.Settings.scale = True
        Else
            My.Settings.scale = False
        End If
        My.Settings.scaleName = txtScale.Text

        ' Persists the user-scoped settings before any database work, so if one of the updates
        ' below throws, the local printer settings are already saved.
        My.Settings.Save()

        ' Declared without initial values, but each one is assigned in an If/Else branch below
        ' before it is concatenated, so none reaches the SQL as Nothing.
        Dim winDrivers1, winDrivers2, winDrivers3, winDrivers4, winDrivers5, winDrivers6, winDrivers7, winDrivers8, winDrivers9, winDrivers10 As String
        Dim seat1, seat2, seat3, seat4, seat5, seat6, seat7, seat8, seat9, seat10 As String

        ' Each checkbox becomes the literal "Y" or "N", the same form the Load handler tests for,
        ' so the values round-trip through settings_pos.
        If chkSeat1.CheckState = CheckState.Checked Then seat1 = "Y" Else seat1 = "N"
        If chkSeat2.CheckState = CheckState.Checked Then seat2 = "Y" Else seat2 = "N"
        If chkSeat3.CheckState = CheckState.Checked Then seat3 = "Y" Else seat3 = "N"
        If chkSeat4.CheckState = CheckState.Checked Then seat4 = "Y" Else seat4 = "N"
        If chkSeat5.CheckState = CheckState.Checked Then seat5 = "Y" Else seat5 = "N"
        If chkSeat6.CheckState = CheckState.Checked Then seat6 = "Y" Else seat6 = "N"
        If chkSeat7.CheckState = CheckState.Checked Then seat7 = "Y" Else seat7 = "N"
        If chkSeat8.CheckState = CheckState.Checked Then seat8 = "Y" Else seat8 = "N"
        If chkSeat9.CheckState = CheckState.Checked Then seat9 = "Y" Else seat9 = "N"
        If chkSeat10.CheckState = CheckState.Checked Then seat10 = "Y" Else seat10 = "N"

        ' The spliced values can only be the Y/N literals chosen above; with no WHERE clause every
        ' row of settings_pos receives the same seat flags.
        mSQL = "UPDATE settings_pos SET " & _
                    "seatNum1 = '" & seat1 & "', " & _
                    "seatNum2 = '" & seat2 & "', " & _
                    "seatNum3 = '" & seat3 & "', " & _
                    "seatNum4 = '" & seat4 & "', " & _
                    "seatNum5 = '" & seat5 & "', " & _
                    "seatNum6 = '" & seat6 & "', " & _
                    "seatNum7 = '" & seat7 & "', " & _
                    "seatNum8 = '" & seat8 & "', " & _
                    "seatNum9 = '" & seat9 & "', " & _
                    "seatNum10 = '" & seat10 & "'"
        ' Runs through the shared mQuery object with the shared mSQL string, which the driver-flag
        ' update below reuses for its own statement.
        mQuery.NonQuery(mSQL)

        ' Built after the seat update has already run, so a failure in that update means these
        ' flags are never written.
        If chkWin1.CheckState = CheckState.Checked Then winDrivers1 = "Y" Else winDrivers1 = "N"
        If chkWin2.CheckState = CheckState.Checked Then winDrivers2 = "Y" Else winDrivers2 = "N"
        If chkWin3.CheckState = CheckState.Checked Then winDrivers3 = "Y" Else winDrivers3 = "N"
        If chkWin4.CheckState = CheckState.Checked Then winDrivers4 = "Y" Else winDrivers4 = "N"
        If chkWin5.CheckState = CheckState.Checked Then winDrivers5 = "Y" Else winDrivers5 = "N"
        If chkWin6.CheckState = CheckState.Checked Then winDrivers6 = "Y" Else winDrivers6 = "N"
        If chkWin7.CheckState = CheckState.Checked Then winDrivers7 = "Y" Else winDrivers7 = "N"
        If chkWin8.CheckState = CheckState.Checked Then winDrivers8 = "Y" Else winDrivers8 = "N"
        If chkWin9.CheckState = CheckState.Checked Then winDrivers9 = "Y" Else winDrivers9 = "N"
        If chkWin10.CheckState = CheckState.Checked Then winDrivers10 = "Y" Else winDrivers10 = "N"

        ' Also unfiltered, like the seat update, so the Windows-driver flags apply to every row of
        ' settings_pos.
        mSQL = "UPDATE settings_pos SET " & _
                    "win_drivers_1 = '" & winDrivers1 & "', " & _
                    "win_drivers_2 = '" & winDrivers2 & "', " & _
                    "win_drivers_3 = '" & winDrivers3 & "', " & _
                    "win_drivers_4 = '" & winDrivers4 & "', " & _
                    "win_drivers_5 = '" & winDrivers5 & "', " & _
                    "win_drivers_6 = '" & winDrivers6 & "', " & _
                    "win_drivers_7 = '" & winDrivers7 & "', " & _
                    "win_drivers_8 = '" & winDrivers8 & "', " & _
                    "win_drivers_9 = '" & winDrivers9 & "', " & _
                    "win_drivers_10 = '" & winDrivers10 & "'"
        ' Second statement on the same mQuery; both updates run as separate calls, with no
        ' transaction visible here around them.
        mQuery.NonQuery(mSQL)

        ' Runs only after My.Settings.Save and both updates have finished; the terminal ID is
        ' looked up from the locally stored terminal setting at this moment.
        MiraZo.Settings.UploadSettings(mQuery.GetTerminalID(My.Settings.terminal))
        ' Closing comes last, so the form stays open whenever any earlier step throws.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Hooked to the Click of only seven boxes: txtPrinter0 and six of printer 1's order-type
    ''' boxes. Every other text box is edited without this popup.
    ''' </summary>
    Private Sub txtEnter(ByVal sender As Object, ByVal e As EventArgs) Handles _
        txtPrinter0.Click, txtBar1.Click, txtDelivery1.Click, _
        txtForHere1.Click, txtTable1.Click, txtTakeout1.Click, _
        txtDineIn1.Click

        ' A new keyboard form is created for each click, so no state carries over from a previous
        ' edit.
        Dim frmK As New frmKeyboard
        ' Hands over the clicked control itself rather than a copy of its text, so frmKeyboard
        ' works directly on that box; the cast throws if the handler is ever wired to a control
        ' that is not a TextBox.
        frmK.textBox = CType(sender, TextBox)
        ' ShowDialog blocks here until the keyboard form closes, so the click handler does not
        ' return while an edit is in progress.
        frmK.ShowDialog()
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is disposed
        ' explicitly once the dialog returns.
        frmK.Dispose()

    End Sub

End Class
