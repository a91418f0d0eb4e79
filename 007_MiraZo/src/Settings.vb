' Copies one terminal's configuration between the local My.Settings store and a per-terminal
' key/value store reached through MELRATRA.Query. UploadSettings writes each local setting under a
' fixed text key for the given terminal ID, and DownloadSettings reads the same keys back into
' My.Settings. The two methods must stay in step: every key uploaded is expected to be downloaded
' under the same spelling, through the accessor that matches the setting's type
' (DownloadSettingNum, DownloadSettingString or DownloadSettingBoolean). Neither method keeps
' state between calls; each builds its own Query and works straight on My.Settings. Only
' DownloadSettings calls Save, so an upload sends whatever values are in memory, saved or not.
Imports MELRATRA

''' <summary>
''' Holds only Shared methods and no fields, so there is nothing to construct or initialise before
''' calling it. The two methods are mirror images, and adding a setting means adding one line to
''' each with an identical key string.
''' </summary>
Public Class Settings

    ''' <summary>
    ''' Pushes every local setting for one terminal, one UpdateSetting call per key, in a fixed
    ''' order: 37 general keys first, then 80 printer-routing keys (10 printers times 8 order
    ''' types). Nothing here is wrapped in a Try block. If any call throws, the keys sent before it
    ''' stay written and the ones after it are skipped, which leaves the remote copy a mix of old
    ''' and new values. The terminalID is passed through unchanged on every call, so the same number
    ''' must be used later for DownloadSettings to find these rows.
    ''' </summary>
    Public Shared Sub UploadSettings(ByVal terminalID As Integer)

        ' A fresh Query is built for this one upload, and all 117 writes go through it. The
        ' connection string comes from MELRATRA.Security rather than from My.Settings, so the
        ' remote store can be reached before any local setting has been downloaded.
        Dim q As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))

        ' The remote key is num_printers while the local property is numPrinters. The key string,
        ' not the property name, is what DownloadSettings must repeat.
        q.UpdateSetting(terminalID, "num_printers", My.Settings.numPrinters)
        ' station_printer is a text value, and it comes back through DownloadSettingString. The
        ' station_* keys that follow are Booleans and come back through DownloadSettingBoolean.
        ' Changing a setting's type in My.Settings also means changing the accessor used for it in
        ' DownloadSettings.
        q.UpdateSetting(terminalID, "station_printer", My.Settings.station_printer)
        q.UpdateSetting(terminalID, "station_delivery", My.Settings.station_delivery)
        q.UpdateSetting(terminalID, "station_takeout", My.Settings.station_takeout)
        q.UpdateSetting(terminalID, "station_dinein", My.Settings.station_dinein)
        q.UpdateSetting(terminalID, "station_tables", My.Settings.station_tables)
        q.UpdateSetting(terminalID, "station_bartab", My.Settings.station_bartab)
        q.UpdateSetting(terminalID, "station_forhere", My.Settings.station_forhere)
        q.UpdateSetting(terminalID, "station_togo", My.Settings.station_togo)
        ' has_till, always_till and dual_till are separate Boolean keys. Each is stored and
        ' restored on its own, with no check here that their values fit together.
        q.UpdateSetting(terminalID, "has_till", My.Settings.has_till)
        ' time_out is sent as it stands. On download it passes through CInt, so only whole numbers
        ' survive a round trip unchanged.
        q.UpdateSetting(terminalID, "time_out", My.Settings.time_out)
        q.UpdateSetting(terminalID, "kitchen_selection", My.Settings.kitchen_selection)
        q.UpdateSetting(terminalID, "onscreen_keyboard", My.Settings.onscreen_keyboard)
        ' drawer1 and drawer2 travel as strings in both directions.
        q.UpdateSetting(terminalID, "drawer1", My.Settings.drawer1)
        q.UpdateSetting(terminalID, "drawer2", My.Settings.drawer2)
        q.UpdateSetting(terminalID, "remove_override", My.Settings.remove_override)
        ' first_cat and first_section are numeric keys. Like time_out and
        ' external_display_monitor, they are narrowed with CInt when read back.
        q.UpdateSetting(terminalID, "first_cat", My.Settings.first_cat)
        q.UpdateSetting(terminalID, "first_section", My.Settings.first_section)
        q.UpdateSetting(terminalID, "always_till", My.Settings.always_till)
        q.UpdateSetting(terminalID, "dual_till", My.Settings.dual_till)
        q.UpdateSetting(terminalID, "run_pccharge", My.Settings.run_pccharge)
        q.UpdateSetting(terminalID, "start_order", My.Settings.start_order)
        q.UpdateSetting(terminalID, "sign_off_after_order", My.Settings.sign_off_after_order)
        q.UpdateSetting(terminalID, "pole_display", My.Settings.pole_display)
        ' The three pole display text keys are sent as strings. Empty values are passed on without
        ' any check here.
        q.UpdateSetting(terminalID, "pole_display_name", My.Settings.pole_display_name)
        q.UpdateSetting(terminalID, "pole_display_line1", My.Settings.pole_display_line1)
        q.UpdateSetting(terminalID, "pole_display_line2", My.Settings.pole_display_line2)
        q.UpdateSetting(terminalID, "pole_display_blink", My.Settings.pole_display_blink)
        ' external_display is a Boolean, while external_display_monitor is numeric and converted
        ' with CInt on download.
        q.UpdateSetting(terminalID, "external_display", My.Settings.external_display)
        q.UpdateSetting(terminalID, "external_display_monitor", My.Settings.external_display_monitor)
        q.UpdateSetting(terminalID, "tip_line_always", My.Settings.tip_line_always)
        q.UpdateSetting(terminalID, "kds", My.Settings.kds)
        q.UpdateSetting(terminalID, "scale", My.Settings.scale)
        ' Here too the key spelling differs from the property: scale_name on the remote side,
        ' scaleName locally. The download line uses scale_name, so the pair matches.
        q.UpdateSetting(terminalID, "scale_name", My.Settings.scaleName)
        q.UpdateSetting(terminalID, "dual_drive_thru", My.Settings.dual_drive_thru)
        q.UpdateSetting(terminalID, "dual_drive_thru_separate", My.Settings.dual_drive_thru_separate)
        ' tabs_only_terminal is the last general key. The printer block follows.
        q.UpdateSetting(terminalID, "tabs_only_terminal", My.Settings.tabs_only_terminal)

        ' Printer keys follow the pattern printer{n}_{type}, with n from 1 to 10. The type runs
        ' through the same eight suffixes in the same order each time: dinein, takeout, delivery,
        ' table, bar, forhere, togo, drivethru. For example, printer3_bar pairs with
        ' My.Settings.printer3_bar. Each value is a string on both sides.
        q.UpdateSetting(terminalID, "printer1_dinein", My.Settings.printer1_dinein)
        q.UpdateSetting(terminalID, "printer1_takeout", My.Settings.printer1_takeout)
        q.UpdateSetting(terminalID, "printer1_delivery", My.Settings.printer1_delivery)
        q.UpdateSetting(terminalID, "printer1_table", My.Settings.printer1_table)
        q.UpdateSetting(terminalID, "printer1_bar", My.Settings.printer1_bar)
        q.UpdateSetting(terminalID, "printer1_forhere", My.Settings.printer1_forhere)
        q.UpdateSetting(terminalID, "printer1_togo", My.Settings.printer1_togo)
        q.UpdateSetting(terminalID, "printer1_drivethru", My.Settings.printer1_drivethru)
        ' The printer 2 block repeats the printer 1 suffixes exactly. A suffix added for one
        ' printer has to be added to all ten blocks, here and in DownloadSettings.
        q.UpdateSetting(terminalID, "printer2_dinein", My.Settings.printer2_dinein)
        q.UpdateSetting(terminalID, "printer2_takeout", My.Settings.printer2_takeout)
        q.UpdateSetting(terminalID, "printer2_delivery", My.Settings.printer2_delivery)
        q.UpdateSetting(terminalID, "printer2_table", My.Settings.printer2_table)
        q.UpdateSetting(terminalID, "printer2_bar", My.Settings.printer2_bar)
        q.UpdateSetting(terminalID, "printer2_forhere", My.Settings.printer2_forhere)
        q.UpdateSetting(terminalID, "printer2_togo", My.Settings.printer2_togo)
        q.UpdateSetting(terminalID, "printer2_drivethru", My.Settings.printer2_drivethru)
        q.UpdateSetting(terminalID, "printer3_dinein", My.Settings.printer3_dinein)
        q.UpdateSetting(terminalID, "printer3_takeout", My.Settings.printer3_takeout)
        q.UpdateSetting(terminalID, "printer3_delivery", My.Settings.printer3_delivery)
        q.UpdateSetting(terminalID, "printer3_table", My.Settings.printer3_table)
        q.UpdateSetting(terminalID, "printer3_bar", My.Settings.printer3_bar)
        q.UpdateSetting(terminalID, "printer3_forhere", My.Settings.printer3_forhere)
        q.UpdateSetting(terminalID, "printer3_togo", My.Settings.printer3_togo)
        q.UpdateSetting(terminalID, "printer3_drivethru", My.Settings.printer3_drivethru)
        q.UpdateSetting(terminalID, "printer4_dinein", My.Settings.printer4_dinein)
        q.UpdateSetting(terminalID, "printer4_takeout", My.Settings.printer4_takeout)
        q.UpdateSetting(terminalID, "printer4_delivery", My.Settings.printer4_delivery)
        q.UpdateSetting(terminalID, "printer4_table", My.Settings.printer4_table)
        q.UpdateSetting(terminalID, "printer4_bar", My.Settings.printer4_bar)
        q.UpdateSetting(terminalID, "printer4_forhere", My.Settings.printer4_forhere)
        q.UpdateSetting(terminalID, "printer4_togo", My.Settings.printer4_togo)
        q.UpdateSetting(terminalID, "printer4_drivethru", My.Settings.printer4_drivethru)
        q.UpdateSetting(terminalID, "printer5_dinein", My.Settings.printer5_dinein)
        q.UpdateSetting(terminalID, "printer5_takeout", My.Settings.printer5_takeout)
        q.UpdateSetting(terminalID, "printer5_delivery", My.Settings.printer5_delivery)
        q.UpdateSetting(terminalID, "printer5_table", My.Settings.printer5_table)
        q.UpdateSetting(terminalID, "printer5_bar", My.Settings.printer5_bar)
        q.UpdateSetting(terminalID, "printer5_forhere", My.Settings.printer5_forhere)
        q.UpdateSetting(terminalID, "printer5_togo", My.Settings.printer5_togo)
        q.UpdateSetting(terminalID, "printer5_drivethru", My.Settings.printer5_drivethru)
        q.UpdateSetting(terminalID, "printer6_dinein", My.Settings.printer6_dinein)
        q.UpdateSetting(terminalID, "printer6_takeout", My.Settings.printer6_takeout)
        q.UpdateSetting(terminalID, "printer6_delivery", My.Settings.printer6_delivery)
        q.UpdateSetting(terminalID, "printer6_table", My.Settings.printer6_table)
        q.UpdateSetting(terminalID, "printer6_bar", My.Settings.printer6_bar)
        q.UpdateSetting(terminalID, "printer6_forhere", My.Settings.printer6_forhere)
        q.UpdateSetting(terminalID, "printer6_togo", My.Settings.printer6_togo)
        q.UpdateSetting(terminalID, "printer6_drivethru", My.Settings.printer6_drivethru)


        ' All ten printer blocks are uploaded whatever numPrinters holds. With numPrinters at 2,
        ' the keys for printers 3 to 10 are still written, carrying whatever values those local
        ' settings have.
        q.UpdateSetting(terminalID, "printer7_dinein", My.Settings.printer7_dinein)
        q.UpdateSetting(terminalID, "printer7_takeout", My.Settings.printer7_takeout)
        q.UpdateSetting(terminalID, "printer7_delivery", My.Settings.printer7_delivery)
        q.UpdateSetting(terminalID, "printer7_table", My.Settings.printer7_table)
        q.UpdateSetting(terminalID, "printer7_bar", My.Settings.printer7_bar)
        q.UpdateSetting(terminalID, "printer7_forhere", My.Settings.printer7_forhere)
        q.UpdateSetting(terminalID, "printer7_togo", My.Settings.printer7_togo)
        q.UpdateSetting(terminalID, "printer7_drivethru", My.Settings.printer7_drivethru)

        q.UpdateSetting(terminalID, "printer8_dinein", My.Settings.printer8_dinein)
        q.UpdateSetting(terminalID, "printer8_takeout", My.Settings.printer8_takeout)
        q.UpdateSetting(terminalID, "printer8_delivery", My.Settings.printer8_delivery)
        q.UpdateSetting(terminalID, "printer8_table", My.Settings.printer8_table)
        q.UpdateSetting(terminalID, "printer8_bar", My.Settings.printer8_bar)
        q.UpdateSetting(terminalID, "printer8_forhere", My.Settings.printer8_forhere)
        q.UpdateSetting(terminalID, "printer8_togo", My.Settings.printer8_togo)
        q.UpdateSetting(terminalID, "printer8_drivethru", My.Settings.printer8_drivethru)

        q.UpdateSetting(terminalID, "printer9_dinein", My.Settings.printer9_dinein)
        q.UpdateSetting(terminalID, "printer9_takeout", My.Settings.printer9_takeout)
        q.UpdateSetting(terminalID, "printer9_delivery", My.Settings.printer9_delivery)
        q.UpdateSetting(terminalID, "printer9_table", My.Settings.printer9_table)
        q.UpdateSetting(terminalID, "printer9_bar", My.Settings.printer9_bar)
        q.UpdateSetting(terminalID, "printer9_forhere", My.Settings.printer9_forhere)
        q.UpdateSetting(terminalID, "printer9_togo", My.Settings.printer9_togo)
        q.UpdateSetting(terminalID, "printer9_drivethru", My.Settings.printer9_drivethru)

        ' The printer 10 keys use a two-digit number, as in printer10_dinein. Code that builds
        ' these names by string concatenation would produce the same text.
        q.UpdateSetting(terminalID, "printer10_dinein", My.Settings.printer10_dinein)
        q.UpdateSetting(terminalID, "printer10_takeout", My.Settings.printer10_takeout)
        q.UpdateSetting(terminalID, "printer10_delivery", My.Settings.printer10_delivery)
        q.UpdateSetting(terminalID, "printer10_table", My.Settings.printer10_table)
        q.UpdateSetting(terminalID, "printer10_bar", My.Settings.printer10_bar)
        q.UpdateSetting(terminalID, "printer10_forhere", My.Settings.printer10_forhere)
        q.UpdateSetting(terminalID, "printer10_togo", My.Settings.printer10_togo)
        ' The upload ends without any local save, because it only reads My.Settings.
        q.UpdateSetting(terminalID, "printer10_drivethru", My.Settings.printer10_drivethru)

    End Sub

    ''' <summary>
    ''' Overwrites the local settings with the values stored for terminalID, then saves them. The
    ''' read order mirrors UploadSettings, so the two methods can be checked line against line.
    ''' Every key is read through one Query, and each result is assigned straight to the matching
    ''' property.
    ''' </summary>
    Public Shared Sub DownloadSettings(ByVal terminalID As Integer)

        ' A new Query is built from the same Security connection string that UploadSettings uses.
        ' An upload and a download for the same terminalID therefore address the same store.
        Dim q As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
        ' numPrinters takes the DownloadSettingNum result without an explicit CInt, unlike
        ' time_out and first_cat. Any conversion here is left to the language's implicit rules for
        ' the property's type.
        My.Settings.numPrinters = q.DownloadSettingNum(terminalID, "num_printers")
        ' Text keys use DownloadSettingString. Pairing a key with the wrong accessor would assign
        ' a value of the wrong type to the property.
        My.Settings.station_printer = q.DownloadSettingString(terminalID, "station_printer")
        ' Boolean keys use DownloadSettingBoolean, and the result is assigned with no conversion.
        My.Settings.station_delivery = q.DownloadSettingBoolean(terminalID, "station_delivery")
        My.Settings.station_takeout = q.DownloadSettingBoolean(terminalID, "station_takeout")
        My.Settings.station_dinein = q.DownloadSettingBoolean(terminalID, "station_dinein")
        My.Settings.station_tables = q.DownloadSettingBoolean(terminalID, "station_tables")
        My.Settings.station_bartab = q.DownloadSettingBoolean(terminalID, "station_bartab")
        My.Settings.station_forhere = q.DownloadSettingBoolean(terminalID, "station_forhere")
        My.Settings.station_togo = q.DownloadSettingBoolean(terminalID, "station_togo")
        My.Settings.has_till = q.DownloadSettingBoolean(terminalID, "has_till")
        ' CInt rounds to the nearest whole number, with halves going to the even neighbour. If the
        ' number read has a fraction, 2.5 becomes 2 and 3.5 becomes 4. A value outside the Integer
        ' range raises OverflowException, which stops the download before Save is reached.
        My.Settings.time_out = CInt(q.DownloadSettingNum(terminalID, "time_out"))
        My.Settings.kitchen_selection = q.DownloadSettingString(terminalID, "kitchen_selection")
        My.Settings.onscreen_keyboard = q.DownloadSettingBoolean(terminalID, "onscreen_keyboard")
        ' The two drawer strings are restored exactly as they were stored, under keys drawer1 and
        ' drawer2.
        My.Settings.drawer1 = q.DownloadSettingString(terminalID, "drawer1")
        My.Settings.drawer2 = q.DownloadSettingString(terminalID, "drawer2")
        My.Settings.remove_override = q.DownloadSettingBoolean(terminalID, "remove_override")
        ' first_cat and first_section each go through CInt, so the rounding and overflow rules
        ' above apply to them too.
        My.Settings.first_cat = CInt(q.DownloadSettingNum(terminalID, "first_cat"))
        My.Settings.first_section = CInt(q.DownloadSettingNum(terminalID, "first_section"))
        My.Settings.always_till = q.DownloadSettingBoolean(terminalID, "always_till")
        My.Settings.dual_till = q.DownloadSettingBoolean(terminalID, "dual_till")
        My.Settings.run_pccharge = q.DownloadSettingBoolean(terminalID, "run_pccharge")
        My.Settings.start_order = q.DownloadSettingString(terminalID, "start_order")
        My.Settings.sign_off_after_order = q.DownloadSettingBoolean(terminalID, "sign_off_after_order")
        My.Settings.pole_display = q.DownloadSettingBoolean(terminalID, "pole_display")
        My.Settings.pole_display_name = q.DownloadSettingString(terminalID, "pole_display_name")
        My.Settings.pole_display_line1 = q.DownloadSettingString(terminalID, "pole_display_line1")
        My.Settings.pole_display_line2 = q.DownloadSettingString(terminalID, "pole_display_line2")
        My.Settings.pole_display_blink = q.DownloadSettingBoolean(terminalID, "pole_display_blink")
        My.Settings.external_display = q.DownloadSettingBoolean(terminalID, "external_display")
        ' external_display_monitor is narrowed with CInt before assignment, like time_out.
        My.Settings.external_display_monitor = CInt(q.DownloadSettingNum(terminalID, "external_display_monitor"))
        My.Settings.tip_line_always = q.DownloadSettingBoolean(terminalID, "tip_line_always")
        My.Settings.kds = q.DownloadSettingBoolean(terminalID, "kds")
        My.Settings.scale = q.DownloadSettingBoolean(terminalID, "scale")
        ' This line reads the key scale_name into scaleName, matching the spelling UploadSettings
        ' used.
        My.Settings.scaleName = q.DownloadSettingString(terminalID, "scale_name")
        My.Settings.dual_drive_thru = q.DownloadSettingBoolean(terminalID, "dual_drive_thru")
        My.Settings.dual_drive_thru_separate = q.DownloadSettingBoolean(terminalID, "dual_drive_thru_separate")
        My.Settings.tabs_only_terminal = q.DownloadSettingBoolean(terminalID, "tabs_only_terminal")

        ' The printer block is read in the same printer-then-suffix order it was written. Each
        ' result is a string assigned straight to the matching printer{n}_{type} property.
        My.Settings.printer1_dinein = q.DownloadSettingString(terminalID, "printer1_dinein")
        My.Settings.printer1_takeout = q.DownloadSettingString(terminalID, "printer1_takeout")
        My.Settings.printer1_delivery = q.DownloadSettingString(terminalID, "printer1_delivery")
        My.Settings.printer1_table = q.DownloadSettingString(terminalID, "printer1_table")
        My.Settings.printer1_bar = q.DownloadSettingString(terminalID, "printer1_bar")
        My.Settings.printer1_forhere = q.DownloadSettingString(terminalID, "printer1_forhere")
        My.Settings.printer1_togo = q.DownloadSettingString(terminalID, "printer1_togo")
        My.Settings.printer1_drivethru = q.DownloadSettingString(terminalID, "printer1_drivethru")
        My.Settings.printer2_dinein = q.DownloadSettingString(terminalID, "printer2_dinein")
        My.Settings.printer2_takeout = q.DownloadSettingString(terminalID, "printer2_takeout")
        My.Settings.printer2_delivery = q.DownloadSettingString(terminalID, "printer2_delivery")
        My.Settings.printer2_table = q.DownloadSettingString(terminalID, "printer2_table")
        My.Settings.printer2_bar = q.DownloadSettingString(terminalID, "printer2_bar")
        My.Settings.printer2_forhere = q.DownloadSettingString(terminalID, "printer2_forhere")
        My.Settings.printer2_togo = q.DownloadSettingString(terminalID, "printer2_togo")
        My.Settings.printer2_drivethru = q.DownloadSettingString(terminalID, "printer2_drivethru")
        My.Settings.printer3_dinein = q.DownloadSettingString(terminalID, "printer3_dinein")
        My.Settings.printer3_takeout = q.DownloadSettingString(terminalID, "printer3_takeout")
        My.Settings.printer3_delivery = q.DownloadSettingString(terminalID, "printer3_delivery")
        My.Settings.printer3_table = q.DownloadSettingString(terminalID, "printer3_table")
        My.Settings.printer3_bar = q.DownloadSettingString(terminalID, "printer3_bar")
        My.Settings.printer3_forhere = q.DownloadSettingString(terminalID, "printer3_forhere")
        My.Settings.printer3_togo = q.DownloadSettingString(terminalID, "printer3_togo")
        My.Settings.printer3_drivethru = q.DownloadSettingString(terminalID, "printer3_drivethru")
        My.Settings.printer4_dinein = q.DownloadSettingString(terminalID, "printer4_dinein")
        My.Settings.printer4_takeout = q.DownloadSettingString(terminalID, "printer4_takeout")
        My.Settings.printer4_delivery = q.DownloadSettingString(terminalID, "printer4_delivery")
        My.Settings.printer4_table = q.DownloadSettingString(terminalID, "printer4_table")
        My.Settings.printer4_bar = q.DownloadSettingString(terminalID, "printer4_bar")
        My.Settings.printer4_forhere = q.DownloadSettingString(terminalID, "printer4_forhere")
        My.Settings.printer4_togo = q.DownloadSettingString(terminalID, "printer4_togo")
        My.Settings.printer4_drivethru = q.DownloadSettingString(terminalID, "printer4_drivethru")
        My.Settings.printer5_dinein = q.DownloadSettingString(terminalID, "printer5_dinein")
        My.Settings.printer5_takeout = q.DownloadSettingString(terminalID, "printer5_takeout")
        My.Settings.printer5_delivery = q.DownloadSettingString(terminalID, "printer5_delivery")
        My.Settings.printer5_table = q.DownloadSettingString(terminalID, "printer5_table")
        My.Settings.printer5_bar = q.DownloadSettingString(terminalID, "printer5_bar")
        My.Settings.printer5_forhere = q.DownloadSettingString(terminalID, "printer5_forhere")
        My.Settings.printer5_togo = q.DownloadSettingString(terminalID, "printer5_togo")
        My.Settings.printer5_drivethru = q.DownloadSettingString(terminalID, "printer5_drivethru")
        My.Settings.printer6_dinein = q.DownloadSettingString(terminalID, "printer6_dinein")
        My.Settings.printer6_takeout = q.DownloadSettingString(terminalID, "printer6_takeout")
        My.Settings.printer6_delivery = q.DownloadSettingString(terminalID, "printer6_delivery")
        My.Settings.printer6_table = q.DownloadSettingString(terminalID, "printer6_table")
        My.Settings.printer6_bar = q.DownloadSettingString(terminalID, "printer6_bar")
        My.Settings.printer6_forhere = q.DownloadSettingString(terminalID, "printer6_forhere")
        My.Settings.printer6_togo = q.DownloadSettingString(terminalID, "printer6_togo")
        My.Settings.printer6_drivethru = q.DownloadSettingString(terminalID, "printer6_drivethru")

        ' Printers 7 to 10 are read whatever value numPrinters has just received. All 80 routing
        ' properties are overwritten on every download.
        My.Settings.printer7_dinein = q.DownloadSettingString(terminalID, "printer7_dinein")
        My.Settings.printer7_takeout = q.DownloadSettingString(terminalID, "printer7_takeout")
        My.Settings.printer7_delivery = q.DownloadSettingString(terminalID, "printer7_delivery")
        My.Settings.printer7_table = q.DownloadSettingString(terminalID, "printer7_table")
        My.Settings.printer7_bar = q.DownloadSettingString(terminalID, "printer7_bar")
        My.Settings.printer7_forhere = q.DownloadSettingString(terminalID, "printer7_forhere")
        My.Settings.printer7_togo = q.DownloadSettingString(terminalID, "printer7_togo")
        My.Settings.printer7_drivethru = q.DownloadSettingString(terminalID, "printer7_drivethru")


        My.Settings.printer8_dinein = q.DownloadSettingString(terminalID, "printer8_dinein")
        My.Settings.printer8_takeout = q.DownloadSettingString(terminalID, "printer8_takeout")
        My.Settings.printer8_delivery = q.DownloadSettingString(terminalID, "printer8_delivery")
        My.Settings.printer8_table = q.DownloadSettingString(terminalID, "printer8_table")
        My.Settings.printer8_bar = q.DownloadSettingString(terminalID, "printer8_bar")
        My.Settings.printer8_forhere = q.DownloadSettingString(terminalID, "printer8_forhere")
        My.Settings.printer8_togo = q.DownloadSettingString(terminalID, "printer8_togo")
        My.Settings.printer8_drivethru = q.DownloadSettingString(terminalID, "printer8_drivethru")


        My.Settings.printer9_dinein = q.DownloadSettingString(terminalID, "printer9_dinein")
        My.Settings.printer9_takeout = q.DownloadSettingString(terminalID, "printer9_takeout")
        My.Settings.printer9_delivery = q.DownloadSettingString(terminalID, "printer9_delivery")
        My.Settings.printer9_table = q.DownloadSettingString(terminalID, "printer9_table")
        My.Settings.printer9_bar = q.DownloadSettingString(terminalID, "printer9_bar")
        My.Settings.printer9_forhere = q.DownloadSettingString(terminalID, "printer9_forhere")
        My.Settings.printer9_togo = q.DownloadSettingString(terminalID, "printer9_togo")
        My.Settings.printer9_drivethru = q.DownloadSettingString(terminalID, "printer9_drivethru")

        My.Settings.printer10_dinein = q.DownloadSettingString(terminalID, "printer10_dinein")
        My.Settings.printer10_takeout = q.DownloadSettingString(terminalID, "printer10_takeout")
        My.Settings.printer10_delivery = q.DownloadSettingString(terminalID, "printer10_delivery")
        My.Settings.printer10_table = q.DownloadSettingString(terminalID, "printer10_table")
        My.Settings.printer10_bar = q.DownloadSettingString(terminalID, "printer10_bar")
        My.Settings.printer10_forhere = q.DownloadSettingString(terminalID, "printer10_forhere")
        My.Settings.printer10_togo = q.DownloadSettingString(terminalID, "printer10_togo")
        ' printer10_drivethru is the last key read. Up to this point every change lives only in
        ' the in-memory My.Settings object.
        My.Settings.printer10_drivethru = q.DownloadSettingString(terminalID, "printer10_drivethru")

        ' Save persists the downloaded values so they outlast the session. If any earlier read
        ' throws, this line is never reached. The in-memory properties read so far then hold new
        ' values while the saved file keeps the old ones.
        My.Settings.Save()

    End Sub


End Class
