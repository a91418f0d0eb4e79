' Edits or creates a weekly timeset: a name plus, for each day from Monday to Sunday, a start and
' end hour and minute chosen in combo boxes. The constructor loads an existing set by id, or
' resets every combo and hides Delete when the id is 0. Saving either updates the name and times
' rows for that id, or inserts a name row, reads back its new id and inserts the matching times
' row. A per-day checkbox marks a day with no times: checked, its four combos are disabled and
' "00" is stored in each. Save and delete both close the form with DialogResult OK.
Imports System.Data.SqlClient

Public Class frmMenu_Timesets_Edit

    ''' <summary>
    ''' mTimesetID is 0 for a new set and holds the inserted id once a save has run. mSQL is shared
    ''' scratch text, overwritten before every statement.
    ''' </summary>
    Private mTimesetID As Integer, mSQL As String

    ''' <summary>
    ''' myConn is used only for the insert that must return the new id. Every other statement goes
    ''' through Query, which is built on the same connection string, so both paths reach the same
    ''' database.
    ''' </summary>
    Private myConnString As String = MELRATRA.Security.returnConnStr(""), _
            myConn As New SqlConnection(myConnString), _
            myCommand As SqlCommand, _
            myReader As SqlDataReader, _
            Query As New MELRATRA.Query(myConnString)

    ''' <summary>
    ''' Styling is applied first, then the combos are filled either from the stored rows or with
    ''' zero indexes. The id passed in decides which path runs and whether Delete stays visible.
    ''' </summary>
    Public Sub New(ByVal timesetID As Integer)
        InitializeComponent()
        frmLogin.setFormBackground(Me, False)
        frmLogin.applyTheme(Me.Controls)
        mTimesetID = timesetID
        ' A non-zero id means an existing set, so its name row and times row are read to fill the
        ' controls.
        If mTimesetID <> 0 Then
            mSQL = "SELECT * FROM menu_timesets WHERE timeset_id = '" & mTimesetID & "'"
            ' The name comes from the menu_timesets row, using the number 1 in the same way the
            ' times reads below use their numbers.
            txtName.Text = Query.SelectString(mSQL, 1)
            mSQL = "SELECT * FROM menu_times WHERE timeset_id = '" & mTimesetID & "'"
            ' Each read reuses one query and passes a different number. Numbers 5 to 28 go to
            ' Monday through Saturday in groups of four: start hour, start minute, end hour, end
            ' minute.
            monStartHour.SelectedIndex = Query.SelectInteger(mSQL, 5)
            ' Minutes are stored as the selected item's value, so dividing by 5 recovers the list
            ' position. A stored 35 selects index 7, and a stored 0 selects index 0.
            MonStartMin.SelectedIndex = Query.SelectInteger(mSQL, 6) / 5
            ' Hours need no conversion, because save stores the hour combo's SelectedIndex itself.
            MonEndHour.SelectedIndex = Query.SelectInteger(mSQL, 7)
            MonEndMin.SelectedIndex = Query.SelectInteger(mSQL, 8) / 5
            TuesStartHour.SelectedIndex = Query.SelectInteger(mSQL, 9)
            TuesStartMin.SelectedIndex = Query.SelectInteger(mSQL, 10) / 5
            TuesEndHour.SelectedIndex = Query.SelectInteger(mSQL, 11)
            TuesEndMin.SelectedIndex = Query.SelectInteger(mSQL, 12) / 5
            WedStartHour.SelectedIndex = Query.SelectInteger(mSQL, 13)
            WedStartMin.SelectedIndex = Query.SelectInteger(mSQL, 14) / 5
            WedEndHour.SelectedIndex = Query.SelectInteger(mSQL, 15)
            WedEndMin.SelectedIndex = Query.SelectInteger(mSQL, 16) / 5
            ThurStartHour.SelectedIndex = Query.SelectInteger(mSQL, 17)
            ThurStartMin.SelectedIndex = Query.SelectInteger(mSQL, 18) / 5
            ThurEndHour.SelectedIndex = Query.SelectInteger(mSQL, 19)
            ThurEndMin.SelectedIndex = Query.SelectInteger(mSQL, 20) / 5
            FriStartHour.SelectedIndex = Query.SelectInteger(mSQL, 21)
            FriStartMin.SelectedIndex = Query.SelectInteger(mSQL, 22) / 5
            FriEndHour.SelectedIndex = Query.SelectInteger(mSQL, 23)
            FriEndMin.SelectedIndex = Query.SelectInteger(mSQL, 24) / 5
            SatStartHour.SelectedIndex = Query.SelectInteger(mSQL, 25)
            SatStartMin.SelectedIndex = Query.SelectInteger(mSQL, 26) / 5
            SatEndHour.SelectedIndex = Query.SelectInteger(mSQL, 27)
            SatEndMin.SelectedIndex = Query.SelectInteger(mSQL, 28) / 5
            ' Sunday takes numbers 1 to 4, while Monday starts at 5, even though the save
            ' statements list Sunday's columns last. Any renumbering must stay in step with what
            ' SelectInteger returns for each number.
            SunStartHour.SelectedIndex = Query.SelectInteger(mSQL, 1)
            SunStartMin.SelectedIndex = Query.SelectInteger(mSQL, 2) / 5
            SunEndHour.SelectedIndex = Query.SelectInteger(mSQL, 3)
            SunEndMin.SelectedIndex = Query.SelectInteger(mSQL, 4) / 5

            ' A day whose four indexes are all 0 is treated as unavailable, matching the "00"
            ' values save writes for a checked day. A day saved as 00:00 to 00:00 with the box
            ' unchecked therefore also loads as checked. Setting CheckState here raises that day's
            ' CheckedChanged handler, which disables its combos.
            If monStartHour.SelectedIndex = 0 And MonStartMin.SelectedIndex = 0 _
            And MonEndHour.SelectedIndex = 0 And MonEndMin.SelectedIndex = 0 _
            Then
                chkUnMon.CheckState = CheckState.Checked
            End If
            If TuesStartHour.SelectedIndex = 0 And TuesStartMin.SelectedIndex = 0 _
            And TuesEndHour.SelectedIndex = 0 And TuesEndMin.SelectedIndex = 0 _
            Then
                chkUnTues.CheckState = CheckState.Checked
            End If
            If WedStartHour.SelectedIndex = 0 And WedStartMin.SelectedIndex = 0 _
            And WedEndHour.SelectedIndex = 0 And WedEndMin.SelectedIndex = 0 _
            Then
                chkUnWed.CheckState = CheckState.Checked
            End If
            If ThurStartHour.SelectedIndex = 0 And ThurStartMin.SelectedIndex = 0 _
            And ThurEndHour.SelectedIndex = 0 And ThurEndMin.SelectedIndex = 0 _
            Then
                chkUnThur.CheckState = CheckState.Checked
            End If
            If FriStartHour.SelectedIndex = 0 And FriStartMin.SelectedIndex = 0 _
            And FriEndHour.SelectedIndex = 0 And FriEndMin.SelectedIndex = 0 _
            Then
                chkUnFri.CheckState = CheckState.Checked
            End If
            If SatStartHour.SelectedIndex = 0 And SatStartMin.SelectedIndex = 0 _
            And SatEndHour.SelectedIndex = 0 And SatEndMin.SelectedIndex = 0 _
            Then
                chkUnSat.CheckState = CheckState.Checked
            End If
            If SunStartHour.SelectedIndex = 0 And SunStartMin.SelectedIndex = 0 _
            And SunEndHour.SelectedIndex = 0 And SunEndMin.SelectedIndex = 0 _
            Then
                chkUnSun.CheckState = CheckState.Checked
            End If
        Else
            ' A new set starts with every combo on index 0 and every checkbox in its designer
            ' state.
            monStartHour.SelectedIndex = 0
            MonStartMin.SelectedIndex = 0
            MonEndHour.SelectedIndex = 0
            MonEndMin.SelectedIndex = 0
            TuesStartHour.SelectedIndex = 0
            TuesStartMin.SelectedIndex = 0
            TuesEndHour.SelectedIndex = 0
            TuesEndMin.SelectedIndex = 0
            WedStartHour.SelectedIndex = 0
            WedStartMin.SelectedIndex = 0
            WedEndHour.SelectedIndex = 0
            WedEndMin.SelectedIndex = 0
            ThurStartHour.SelectedIndex = 0
            ThurStartMin.SelectedIndex = 0
            ThurEndHour.SelectedIndex = 0
            ThurEndMin.SelectedIndex = 0
            FriStartHour.SelectedIndex = 0
            FriStartMin.SelectedIndex = 0
            FriEndHour.SelectedIndex = 0
            FriEndMin.SelectedIndex = 0
            SatStartHour.SelectedIndex = 0
            SatStartMin.SelectedIndex = 0
            SatEndHour.SelectedIndex = 0
            SatEndMin.SelectedIndex = 0
            SunStartHour.SelectedIndex = 0
            SunStartMin.SelectedIndex = 0
            SunEndHour.SelectedIndex = 0
            SunEndMin.SelectedIndex = 0
            ' Delete is hidden because there is no stored row for id 0 yet.
            btnDelete.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Removes every row keyed by this id: the times row, the name row and both link tables. No
    ''' confirmation is asked, and the statements run one at a time with no transaction around them.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        mSQL = "DELETE FROM menu_times WHERE timeset_id = '" & mTimesetID & "'"
        Query.NonQuery(mSQL)
        mSQL = "DELETE FROM menu_timesets WHERE timeset_id = '" & mTimesetID & "'"
        Query.NonQuery(mSQL)
        mSQL = "DELETE FROM menu_category2timeset WHERE timeset_id = '" & mTimesetID & "'"
        Query.NonQuery(mSQL)
        mSQL = "DELETE FROM menu_menu2timeset WHERE timeset_id = '" & mTimesetID & "'"
        Query.NonQuery(mSQL)

        ' OK is returned for a delete as well as a save, so the caller cannot distinguish the two
        ' from the result alone.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the form. Each day's four values are first built as strings, with hours padded to two
    ''' digits, and then written with an UPDATE or an INSERT depending on mTimesetID.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim startHourMon As String, startMinMon As String, endHourMon As String, endMinMon As String, _
            startHourTues As String, startMinTues As String, endHourTues As String, endMinTues As String, _
            startHourWed As String, startMinWed As String, endHourWed As String, endMinWed As String, _
            startHourThur As String, startMinThur As String, endHourThur As String, endMinThur As String, _
            startHourFri As String, startMinFri As String, endHourFri As String, endMinFri As String, _
            startHourSat As String, startMinSat As String, endHourSat As String, endMinSat As String, _
            startHourSun As String, startMinSun As String, endHourSun As String, endMinSun As String

        ' A checked day stores "00" in all four fields, whatever its disabled combos still show.
        If chkUnMon.CheckState = CheckState.Checked Then
            startHourMon = "00"
            startMinMon = "00"
            endHourMon = "00"
            endMinMon = "00"
        Else
            ' The hour comes from the combo's index and the minute from the selected item's own
            ' text. The load path depends on this split: hours are read back as indexes, and
            ' minutes are divided by 5.
            startHourMon = monStartHour.SelectedIndex
            startMinMon = MonStartMin.SelectedItem
            endHourMon = MonEndHour.SelectedIndex
            endMinMon = MonEndMin.SelectedItem
            ' The string is compared as a number, and single-digit hours get a leading zero. Index
            ' 7 becomes "07", while 14 stays "14". Minutes are not padded; they are stored as the
            ' item text shows them.
            If startHourMon < 10 Then startHourMon = "0" & startHourMon
            If endHourMon < 10 Then endHourMon = "0" & endHourMon
        End If
        ' Tuesday through Sunday repeat Monday's rule with their own checkbox and combos.
        If chkUnTues.CheckState = CheckState.Checked Then
            startHourTues = "00"
            startMinTues = "00"
            endHourTues = "00"
            endMinTues = "00"
        Else
            startHourTues = TuesStartHour.SelectedIndex
            startMinTues = TuesStartMin.SelectedItem
            endHourTues = TuesEndHour.SelectedIndex
            endMinTues = TuesEndMin.SelectedItem
            If startHourTues < 10 Then startHourTues = "0" & startHourTues
            If endHourTues < 10 Then endHourTues = "0" & endHourTues
        End If
        If chkUnWed.CheckState = CheckState.Checked Then
            startHourWed = "00"
            startMinWed = "00"
            endHourWed = "00"
            endMinWed = "00"
        Else
            startHourWed = WedStartHour.SelectedIndex
            startMinWed = WedStartMin.SelectedItem
            endHourWed = WedEndHour.SelectedIndex
            endMinWed = WedEndMin.SelectedItem
            If startHourWed < 10 Then startHourWed = "0" & startHourWed
            If endHourWed < 10 Then endHourWed = "0" & endHourWed
        End If
        If chkUnThur.CheckState = CheckState.Checked Then
            startHourThur = "00"
            startMinThur = "00"
            endHourThur = "00"
            endMinThur = "00"
        Else
            startHourThur = ThurStartHour.SelectedIndex
            startMinThur = ThurStartMin.SelectedItem
            endHourThur = ThurEndHour.SelectedIndex
            endMinThur = ThurEndMin.SelectedItem
            If startHourThur < 10 Then startHourThur = "0" & startHourThur
            If endHourThur < 10 Then endHourThur = "0" & endHourThur
        End If
        If chkUnFri.CheckState = CheckState.Checked Then
            startHourFri = "00"
            startMinFri = "00"
            endHourFri = "00"
            endMinFri = "00"
        Else
            startHourFri = FriStartHour.SelectedIndex
            startMinFri = FriStartMin.SelectedItem
            endHourFri = FriEndHour.SelectedIndex
            endMinFri = FriEndMin.SelectedItem
            If startHourFri < 10 Then startHourFri = "0" & startHourFri
            If endHourFri < 10 Then endHourFri = "0" & endHourFri
        End If
        If chkUnSat.CheckState = CheckState.Checked Then
            startHourSat = "00"
            startMinSat = "00"
            endHourSat = "00"
            endMinSat = "00"
        Else
            startHourSat = SatStartHour.SelectedIndex
            startMinSat = SatStartMin.SelectedItem
            endHourSat = SatEndHour.SelectedIndex
            endMinSat = SatEndMin.SelectedItem
            If startHourSat < 10 Then startHourSat = "0" & startHourSat
            If endHourSat < 10 Then endHourSat = "0" & endHourSat
        End If
        If chkUnSun.CheckState = CheckState.Checked Then
            startHourSun = "00"
            startMinSun = "00"
            endHourSun = "00"
            endMinSun = "00"
        Else
            startHourSun = SunStartHour.SelectedIndex
            startMinSun = SunStartMin.SelectedItem
            endHourSun = SunEndHour.SelectedIndex
            endMinSun = SunEndMin.SelectedItem
            If startHourSun < 10 Then startHourSun = "0" & startHourSun
            If endHourSun < 10 Then endHourSun = "0" & endHourSun
        End If

        ' An existing set updates its name row and its times row in place, both keyed by the same
        ' id.
        If mTimesetID <> 0 Then
            ' Single quotes in the name are doubled so the text stays inside its SQL string
            ' literal.
            mSQL = "UPDATE menu_timesets SET timeset_name = '" & txtName.Text.Replace("'", "''") & "' WHERE timeset_id = '" & mTimesetID & "'"
            Query.NonQuery(mSQL)

            ' One UPDATE sets all 28 columns, so days that did not change are rewritten with their
            ' current values.
            mSQL = "UPDATE menu_times SET mon_start_hour = '" & startHourMon & "', mon_start_min = '" & _
            startMinMon & "', mon_end_hour = '" & endHourMon & "', mon_end_min = '" & endMinMon _
            & "', tues_start_hour = '" & startHourTues & "', tues_start_min = '" & startMinTues & "', tues_end_hour = '" & endHourTues _
            & "', tues_end_min = '" & endMinTues & "', wed_start_hour = '" & startHourWed & "', wed_start_min = '" & startMinWed _
            & "', wed_end_hour = '" & endHourWed & "', wed_end_min = '" & endMinWed & "', thur_start_hour = '" & startHourThur _
            & "', thur_start_min = '" & startMinThur & "', thur_end_hour = '" & endHourThur & "', thur_end_min = '" & endMinThur _
            & "', fri_start_hour = '" & startHourFri & "', fri_start_min = '" & startMinFri & "', fri_end_hour = '" & endHourFri _
            & "', fri_end_min = '" & endMinFri & "', sat_start_hour = '" & startHourSat & "', sat_start_min = '" & startMinSat _
            & "', sat_end_hour = '" & endHourSat & "', sat_end_min = '" & endMinSat & "', sun_start_hour = '" & startHourSun _
            & "', sun_start_min = '" & startMinSun & "', sun_end_hour = '" & endHourSun & "', sun_end_min = '" & endMinSun & _
            "' WHERE timeset_id = '" & mTimesetID & "'"
            Query.NonQuery(mSQL)
        Else
            ' The insert returns the new row's id, and the times row below is keyed to that id.
            mSQL = "INSERT INTO menu_timesets (timeset_name) VALUES ('" & txtName.Text.Replace("'", "''") & "'); SELECT CAST(SCOPE_IDENTITY() AS int)"
            ' The connection is opened only around ExecuteScalar, and the Finally block closes it
            ' even when the insert throws.
            myCommand = New SqlCommand(mSQL, myConn)
            myConn.Open()
            Try
                ' The returned identity is stored in mTimesetID, so the times insert below uses
                ' the new key. Because the field keeps this value, the form now refers to the new
                ' set.
                mTimesetID = CInt(myCommand.ExecuteScalar())
            Finally
                myConn.Close()
            End Try
            ' Column order and value order must match one-to-one. The list starts with timeset_id
            ' and runs Monday to Sunday, four values per day.
            mSQL = "INSERT INTO menu_times (timeset_id, mon_start_hour, mon_start_min, mon_end_hour, mon_end_min, tues_start_hour, tues_start_min, tues_end_hour, tues_end_min, wed_start_hour, wed_start_min, wed_end_hour, wed_end_min, thur_start_hour, thur_start_min, thur_end_hour, thur_end_min, fri_start_hour, fri_start_min, fri_end_hour, fri_end_min, sat_start_hour, sat_start_min, sat_end_hour, sat_end_min, sun_start_hour, sun_start_min, sun_end_hour, sun_end_min) VALUES ('" _
            & mTimesetID & "','" & startHourMon & "','" & startMinMon & "','" & endHourMon & "','" & endMinMon & "', '" & startHourTues & "','" & startMinTues & "','" & endHourTues & "','" & endMinTues & "', '" & startHourWed & "','" & startMinWed & "','" & endHourWed & "','" & endMinWed & "', '" & startHourThur & "','" & startMinThur & "','" & endHourThur & "','" & endMinThur & "', '" & startHourFri & "','" & startMinFri & "','" & endHourFri & "','" & endMinFri & "', '" & startHourSat & "','" & startMinSat & "','" & endHourSat & "','" & endMinSat & "', '" & startHourSun & "','" & startMinSun & "','" & endHourSun & "','" & endMinSun & "')"
            Query.NonQuery(mSQL)

        End If
        ' The form closes only after the statements complete. If one throws, the form stays open
        ' and no OK result is set.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without writing anything and without setting OK.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps Monday's four combos disabled while the day is marked unavailable and enables them
    ''' when the mark is cleared. The handler also runs when the constructor checks the box during
    ''' load.
    ''' </summary>
    Private Sub chkUnMon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUnMon.CheckedChanged
        If CType(sender, CheckBox).CheckState = CheckState.Checked Then
            monStartHour.Enabled = False
            MonStartMin.Enabled = False
            MonEndHour.Enabled = False
            MonEndMin.Enabled = False
        Else
            monStartHour.Enabled = True
            MonStartMin.Enabled = True
            MonEndHour.Enabled = True
            MonEndMin.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies Monday's enable and disable rule to Tuesday's four combos.
    ''' </summary>
    Private Sub chkUnTues_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUnTues.CheckedChanged
        If CType(sender, CheckBox).CheckState = CheckState.Checked Then
            TuesStartHour.Enabled = False
            TuesStartMin.Enabled = False
            TuesEndHour.Enabled = False
            TuesEndMin.Enabled = False
        Else
            TuesStartHour.Enabled = True
            TuesStartMin.Enabled = True
            TuesEndHour.Enabled = True
            TuesEndMin.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies Monday's enable and disable rule to Wednesday's four combos.
    ''' </summary>
    Private Sub chkUnWed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUnWed.CheckedChanged
        If CType(sender, CheckBox).CheckState = CheckState.Checked Then
            WedStartHour.Enabled = False
            WedStartMin.Enabled = False
            WedEndHour.Enabled = False
            WedEndMin.Enabled = False
        Else
            WedStartHour.Enabled = True
            WedStartMin.Enabled = True
            WedEndHour.Enabled = True
            WedEndMin.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies Monday's enable and disable rule to Thursday's four combos.
    ''' </summary>
    Private Sub chkUnThur_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUnThur.CheckedChanged
        If CType(sender, CheckBox).CheckState = CheckState.Checked Then
            ThurStartHour.Enabled = False
            ThurStartMin.Enabled = False
            ThurEndHour.Enabled = False
            ThurEndMin.Enabled = False
        Else
            ThurStartHour.Enabled = True
            ThurStartMin.Enabled = True
            ThurEndHour.Enabled = True
            ThurEndMin.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies Monday's enable and disable rule to Friday's four combos.
    ''' </summary>
    Private Sub chkUnFri_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUnFri.CheckedChanged
        If CType(sender, CheckBox).CheckState = CheckState.Checked Then
            FriStartHour.Enabled = False
            FriStartMin.Enabled = False
            FriEndHour.Enabled = False
            FriEndMin.Enabled = False
        Else
            FriStartHour.Enabled = True
            FriStartMin.Enabled = True
            FriEndHour.Enabled = True
            FriEndMin.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies Monday's enable and disable rule to Saturday's four combos.
    ''' </summary>
    Private Sub chkUnSat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUnSat.CheckedChanged
        If CType(sender, CheckBox).CheckState = CheckState.Checked Then
            SatStartHour.Enabled = False
            SatStartMin.Enabled = False
            SatEndHour.Enabled = False
            SatEndMin.Enabled = False
        Else
            SatStartHour.Enabled = True
            SatStartMin.Enabled = True
            SatEndHour.Enabled = True
            SatEndMin.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies Monday's enable and disable rule to Sunday's four combos.
    ''' </summary>
    Private Sub chkUnSun_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUnSun.CheckedChanged
        If CType(sender, CheckBox).CheckState = CheckState.Checked Then
            SunStartHour.Enabled = False
            SunStartMin.Enabled = False
            SunEndHour.Enabled = False
            SunEndMin.Enabled = False
        Else
            SunStartHour.Enabled = True
            SunStartMin.Enabled = True
            SunEndHour.Enabled = True
            SunEndMin.Enabled = True
        End If
    End Sub
End Class
