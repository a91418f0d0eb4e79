' Runs the start-up splash. It makes sure the local images folder exists, checks the current
' user's registry for a connection and a terminal name, then brings the SQL Server schema up to
' date on a BackgroundWorker before it loads this terminal's settings and opens the login form.
' Control passes Load → bgwUpdateDatabase (DoWork runs UpdateDatabase, ProgressChanged relabels
' the screen) → RunWorkerCompleted → tmrLoad1 → tmrLoad4 → LoadConfig. Each link starts the next
' only when the one before it has not stopped the program. The version string read in Load is
' shared with the worker, which writes it into settings_pos.db_version after each schema change it
' applies. The terminal name is copied between My.Settings and the registry so that both hold the
' same value before LoadConfig looks it up in settings_terminals.
Imports System.Data.SqlClient
Imports System.IO
Imports MELRATRA

Public Class frmSplash

    ''' <summary>
    ''' Set in LoadConfig to the default frmLogin instance, which gets a back reference to this
    ''' splash before it is shown.
    ''' </summary>
    Private formLogin As frmLogin
    ''' <summary>
    ''' Version text read in Load. It becomes the label text and, on the worker thread, the value of
    ''' every db_version stamp. It is assigned before RunWorkerAsync, so the worker always sees the
    ''' loaded value.
    ''' </summary>
    Private version As String

    ''' <summary>
    ''' Runs once when the splash loads. It stops the program when the connection or the terminal is
    ''' missing. Otherwise it starts the database worker and returns at once, so the splash can
    ''' paint while the schema is checked.
    ''' </summary>
    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The path is relative to the process's current directory, not to the executable's folder.
        ' CreateDirectory also creates a missing parent images folder, so one call covers both
        ' levels.
        If System.IO.Directory.Exists(Environment.CurrentDirectory & "\images\display") = False Then
            System.IO.Directory.CreateDirectory(Environment.CurrentDirectory & "\images\display")
        End If

        ' The reader supplies only the version; the connection and terminal checks below open the
        ' registry directly.
        Dim regReader As New RegistryReader

        version = regReader.ReadValue("version")
        lblVersion.Text = "v" & version

        Dim reg As Microsoft.Win32.RegistryKey
        ' Opened writable because MELRATRA may have to be created under it, and terminal may be
        ' written into it below.
        reg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE", True)
        Try
            'Open a subkey. If it does not exist, then create it.
            Dim regMELRATRA As Microsoft.Win32.RegistryKey = reg.OpenSubKey("MELRATRA", True)
            ' OpenSubKey returns Nothing when the key is absent, as on a first run for this
            ' Windows user.
            If IsNothing(regMELRATRA) Then
                regMELRATRA = reg.CreateSubKey("MELRATRA")
            End If

            'Check CONNECTION settings
            If regMELRATRA.ValueCount = 0 Or regMELRATRA.GetValue("server") = "" Then
                ' An MELRATRA key with no values, or with a blank server value, counts as no
                ' connection configured.
                MessageBox.Show("CONNECTION NOT SET!")
                ' Application.Exit only asks the message loops to end and then returns, so Exit
                ' Sub is still needed to keep the worker from being started below.
                Application.Exit()
                Exit Sub

            ElseIf My.Settings.terminal <> "" And regMELRATRA.GetValue("terminal") = "" Then
                ' Settings hold a terminal but the registry does not, so the registry is seeded
                ' from settings. A missing registry value compares equal to an empty string here,
                ' so an absent value and a blank one are treated alike.
                regMELRATRA.SetValue("terminal", My.Settings.terminal)

            ElseIf regMELRATRA.GetValue("terminal") <> "" Then
                ' Reached whenever the registry holds a terminal, even when settings already hold
                ' a different one, so the registry wins. For example, settings 'BAR' and registry
                ' 'KITCHEN' leave both as 'KITCHEN'. Save persists it for the next start.
                My.Settings.terminal = regMELRATRA.GetValue("terminal")
                My.Settings.Save()

            ElseIf My.Settings.terminal <> "" And regMELRATRA.GetValue("terminal") <> "" Then
                'OK!
            Else
                ' Only the case where both values are blank gets here; the program stops before
                ' any database work.
                MessageBox.Show("TERMINAL NOT SET!")
                Application.Exit()
                Exit Sub
            End If

            'Close reg & regMELRATRA
            reg.Close()
            regMELRATRA.Close()

        Catch ex As System.Exception
            ' A registry failure is only logged. Load then carries on and starts the database
            ' worker with whatever terminal value settings already held.
            Call ErrorLog.AppEventLog(ex, "")
        End Try

        ' UpdateDatabase runs on a thread-pool thread through DoWork. ProgressChanged and
        ' RunWorkerCompleted are raised back on the UI thread, where the labels and timers can be
        ' touched.
        Me.bgwUpdateDatabase.RunWorkerAsync()

        ' Set after the worker starts. If any step reports progress, ProgressChanged replaces this
        ' text with the updating message.
        lblLoading.Text = "Checking database..."

    End Sub

    ''' <summary>
    ''' Applies an ordered list of schema steps. Most steps probe first and change the schema only
    ''' when the probe shows the change is missing, so on an up-to-date database each of them costs
    ''' one probe and nothing else. Each step has its own Try, so a failed step is logged and the
    ''' next one still runs. The recolor block runs without a probe, and CheckPriceLevels is called
    ''' outside any Try.
    ''' </summary>
    Private Sub UpdateDatabase()

        Dim sqlText As String
        Dim conn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim Value As Object
        ' The helper is built from the same connection string, not from the open probe connection,
        ' and each step creates a new one for its statements.
        Dim Query As Query
        Dim SQL As String

        'db_version
        sqlText = "SELECT COL_LENGTH('settings_pos','db_version')"
        ' COL_LENGTH returns NULL when the column or its table does not exist, and ExecuteScalar
        ' hands that back as DBNull. Any non-null length, such as 4 for an int or -1 for
        ' varchar(MAX), means the column is present, and the step is skipped.
        Try
            ' A new connection for each step means a failure in one step leaves nothing half-open
            ' for the next.
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                ' Reports before changing anything so the splash shows the updating text; the
                ' percentage value is never read.
                bgwUpdateDatabase.ReportProgress(1)

                ' This column comes first because every later step stamps db_version, and those
                ' stamps would fail on a database without it. A NOT NULL column added with a
                ' default fills existing rows with that default, here an empty string.
                SQL = "ALTER TABLE [settings_pos] ADD [db_version] VARCHAR(MAX) NOT NULL DEFAULT('')"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                ' Doubling single quotes keeps a version containing an apostrophe a valid literal.
                ' The UPDATE has no WHERE, so every settings_pos row gets the stamp.
                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            ' Closed here on success; the Dispose in Finally also covers the path where the probe
            ' or a change threw.
            conn.Close()

        Catch ex As Exception
            ' The logged text is the probe held in sqlText, not the ALTER or UPDATE that may have
            ' failed, so the log identifies the step rather than the exact statement.
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'printer3
        sqlText = "SELECT COL_LENGTH('menu_items','printer3')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                ' Existing menu items get 0 in the new column, because the NOT NULL default is
                ' applied to every row already present.
                SQL = "ALTER TABLE [menu_items] ADD [printer3] int NOT NULL DEFAULT(0)"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        sqlText = "SELECT COL_LENGTH('pending_order','printer3')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                ' pending_order gets the same printer3 column and default as menu_items, so both
                ' tables carry the value in the same shape.
                SQL = "ALTER TABLE [pending_order] ADD [printer3] int NOT NULL DEFAULT(0)"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'order_id
        sqlText = "SELECT COL_LENGTH('giftcards_trans','order_id')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                ' Unlike most steps, this default constraint is given an explicit name. The
                ' unnamed defaults elsewhere get names generated by SQL Server. The tab is only
                ' whitespace between ADD and the column name.
                SQL = "ALTER TABLE dbo.giftcards_trans ADD" & vbTab & "order_id bigint NOT NULL CONSTRAINT DF_giftcards_trans_order_id DEFAULT 0"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'taxable column
        sqlText = "SELECT DATA_TYPE FROM INFORMATION_SCHEMA.COLUMNS IC WHERE TABLE_NAME = 'menu_items' AND COLUMN_NAME = 'taxable'"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            ' DATA_TYPE is the column's base type name. When the column is missing, no row matches
            ' and ExecuteScalar returns Nothing. Nothing never equals 'char', so the conversion is
            ' skipped.
            Dim sqlTextValue As String = cmd.ExecuteScalar
            ' Only a char column is converted. After the conversion the type reads varchar, so
            ' this block does not run a second time.
            If sqlTextValue = "char" Then
                bgwUpdateDatabase.ReportProgress(1)

                ' Rows holding 'Y' become 1 before the type changes; other values in the column
                ' are left as they are.
                SQL = "UPDATE [menu_items] SET [taxable] = 1 WHERE [taxable] = 'Y'"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                ' The index and the default constraint that share this name both depend on the
                ' column, and SQL Server refuses ALTER COLUMN while either exists. So both are
                ' dropped first and recreated after the change, in reverse order.
                SQL = "DROP INDEX DF_menu_items_taxable ON menu_items"
                Query.NonQuery(SQL)

                SQL = "ALTER TABLE menu_items DROP CONSTRAINT DF_menu_items_taxable"
                Query.NonQuery(SQL)

                SQL = "ALTER TABLE [menu_items] ALTER COLUMN [taxable] varchar(2)"
                Query.NonQuery(SQL)

                ' The new default is the text '1', which matches the value written into the former
                ' 'Y' rows above.
                SQL = "ALTER TABLE [menu_items] ADD CONSTRAINT DF_menu_items_taxable DEFAULT '1' FOR taxable"
                Query.NonQuery(SQL)

                SQL = "CREATE INDEX DF_menu_items_taxable ON menu_items (taxable)"
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'credit_email
        sqlText = "SELECT COL_LENGTH('settings_pos','credit_email')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                ' A one-character flag; existing settings rows get 'N' when the column is added.
                SQL = "ALTER TABLE dbo.settings_pos ADD credit_email varchar(1) NOT NULL CONSTRAINT DF_settings_pos_credit_email DEFAULT 'N'"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'menu_menus.btn_width
        sqlText = "SELECT COL_LENGTH('menu_menus','btn_width')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                ' Button size columns default to 1, so existing menus get a value without a
                ' separate data step.
                SQL = "ALTER TABLE [menu_menus] ADD [btn_width] int NOT NULL DEFAULT(1)"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'menu_menus.btn_height
        sqlText = "SELECT COL_LENGTH('menu_menus','btn_height')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                SQL = "ALTER TABLE [menu_menus] ADD [btn_height] int NOT NULL DEFAULT(1)"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'menu_category.pos_image
        sqlText = "SELECT COL_LENGTH('menu_category','pos_image')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                ' Existing categories get 'N' in pos_image through the NOT NULL default.
                SQL = "ALTER TABLE [menu_category] ADD [pos_image] VARCHAR(1) NOT NULL DEFAULT('N')"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'menu_category_images
        sqlText = "SELECT object_id('menu_category_images')"
        ' object_id returns NULL when no object of that name exists, so the table script runs only
        ' on a database without the table.
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then 'insert
                bgwUpdateDatabase.ReportProgress(1)

                ' The CREATE script is the text of a control on this form, read here on the worker
                ' thread. Whatever that text holds is sent as one batch.
                SQL = txtMenuCategoryImages.Text
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'menu_items.pos_image
        sqlText = "SELECT COL_LENGTH('menu_items','pos_image')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                SQL = "ALTER TABLE [menu_items] ADD [pos_image] VARCHAR(1) NOT NULL DEFAULT('N')"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'menu_subitems_images
        sqlText = "SELECT object_id('menu_subitems_images')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then 'insert
                bgwUpdateDatabase.ReportProgress(1)

                SQL = txtSubitemImages.Text
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'update menu colors to r.73
        Try
            ' This block has no probe and runs on every start. Repeat runs change nothing more,
            ' because only rows still set to Brown are updated. sqlText holds the statement last
            ' tried, so a logged failure shows which table's update failed.
            Dim Query2 As New Query(Security.returnConnStr(""))

            sqlText = "UPDATE menu_category SET color = 'Gray' WHERE color = 'Brown'"
            Query2.NonQuery(sqlText)

            sqlText = "UPDATE menu_menus SET color = 'Gray' WHERE color = 'Brown'"
            Query2.NonQuery(sqlText)

            sqlText = "UPDATE menu_items SET color = 'Gray' WHERE color = 'Brown'"
            Query2.NonQuery(sqlText)

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        End Try


        'add colors
        sqlText = "SELECT COL_LENGTH('menu_items','color')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                ' This probe runs after the recolor block. If menu_items had no color column, its
                ' recolor update failed and was logged after the first two tables were already
                ' changed. The new column then starts at 'Blue' for every row.
                SQL = "ALTER TABLE [menu_items] ADD [color] VARCHAR(MAX) NOT NULL DEFAULT('Blue')"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'menu_items.btn_width
        sqlText = "SELECT COL_LENGTH('menu_items','btn_width')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                SQL = "ALTER TABLE [menu_items] ADD [btn_width] int NOT NULL DEFAULT(1)"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'menu_items.btn_height
        sqlText = "SELECT COL_LENGTH('menu_items','btn_height')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                SQL = "ALTER TABLE [menu_items] ADD [btn_height] int NOT NULL DEFAULT(1)"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'orders_id.random
        sqlText = "SELECT COL_LENGTH('orders_id','random')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                ' Existing orders_id rows get an empty string in random.
                SQL = "ALTER TABLE [orders_id] ADD [random] varchar(MAX) NOT NULL DEFAULT('')"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'settings_pos.random_order_id
        sqlText = "SELECT COL_LENGTH('settings_pos','random_order_id')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                ' A one-character flag defaulting to 'N' for existing settings rows.
                SQL = "ALTER TABLE [settings_pos] ADD [random_order_id] varchar(1) NOT NULL DEFAULT('N')"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'orders_tickets.grat_amt
        sqlText = "SELECT COL_LENGTH('orders_tickets','grat_amt')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                ' Existing tickets get 0 in grat_amt.
                SQL = "ALTER TABLE [orders_tickets] ADD [grat_amt] int NOT NULL DEFAULT(0)"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'settings_pos.open_grat
        sqlText = "SELECT COL_LENGTH('settings_pos','open_grat')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                ' Another 'N'-defaulting flag on settings_pos.
                SQL = "ALTER TABLE [settings_pos] ADD [open_grat] varchar(1) NOT NULL DEFAULT('N')"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'price levels
        CheckPriceLevels()


        'orders_credit_auth.cardholder_name
        sqlText = "SELECT COL_LENGTH('orders_credit_auth','cardholder_name')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                SQL = "ALTER TABLE [orders_credit_auth] ADD [cardholder_name] varchar(MAX) NOT NULL DEFAULT('')"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'orders_credit_auth.last4
        sqlText = "SELECT COL_LENGTH('orders_credit_auth','last4')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                SQL = "ALTER TABLE [orders_credit_auth] ADD [last4] varchar(MAX) NOT NULL DEFAULT('')"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'orders_credit_auth.datetime_authed
        sqlText = "SELECT COL_LENGTH('orders_credit_auth','datetime_authed')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                ' CURRENT_TIMESTAMP is evaluated when the column is added. Every existing
                ' authorization row therefore gets the time of this ALTER, not its real
                ' authorization time.
                SQL = "ALTER TABLE [orders_credit_auth] ADD [datetime_authed] datetime NOT NULL DEFAULT(CURRENT_TIMESTAMP)"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'menu_taxcodes.override
        sqlText = "SELECT COL_LENGTH('menu_taxcodes','override')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                ' Existing tax codes get 'N' in override.
                SQL = "ALTER TABLE [menu_taxcodes] ADD [override] varchar(1) NOT NULL DEFAULT('N')"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'menu_option2optionset
        sqlText = "SELECT object_id('menu_option2optionset')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then 'insert
                bgwUpdateDatabase.ReportProgress(1)

                ' As with the other script steps, only the table's existence decides whether the
                ' text-box script runs.
                SQL = txtOption2Optionset.Text
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'reportNames
        sqlText = "SELECT object_id('reportNames')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then 'insert
                bgwUpdateDatabase.ReportProgress(1)

                ' Only whether reportNames exists decides whether the script runs. Once that table
                ' exists, the script is never sent again, even if the rest of the script did not
                ' complete.
                SQL = txtReports.Text
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'orders_tickets.grat_all
        sqlText = "SELECT COL_LENGTH('orders_tickets','grat_all')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                ' grat_all and tax_exempt_all below are one-character flags on each ticket, and
                ' both start as 'N'.
                SQL = "ALTER TABLE [orders_tickets] ADD [grat_all] varchar(1) NOT NULL DEFAULT('N')"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'orders_tickets.tax_exempt_all
        sqlText = "SELECT COL_LENGTH('orders_tickets','tax_exempt_all')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                SQL = "ALTER TABLE [orders_tickets] ADD [tax_exempt_all] varchar(1) NOT NULL DEFAULT('N')"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'hourly_category_sales.eod_id
        sqlText = "SELECT COL_LENGTH('hourly_category_sales','eod_id')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                ' The hourly tables each get the same eod_id column, defaulting to 0 for rows
                ' already present. Each table is probed in its own step, so a missing table fails
                ' only its own step.
                SQL = "ALTER TABLE [hourly_category_sales] ADD [eod_id] bigint NOT NULL DEFAULT(0)"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'hourly_fees.eod_id
        sqlText = "SELECT COL_LENGTH('hourly_fees','eod_id')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                SQL = "ALTER TABLE [hourly_fees] ADD [eod_id] bigint NOT NULL DEFAULT(0)"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'hourly_giftcard_sales.eod_id
        sqlText = "SELECT COL_LENGTH('hourly_giftcard_sales','eod_id')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                SQL = "ALTER TABLE [hourly_giftcard_sales] ADD [eod_id] bigint NOT NULL DEFAULT(0)"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'hourly_gross.eod_id
        sqlText = "SELECT COL_LENGTH('hourly_gross','eod_id')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                SQL = "ALTER TABLE [hourly_gross] ADD [eod_id] bigint NOT NULL DEFAULT(0)"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'hourly_pay_insouts.eod_id
        sqlText = "SELECT COL_LENGTH('hourly_pay_insouts','eod_id')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                SQL = "ALTER TABLE [hourly_pay_insouts] ADD [eod_id] bigint NOT NULL DEFAULT(0)"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'hourly_pay_methods.eod_id
        sqlText = "SELECT COL_LENGTH('hourly_pay_methods','eod_id')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                SQL = "ALTER TABLE [hourly_pay_methods] ADD [eod_id] bigint NOT NULL DEFAULT(0)"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'hourly_pay_types.eod_id
        sqlText = "SELECT COL_LENGTH('hourly_pay_types','eod_id')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                SQL = "ALTER TABLE [hourly_pay_types] ADD [eod_id] bigint NOT NULL DEFAULT(0)"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'settings_pos.supportEmailAddress
        sqlText = "SELECT COL_LENGTH('settings_pos','supportEmailAddress')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                ' The default contact text becomes the value of every existing settings_pos row
                ' when this column is added.
                SQL = "ALTER TABLE [settings_pos] ADD [supportEmailAddress] varchar(MAX) NOT NULL DEFAULT('support@helpdesk.example')"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'settings_pos.supportPhoneNumber
        sqlText = "SELECT COL_LENGTH('settings_pos','supportPhoneNumber')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                ' The same pattern applies to the phone and website columns. Their defaults fill
                ' existing rows once, and later edits to those rows are kept because the probe
                ' skips the step from then on.
                SQL = "ALTER TABLE [settings_pos] ADD [supportPhoneNumber] varchar(MAX) NOT NULL DEFAULT('555.010.0100')"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'settings_pos.supportWebsite
        sqlText = "SELECT COL_LENGTH('settings_pos','supportWebsite')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                SQL = "ALTER TABLE [settings_pos] ADD [supportWebsite] varchar(MAX) NOT NULL DEFAULT('www.helpdesk.example')"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)

                SQL = "UPDATE settings_pos SET db_version = '" & Replace(version, "'", "''") & "'"
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try

        'employees_privaledges.vip_percent
        sqlText = "SELECT COL_LENGTH('employees_privaledges','vip_percent')"
        Try
            conn = New SqlConnection(Security.returnConnStr(""))
            conn.Open()

            cmd = New SqlCommand(sqlText, conn)
            Value = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                bgwUpdateDatabase.ReportProgress(1)

                ' This last step adds vip_percent but does not stamp db_version. If it is the only
                ' change made on a start, db_version keeps whatever it held before.
                SQL = "ALTER TABLE [employees_privaledges] ADD [vip_percent] varchar(1) NOT NULL DEFAULT('N')"
                Query = New Query(Security.returnConnStr(""))
                Query.NonQuery(SQL)
            End If

            conn.Close()

        Catch ex As Exception
            Call ErrorLog.AppEventLog(ex, sqlText)

        Finally
            conn.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Seeds ten default price levels. UpdateDatabase calls this outside any Try, so an exception
    ''' here ends the worker early and every schema step after the call is skipped.
    ''' RunWorkerCompleted then finds e.Error set, logs it and exits instead of opening login.
    ''' </summary>
    Private Sub CheckPriceLevels()

        Dim sqlString As String
        Dim qry As Query

        'check price levels
        sqlString = "SELECT null FROM menu_price_levels"
        qry = New Query(Security.returnConnStr(""))
        ' NumRows counts the rows the SELECT returns. Seeding happens only on an empty table, so a
        ' table that holds even one level is never topped up to ten.
        If qry.NumRows(sqlString) = 0 Then

            ' IDENTITY_INSERT lets the rows take the ids 1 to 10 instead of generated ones. It is
            ' switched off again at the end of the batch, because SQL Server allows it on for only
            ' one table per session.
            sqlString = "SET IDENTITY_INSERT menu_price_levels ON" & vbCrLf & _
                        "INSERT INTO menu_price_levels (level_id, level_name, pretext) VALUES (1, 'Price Level 1', 'PL1')" & vbCrLf & _
                        "INSERT INTO menu_price_levels (level_id, level_name, pretext) VALUES (2, 'Price Level 2', 'PL2')" & vbCrLf & _
                        "INSERT INTO menu_price_levels (level_id, level_name, pretext) VALUES (3, 'Price Level 3', 'PL3')" & vbCrLf & _
                        "INSERT INTO menu_price_levels (level_id, level_name, pretext) VALUES (4, 'Price Level 4', 'PL4')" & vbCrLf & _
                        "INSERT INTO menu_price_levels (level_id, level_name, pretext) VALUES (5, 'Price Level 5', 'PL5')" & vbCrLf & _
                        "INSERT INTO menu_price_levels (level_id, level_name, pretext) VALUES (6, 'Price Level 6', 'PL6')" & vbCrLf & _
                        "INSERT INTO menu_price_levels (level_id, level_name, pretext) VALUES (7, 'Price Level 7', 'PL7')" & vbCrLf & _
                        "INSERT INTO menu_price_levels (level_id, level_name, pretext) VALUES (8, 'Price Level 8', 'PL8')" & vbCrLf & _
                        "INSERT INTO menu_price_levels (level_id, level_name, pretext) VALUES (9, 'Price Level 9', 'PL9')" & vbCrLf & _
                        "INSERT INTO menu_price_levels (level_id, level_name, pretext) VALUES (10, 'Price Level 10', 'PL10')" & vbCrLf & _
                        "SET IDENTITY_INSERT menu_price_levels OFF" & vbCrLf
            ' The whole script goes in one NonQuery call, so the IDENTITY_INSERT setting and the
            ' ten inserts run in the same session.
            qry.NonQuery(sqlString)
        End If

    End Sub

    ''' <summary>
    ''' First link of the timer chain that RunWorkerCompleted starts. It disables itself so the tick
    ''' acts once, then hands over to tmrLoad4.
    ''' </summary>
    Private Sub tmrLoad1_Tick(sender As System.Object, e As System.EventArgs) Handles tmrLoad1.Tick

        tmrLoad1.Enabled = False
        lblLoading.Text = "Loading resources..."
        tmrLoad4.Enabled = True

    End Sub

    Private Sub tmrLoad4_Tick(sender As System.Object, e As System.EventArgs) Handles tmrLoad4.Tick

        ' Disabling before LoadConfig stops the timer from firing again and repeating the terminal
        ' lookup and form switch.
        tmrLoad4.Enabled = False

        lblLoading.Text = "Checking configuration..."

        LoadConfig()

    End Sub

    ''' <summary>
    ''' Matches this terminal's name against settings_terminals. An unknown name gets a new row and
    ''' its local settings are uploaded; a known name has its stored settings downloaded. Either way
    ''' it then opens login and closes the splash. It runs only after the worker has completed
    ''' without error.
    ''' </summary>
    Private Sub LoadConfig()

        lblLoading.Text = "Loading configuration..."

        ' One Query object serves the lookup, the insert and the second lookup.
        Dim qry As New Query(Security.returnConnStr(""))
        Dim sqlString As String

        'compare terminal name
        Dim terminal_id As Integer = qry.GetTerminalID(My.Settings.terminal)

        'if terminal does not exist, then create terminal
        If terminal_id = 0 Then
            ' A new terminal takes printer0 as its station printer, and that is saved before
            ' UploadSettings runs.
            My.Settings.station_printer = My.Settings.printer0
            My.Settings.Save()

            ' The name is quote-doubled into the literal, so a name like Patio's becomes
            ' 'Patio''s' in the INSERT.
            sqlString = "INSERT INTO settings_terminals (terminal) VALUES ('" & Replace(My.Settings.terminal, "'", "''") & "')"
            qry.NonQuery(sqlString)

            ' The new terminal's id is looked up by this terminal's name after the insert.
            terminal_id = qry.GetTerminalID(My.Settings.terminal)

            'upload settings
            Call MiraZo.Settings.UploadSettings(terminal_id)

        Else
            'download settings
            Call MiraZo.Settings.DownloadSettings(terminal_id)

        End If

        'show login screen
        ' The default instance, which every other form themes itself through.
        formLogin = My.Forms.frmLogin
        ' Login gets its reference to this splash before it is shown.
        formLogin.formSplash = Me
        formLogin.Show()

        'close this window
        Me.Close()

    End Sub

    ''' <summary>
    ''' An exception that escapes UpdateDatabase is caught by the BackgroundWorker and passed to
    ''' RunWorkerCompleted as e.Error, so it does not end the process on the worker thread.
    ''' </summary>
    Private Sub bgwUpdateDatabase_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwUpdateDatabase.DoWork
        Me.UpdateDatabase()
    End Sub

    Private Sub bgwUpdateDatabase_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwUpdateDatabase.RunWorkerCompleted
        ' Runs on the UI thread once the worker ends. If it threw, the error is logged and the
        ' program exits; otherwise it starts the timer chain that leads to LoadConfig.
        If e.Error IsNot Nothing Then
            Call ErrorLog.AppEventLog(e.Error, "")
            MessageBox.Show("DATABASE UPDATE FAILED!")
            ' Exit comes after the message box closes; Return then keeps the timer chain from
            ' starting.
            Application.Exit()
            Return
        End If
        tmrLoad1.Enabled = True
    End Sub

    ''' <summary>
    ''' Every step passes 1 as the percentage, so this only switches the label text. Repeated
    ''' reports set the same text again.
    ''' </summary>
    Private Sub bgwUpdateDatabase_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwUpdateDatabase.ProgressChanged

        lblLoading.Text = "Updating database..."

    End Sub

End Class
