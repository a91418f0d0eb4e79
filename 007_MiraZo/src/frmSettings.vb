' Loads this terminal's user settings into combo boxes and check boxes, lets the operator change
' them, and writes them back when the save button is clicked. Most combos are two-entry lists
' where index 0 means True, but the KDS, dual drive-thru, dual screen and tabs-only combos use
' index 1 for True, so the load and save handlers must keep each mapping mirrored. Two lookup
' combos are filled from the database with an ID-0 entry first, and the chosen item's ID is saved.
' Saving can also switch the terminal into or out of training mode and restart it; otherwise it
' saves, looks up the terminal's ID and uploads the settings for it.
Imports System.Data.SqlClient
Imports System.IO

Public Class frmSettings

    Dim mSQL As String
    ''' <summary>
    ''' The connection string is read once when the form is built. Both populate methods replace
    ''' myConn with a new connection before opening it, so these fields only carry whichever
    ''' connection, command and reader was used last.
    ''' </summary>
    Dim mConnString As String = MELRATRA.Security.returnConnStr("")
    Dim myConn As New SqlConnection(mConnString)
    Dim myCommand As SqlCommand
    Dim myReader As SqlDataReader
    ''' <summary>
    ''' Reads and writes the "database" value that the training-mode switch swaps between the live
    ''' and trainer names.
    ''' </summary>
    Dim regRdr As New MELRATRA.RegistryReader

    ''' <summary>
    ''' Pushes every stored setting into its control. Each index chosen here must match the index
    ''' that btnTill_Click turns back into the same value, or a save with no edits would change the
    ''' setting.
    ''' </summary>
    Private Sub frmSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If My.Settings.tabs_only_terminal = True Then
            cmbTabsShow.SelectedIndex = 1
        End If

        If My.Settings.run_notifications = True Then
            chkNotify.CheckState = CheckState.Checked
        Else
            chkNotify.CheckState = CheckState.Unchecked
        End If

        If My.Settings.station_dinein = True Then
            cmbDineIn.SelectedIndex = 0
        Else
            cmbDineIn.SelectedIndex = 1
        End If

        If My.Settings.station_takeout = True Then
            cmbTakeout.SelectedIndex = 0
        Else
            cmbTakeout.SelectedIndex = 1
        End If
        If My.Settings.seatMethod = True Then
            cmbSeats.SelectedIndex = 0
        Else
            cmbSeats.SelectedIndex = 1
        End If
        If My.Settings.sign_off_after_order = True Then
            cmbSignOff.SelectedIndex = 0
        Else
            cmbSignOff.SelectedIndex = 1
        End If
        If My.Settings.station_delivery = True Then
            cmbDelivery.SelectedIndex = 0
        Else
            cmbDelivery.SelectedIndex = 1
        End If

        If My.Settings.station_bartab = True Then
            cmbBarTabs.SelectedIndex = 0
        Else
            cmbBarTabs.SelectedIndex = 1
        End If

        If My.Settings.station_tables = True Then
            cmbTable.SelectedIndex = 0
        Else
            cmbTable.SelectedIndex = 1
        End If
        If My.Settings.has_till = True Then
            cmbTill.SelectedIndex = 0
        Else
            cmbTill.SelectedIndex = 1
        End If
        If My.Settings.card_login = True Then
            cmbCardLogin.SelectedIndex = 0
        Else
            cmbCardLogin.SelectedIndex = 1
        End If
        ' Three-state setting: "Y" maps to 0 and "F" to 1. Any other value, including an empty
        ' one, maps to 2, which is saved back as "N".
        If My.Settings.kitchen_selection = "Y" Then
            cmbKitchenSelect.SelectedIndex = 0
        Else
            If My.Settings.kitchen_selection = "F" Then
                cmbKitchenSelect.SelectedIndex = 1
            Else
                cmbKitchenSelect.SelectedIndex = 2
            End If
        End If
        If My.Settings.onscreen_keyboard = True Then
            cmbKeyboard.SelectedIndex = 0
        Else
            cmbKeyboard.SelectedIndex = 1
        End If
        If My.Settings.back_cat = True Then
            cmbBackCat.SelectedIndex = 0
        Else
            cmbBackCat.SelectedIndex = 1
        End If
        If My.Settings.remove_override = True Then
            cmbOverride.SelectedIndex = 0
        Else
            cmbOverride.SelectedIndex = 1
        End If
        txtTerminal.Text = My.Settings.terminal
        ' time_out is stored in seconds but shown in minutes. For example, 300 is shown as 5.
        txtTimeOut.Text = My.Settings.time_out / 60
        If My.Settings.always_till = True Then
            cmbTillAlways.SelectedIndex = 0
        Else
            cmbTillAlways.SelectedIndex = 1
        End If
        If My.Settings.dual_till = True Then
            cmbDualTill.SelectedIndex = 0
        Else
            cmbDualTill.SelectedIndex = 1
        End If
        ' Training mode is recognised only by the database name being the trainer database. Index
        ' 0 here means training is on.
        If My.Settings.database = "melratra_trainer" Then
            cmbTraining.SelectedIndex = 0
        Else
            cmbTraining.SelectedIndex = 1
        End If
        If My.Settings.station_forhere = True Then
            cmbForHere.SelectedIndex = 0
        Else
            cmbForHere.SelectedIndex = 1
        End If
        If My.Settings.station_togo = True Then
            cmbToGo.SelectedIndex = 0
        Else
            cmbToGo.SelectedIndex = 1
        End If
        If My.Settings.tip_line_always = True Then
            cmbTipLine.SelectedIndex = 0
        Else
            cmbTipLine.SelectedIndex = 1
        End If
        If My.Settings.run_pccharge = True Then
            chkPCCharge.CheckState = CheckState.Checked
        Else
            chkPCCharge.CheckState = CheckState.Unchecked
        End If
        If My.Settings.run_online = True Then
            chkOnline.CheckState = CheckState.Checked
        Else
            chkOnline.CheckState = CheckState.Unchecked
        End If
        ' These check boxes are only ever set to Checked. When the setting is False, the box keeps
        ' the state it has from the designer.
        If My.Settings.run_backup = True Then
            chkBackup.CheckState = CheckState.Checked
        End If
        If My.Settings.run_ocps = True Then
            chkRunOCPP.CheckState = CheckState.Checked
        End If
        ' Order-start codes map as "" to 0, "F" to 1, "G" to 2, "U" to 3, "N" to 4 and "B" to 5.
        ' Any other code leaves the combo's selection unchanged. The save handler writes the same
        ' table in reverse.
        If My.Settings.start_order = "" Then
            cmbOrderStart.SelectedIndex = 0
        Else
            If My.Settings.start_order = "F" Then
                cmbOrderStart.SelectedIndex = 1
            Else
                If My.Settings.start_order = "G" Then
                    cmbOrderStart.SelectedIndex = 2
                Else
                    If My.Settings.start_order = "U" Then
                        cmbOrderStart.SelectedIndex = 3
                    Else
                        If My.Settings.start_order = "N" Then
                            cmbOrderStart.SelectedIndex = 4
                        Else
                            If My.Settings.start_order = "B" Then
                                cmbOrderStart.SelectedIndex = 5
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' Unlike most combos, KDS uses index 1 for True and index 0 for False.
        If My.Settings.kds = True Then
            cmbKDS.SelectedIndex = 1
        Else
            cmbKDS.SelectedIndex = 0
        End If
        If My.Settings.run_kds = True Then
            chkRunKDS.CheckState = CheckState.Checked
        End If
        If My.Settings.dual_drive_thru = True Then
            cmbDual.SelectedIndex = 1
        Else
            cmbDual.SelectedIndex = 0
        End If
        If My.Settings.dual_drive_thru_separate = True Then
            cmbDualScreen.SelectedIndex = 1
        Else
            cmbDualScreen.SelectedIndex = 0
        End If
        ' This block sets both branches, so the final tabs combo index is 0 or 1 whatever the
        ' earlier check left.
        If My.Settings.tabs_only_terminal = True Then
            cmbTabsShow.SelectedIndex = 1
        Else
            cmbTabsShow.SelectedIndex = 0
        End If
        ' The lookup combos are filled last. Each one clears itself and selects the entry matching
        ' the saved ID.
        PopulateCatList()
        PopulateSections()
        Dim myqueries As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    End Sub

    ''' <summary>
    ''' Fills the first-category combo. A "--NONE--" item with ID 0 is added and selected first,
    ''' then every category is added in name order. The row whose ID equals first_cat becomes
    ''' selected; if no row matches, NONE stays selected. If several matched, the last one would
    ''' win.
    ''' </summary>
    Private Sub PopulateCatList()
        cmbFirstCat.Items.Clear()
        Dim noneCategory As New Category(0, "--NONE--")
        cmbFirstCat.Items.Add(noneCategory)
        cmbFirstCat.SelectedIndex = 0
        mSQL = "SELECT cat_id, cat_name FROM menu_category ORDER BY cat_name"
        Try
            myConn = New SqlConnection(MELRATRA.Security.returnConnStr(""))
            myConn.Open()
            myCommand = New SqlCommand(mSQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read()
                Dim preview As New Category(myReader.GetValue(0), myReader.GetString(1))
                cmbFirstCat.Items.Add(preview)
                ' The stored setting is compared with the raw column value using Visual Basic's
                ' late-bound equality, so the types only need to be comparable, not identical.
                If My.Settings.first_cat = myReader.GetValue(0) Then
                    cmbFirstCat.SelectedIndex = cmbFirstCat.Items.Count - 1
                End If
            End While
            ' Reader and connection are closed only on the success path. On a SqlException the
            ' catch disposes the connection, and the combo keeps NONE plus any rows read before
            ' the failure.
            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch myError As SqlException
            ' The error dialog is shown modelessly, so loading continues with the partially filled
            ' list.
            Dim mydialog As New frmDialog("An error has occured with the database connection." & vbCrLf & "Error: " & myError.Message())
            mydialog.Show()
            myConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as PopulateCatList, for table sections. It reuses Category as a plain ID/name
    ''' pair, with "--DEFAULT--" as ID 0, and matches against first_section.
    ''' </summary>
    Private Sub PopulateSections()
        cmbTableSection.Items.Clear()
        Dim defaultCategory As New Category(0, "--DEFAULT--")
        cmbTableSection.Items.Add(defaultCategory)
        cmbTableSection.SelectedIndex = 0
        mSQL = "SELECT section_id, section_name FROM tables_sections ORDER BY section_name"
        Try
            myConn = New SqlConnection(MELRATRA.Security.returnConnStr(""))
            myConn.Open()
            myCommand = New SqlCommand(mSQL, myConn)
            myReader = myCommand.ExecuteReader()
            While myReader.Read()
                Dim preview As New Category(myReader.GetValue(0), myReader.GetString(1))
                cmbTableSection.Items.Add(preview)
                If My.Settings.first_section = myReader.GetValue(0) Then
                    cmbTableSection.SelectedIndex = cmbTableSection.Items.Count - 1
                End If
            End While
            myReader.Close()
            myConn.Close()
            myConn.Dispose()
        Catch myError As SqlException
            Dim mydialog As New frmDialog("An error has occured with the database connection." & vbCrLf & "Error: " & myError.Message())
            mydialog.Show()
            myConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies every control back into My.Settings. If the training combo differs from the current
    ''' mode, it then swaps databases and restarts the program. Otherwise it saves the settings,
    ''' resolves this terminal's database ID from its name, uploads the settings for that ID and
    ''' closes the form.
    ''' </summary>
    Private Sub btnTill_Click(sender As Object, e As EventArgs) Handles btnTill.Click
        Dim securitycheck As MELRATRA.Query
        If cmbTabsShow.SelectedIndex = 0 Then
            My.Settings.tabs_only_terminal = False
        Else
            My.Settings.tabs_only_terminal = True
        End If
        If chkRunOCPP.CheckState = CheckState.Checked Then
            My.Settings.run_ocps = True
        Else
            My.Settings.run_ocps = False
        End If
        If chkNotify.CheckState = CheckState.Checked Then
            My.Settings.run_notifications = True
        Else
            My.Settings.run_notifications = False
        End If
        If chkBackup.CheckState = CheckState.Checked Then
            My.Settings.run_backup = True
        Else
            My.Settings.run_backup = False
        End If
        If cmbDual.SelectedIndex = 0 Then
            My.Settings.dual_drive_thru = False
        Else
            My.Settings.dual_drive_thru = True
        End If
        If cmbDualScreen.SelectedIndex = 0 Then
            My.Settings.dual_drive_thru_separate = False
        Else
            My.Settings.dual_drive_thru_separate = True
        End If
        ' Non-numeric text reverts to the stored value in minutes before the cap below and the
        ' conversion to seconds, so the multiplication further down gets a number.
        If Not IsNumeric(txtTimeOut.Text) Then
            txtTimeOut.Text = My.Settings.time_out / 60
        End If
        ' The text is compared numerically through implicit conversion. Anything over 60 minutes
        ' is clamped, so "90" becomes 60 and is later stored as 3600 seconds.
        If (txtTimeOut.Text > 60) Then
            txtTimeOut.Text = 60
        End If
        If cmbBarTabs.SelectedIndex = 0 Then
            My.Settings.station_bartab = True
        Else
            My.Settings.station_bartab = False
        End If
        If cmbSignOff.SelectedIndex = 0 Then
            My.Settings.sign_off_after_order = True
        Else
            My.Settings.sign_off_after_order = False
        End If
        If cmbSeats.SelectedIndex = 0 Then
            My.Settings.seatMethod = True
        Else
            My.Settings.seatMethod = False
        End If
        If cmbDelivery.SelectedIndex = 0 Then
            My.Settings.station_delivery = True
        Else
            My.Settings.station_delivery = False
        End If
        If cmbDineIn.SelectedIndex = 0 Then
            My.Settings.station_dinein = True
        Else
            My.Settings.station_dinein = False
        End If
        If cmbTable.SelectedIndex = 0 Then
            My.Settings.station_tables = True
        Else
            My.Settings.station_tables = False
        End If
        If cmbTakeout.SelectedIndex = 0 Then
            My.Settings.station_takeout = True
        Else
            My.Settings.station_takeout = False
        End If
        If cmbTill.SelectedIndex = 0 Then
            My.Settings.has_till = True
        Else
            My.Settings.has_till = False
        End If
        If cmbCardLogin.SelectedIndex = 0 Then
            My.Settings.card_login = True
        Else
            My.Settings.card_login = False
        End If
        ' Reverse of the kitchen-selection mapping in Load: index 2 is written as "N".
        If cmbKitchenSelect.SelectedIndex = 0 Then
            My.Settings.kitchen_selection = "Y"
        Else
            If cmbKitchenSelect.SelectedIndex = 1 Then
                My.Settings.kitchen_selection = "F"
            Else
                My.Settings.kitchen_selection = "N"
            End If
        End If
        If cmbBackCat.SelectedIndex = 0 Then
            My.Settings.back_cat = True
        Else
            My.Settings.back_cat = False
        End If
        If cmbKeyboard.SelectedIndex = 0 Then
            My.Settings.onscreen_keyboard = True
        Else
            My.Settings.onscreen_keyboard = False
        End If
        If cmbOverride.SelectedIndex = 0 Then
            My.Settings.remove_override = True
        Else
            My.Settings.remove_override = False
        End If
        ' Both lookup combos select index 0 while loading, so normally an item is always selected.
        ' Choosing NONE or DEFAULT stores ID 0.
        If cmbFirstCat.SelectedIndex > -1 Then
            Dim selectedCategory As Category = CType(cmbFirstCat.SelectedItem, Category)
            My.Settings.first_cat = selectedCategory._CatID
        End If

        If cmbTableSection.SelectedIndex > -1 Then
            Dim selectedCategory As Category = CType(cmbTableSection.SelectedItem, Category)
            My.Settings.first_section = selectedCategory._CatID
        End If

        ' Minutes back to seconds: "5" is stored as 300. The terminal name saved on the next line
        ' is what GetTerminalID uses at the end.
        My.Settings.time_out = txtTimeOut.Text * 60
        My.Settings.terminal = txtTerminal.Text
        If cmbTillAlways.SelectedIndex = 0 Then
            My.Settings.always_till = True
        Else
            My.Settings.always_till = False
        End If
        If cmbDualTill.SelectedIndex = 0 Then
            My.Settings.dual_till = True
        Else
            My.Settings.dual_till = False
        End If
        If cmbForHere.SelectedIndex = 0 Then
            My.Settings.station_forhere = True
        Else
            My.Settings.station_forhere = False
        End If
        If cmbToGo.SelectedIndex = 0 Then
            My.Settings.station_togo = True
        Else
            My.Settings.station_togo = False
        End If
        If cmbTipLine.SelectedIndex = 0 Then
            My.Settings.tip_line_always = True
        Else
            My.Settings.tip_line_always = False
        End If
        If chkPCCharge.CheckState = CheckState.Checked Then
            My.Settings.run_pccharge = True
        Else
            My.Settings.run_pccharge = False
        End If
        If chkOnline.CheckState = CheckState.Checked Then
            My.Settings.run_online = True
        Else
            My.Settings.run_online = False
        End If
        If chkRunKDS.CheckState = CheckState.Checked Then
            My.Settings.run_kds = True
        Else
            My.Settings.run_kds = False
        End If
        If cmbKDS.SelectedIndex = 0 Then
            My.Settings.kds = False
        Else
            My.Settings.kds = True
        End If
        ' Reverse of the order-start table in Load. Index 0 stores an empty code.
        If cmbOrderStart.SelectedIndex = 0 Then
            My.Settings.start_order = ""
        Else
            If cmbOrderStart.SelectedIndex = 1 Then
                My.Settings.start_order = "F"
            ElseIf cmbOrderStart.SelectedIndex = 2 Then
                My.Settings.start_order = "G"
            ElseIf cmbOrderStart.SelectedIndex = 3 Then
                My.Settings.start_order = "U"
            ElseIf cmbOrderStart.SelectedIndex = 4 Then
                My.Settings.start_order = "N"
            ElseIf cmbOrderStart.SelectedIndex = 5 Then
                My.Settings.start_order = "B"
            End If
        End If
        ' Entering training mode keeps the live database name in database.cfg, copies it to the
        ' trainer database, points the registry connection and training.cfg at the trainer, saves the
        ' settings and restarts the program. Nothing happens if the terminal is already in
        ' training.
        If cmbTraining.SelectedIndex = 0 Then
            If My.Settings.database <> "melratra_trainer" Then
                ' The live database name is taken from the registry before it is overwritten, so
                ' that leaving training mode can read it back from this file.
                File.WriteAllText(".\database.cfg", regRdr.ReadValue("database"))
                Using training As New frmTraining_Refresh()
                    training.ShowDialog()
                End Using
                My.Settings.database = "melratra_trainer"
                regRdr.SetValue("database", My.Settings.database)
                ' training.cfg receives the trainer name on entry and the live name on exit, so
                ' after either switch it holds the database now in use.
                Using cache As New StreamWriter(".\training.cfg")
                    cache.WriteLine(My.Settings.database)
                End Using
                Using mydialog As New frmDialog("MELRATRA will now restart to enter training mode.")
                    mydialog.ShowDialog()
                End Using
                ' Settings are saved before the new process starts, so the restarted instance
                ' reads the updated database name.
                My.Settings.Save()
                Process.Start(Application.ExecutablePath)
                Application.Exit()
            End If
        Else
            ' Leaving training restores the first line of database.cfg as the database name. If
            ' that file is absent, StreamReader raises an exception that this method doesn't
            ' catch.
            If My.Settings.database = "melratra_trainer" Then
                Using cache As New StreamReader(".\database.cfg")
                    My.Settings.database = cache.ReadLine()
                End Using
                regRdr.SetValue("database", My.Settings.database)
                Using cache As New StreamWriter(".\training.cfg")
                    cache.WriteLine(My.Settings.database)
                End Using
                Using mydialog As New frmDialog("MELRATRA will now restart to exit training mode.")
                    mydialog.ShowDialog()
                End Using
                My.Settings.Save()
                Process.Start(Application.ExecutablePath)
                Application.Exit()
            End If
        End If
        ' Reached when no restart was triggered. The settings are persisted locally before being
        ' uploaded.
        My.Settings.Save()
        securitycheck = New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
        ' The terminal's ID is looked up by the name just saved from txtTerminal, and the upload
        ' is keyed by that ID.
        Dim myTermID As Integer = securitycheck.GetTerminalID(My.Settings.terminal)
        MiraZo.Settings.UploadSettings(myTermID)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without writing anything, so every change made on the form is discarded.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicking the terminal box opens a modal numeric pad bound to that text box, so the typed
    ''' value lands directly in txtTerminal. The pad is disposed after it closes.
    ''' </summary>
    Private Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTerminal.Click
        Dim numPad As New frmNumPad("", False, False)
        numPad.textBox = sender
        numPad.ShowDialog()
        numPad.Dispose()
    End Sub

    ''' <summary>
    ''' Refreshes the trainer database on demand. It is refused while this terminal is pointed at
    ''' the trainer database, and otherwise runs only after the operator answers Yes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If My.Settings.database = "melratra_trainer" Then
            Using mydialog As New frmDialog("This function can not be performed while training mode is active.")
                mydialog.ShowDialog()
            End Using
        Else
            Using confirm As New frmConfirm("Are you sure you wish to refresh the training database?" & vbCrLf & "This may take a few minutes.", False, "", "")
                If confirm.ShowDialog() <> DialogResult.Yes Then
                    Exit Sub
                End If
            End Using
            Using training As New frmTraining_Refresh()
                training.ShowDialog()
            End Using

        End If
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first, because the background and theme calls work on the
    ''' controls it creates.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        frmLogin.setFormBackground(Me, True)
        frmLogin.applyTheme(Me.Controls)
    End Sub

End Class
