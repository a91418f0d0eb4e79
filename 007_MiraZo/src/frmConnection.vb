' Chooses and saves the SQL Server connection and terminal number, either from a server list
' filled by a background enumeration or from values typed on the advanced panel. On load, a saved
' server closes the form at once unless byPass is set. Picking a server starts a second worker
' that builds an SMO Server, and its completed handler fills the database list; a database can
' also be created from a third panel and then listed. Both save paths write the registry values
' first and then call UpdateBackOffice, which reads them back to write a PHP settings file. The
' setup, advanced and new-database panels overlap and are switched by BringToFront and Visible.
Imports System.IO
Imports System.Data.Sql
Imports Microsoft.SqlServer.Management.Smo
Imports System.ComponentModel
Imports MELRATRA

Public Class frmConnection
    Public formMain As frmMain
    Dim qry As Query = New Query(MELRATRA.Security.returnConnStr(""))
    Dim sql As String
    ''' <summary>
    ''' Holds the saved settings; Load, both save buttons and UpdateBackOffice use the same keys:
    ''' server, database, uid, pwd and terminal.
    ''' </summary>
    Dim regRdr As RegistryReader = New RegistryReader
    ''' <summary>
    ''' Filled on the bgwServerList worker thread and read in its completed handler on the UI
    ''' thread.
    ''' </summary>
    Dim dtServers As System.Data.DataTable
    ''' <summary>
    ''' Built by bgwDatabases from serverName; the completed handler compares its Name with
    ''' serverName to detect a server picked meanwhile.
    ''' </summary>
    Dim server As Microsoft.SqlServer.Management.Smo.Server
    ''' <summary>
    ''' The server the database list is wanted for, set on the UI thread before bgwDatabases is
    ''' started.
    ''' </summary>
    Dim serverName As String
    ''' <summary>
    ''' When True, Load shows the setup even with a saved server, and saving does not open
    ''' frmActivation.
    ''' </summary>
    Public byPass As Boolean = False

#Region "Textbox Enter"
    ''' <summary>
    ''' With the on-screen keyboard setting on, a modal frmKeyboard is bound to the clicked box;
    ''' Finally disposes it because a form shown with ShowDialog is not disposed when it closes.
    ''' </summary>
    Private Sub txtEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServer.Click, txtUsername.Click, txtDatabase.Click, txtPassword.Click
        If My.Settings.onscreen_keyboard = True Then
            Dim frm As New frmKeyboard
            frm.textBox = sender
            Try
                frm.ShowDialog()
            Finally
                frm.Dispose()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same as txtEnter for the two terminal-number boxes, using frmNumPad.
    ''' </summary>
    Private Sub txtEnterNum(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTerminal.Click, txtTerminalAdvanced.Click
        If My.Settings.onscreen_keyboard = True Then
            Dim frm As New frmNumPad("", False, False)
            frm.textBox = sender
            Try
                frm.ShowDialog()
            Finally
                frm.Dispose()
            End Try
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Only an empty saved server or byPass keeps the form: the fields are prefilled from the saved
    ''' values and the server enumeration starts in the background. Otherwise frmActivation is
    ''' opened and the form returns OK and closes without being used.
    ''' </summary>
    Private Sub frmConnection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'start the worker
        If CStr(regRdr.ReadValue("server")) = "" Or byPass Then
            txtTerminal.Text = regRdr.ReadValue("terminal")
            txtTerminalAdvanced.Text = regRdr.ReadValue("terminal")
            txtServer.Text = regRdr.ReadValue("server")
            txtDatabase.Text = regRdr.ReadValue("database")
            txtUsername.Text = regRdr.ReadValue("uid")
            txtPassword.Text = regRdr.ReadValue("pwd")
            cmbServer.SelectedIndex = 0
            bgwServerList.RunWorkerAsync()

        Else
            If Not byPass Then
                Dim frm As New frmActivation()
                frm.Show()
            End If
            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        End If
    End Sub

    Private Sub bgwServerList_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwServerList.DoWork
        ' Network enumeration can take seconds, hence the worker; an exception thrown here reaches
        ' the completed handler as e.Error.
        dtServers = SqlDataSourceEnumerator.Instance.GetDataSources
    End Sub

    Private Sub bgwServerList_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwServerList.RunWorkerCompleted
        Dim row As System.Data.DataRow

        cmbServer.Items.Clear()
        ' The placeholder sits at index 0, so index 0 never stands for a server;
        ' cmbServer_SelectedIndexChanged and Button4 both rely on that.
        cmbServer.Items.Add("Select a Server")

        ' Where the servers can't be listed (no SQL Browser to ask, as under Mono), only the
        ' placeholder stays and the server is entered under Advanced.
        If e.Error IsNot Nothing Then dtServers = New System.Data.DataTable()
        For Each row In dtServers.Rows
            ' Rows with a blank InstanceName are skipped; a row with ServerName POS1 and
            ' InstanceName SQLEXPRESS is listed as POS1\SQLEXPRESS.
            If row("InstanceName").ToString <> "" Then
                cmbServer.Items.Add(String.Concat(row("ServerName"), "\", row("InstanceName")))
            End If
        Next
        ' Selecting index 0 raises SelectedIndexChanged, which returns at once for the
        ' placeholder.
        cmbServer.SelectedIndex = 0
    End Sub

    Private Sub btnAdvanced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvanced.Click
        pnlAdvanced.BringToFront()
        pnlAdvanced.Visible = True
        pnlSetup.Visible = False
    End Sub

    Private Sub bgwDatabases_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwDatabases.DoWork
        ' Only the SMO object is created here; SMO connects when properties such as Databases are
        ' first read, so connection errors surface in the completed handler's Try.
        server = New Microsoft.SqlServer.Management.Smo.Server(serverName)
    End Sub

    Private Sub bgwDatabases_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwDatabases.RunWorkerCompleted
        ' A server picked while this ran is read now, so the list is that of the server picked last.
        If server.Name <> serverName Then
            bgwDatabases.RunWorkerAsync()
            Exit Sub
        End If
        cmbDatabase.Items.Clear()
        Try
            cmbDatabase.Items.Add("Select a Database")
            Dim db As Microsoft.SqlServer.Management.Smo.Database
            For Each db In server.Databases
                ' The four system databases are left out of the list.
                If db.Name <> "master" And db.Name <> "tempdb" And db.Name <> "msdb" And db.Name <> "model" Then
                    cmbDatabase.Items.Add(db.Name)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' After a failure the list holds the placeholder, this entry and the create entry, so
            ' the new-database panel stays reachable.
            cmbDatabase.Items.Add("Connection Error")
        End Try

        cmbDatabase.Items.Add("Create a New Database")
        ' Reselecting the placeholder means cmbDatabase_SelectedIndexChanged sees no create
        ' request.
        cmbDatabase.SelectedIndex = 0
    End Sub

    Private Sub cmbServer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbServer.SelectedIndexChanged
        ' The placeholder (or "Loading...") at index 0 starts no lookup.
        If cmbServer.SelectedIndex = 0 Then Exit Sub
        serverName = cmbServer.SelectedItem.ToString
        cmbDatabase.Items.Add("Loading...")
        ' RunWorkerAsync throws InvalidOperationException while bgwDatabases is busy; its completed
        ' handler then reads serverName again. The "Loading..." item stays until the completed
        ' handler clears the list.
        If Not bgwDatabases.IsBusy Then bgwDatabases.RunWorkerAsync()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        pnlSetup.BringToFront()
        pnlSetup.Visible = True
        pnlAdvanced.Visible = False
    End Sub

    ''' <summary>
    ''' Rescans servers; "Loading..." holds index 0 until the completed handler rebuilds the list.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        cmbServer.Items.Clear()
        cmbServer.Items.Add("Loading...")
        cmbServer.SelectedIndex = 0
        ' A list still being fetched fills the combo box when it completes.
        If Not bgwServerList.IsBusy Then bgwServerList.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Quick save of a listed server and database. uid and pwd are stored empty, so any login saved
    ''' earlier by the advanced path is not kept.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If cmbServer.SelectedIndex = 0 Then
            MessageBox.Show("You must select a server!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The list's own entries (and no selection at all) are not database names.
        If cmbDatabase.SelectedIndex <= 0 OrElse {"Connection Error", "Create a New Database", "Loading..."}.Contains(cmbDatabase.SelectedItem.ToString) Then
            MessageBox.Show("You must select a database!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtTerminal.Text = "" Then
            MessageBox.Show("You must enter a terminal number!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The registry must be written before UpdateBackOffice, which reads these values back.
        regRdr.SetValue("server", cmbServer.SelectedItem.ToString)
        regRdr.SetValue("database", cmbDatabase.SelectedItem.ToString)
        regRdr.SetValue("uid", "")
        regRdr.SetValue("pwd", "")
        regRdr.SetValue("terminal", txtTerminal.Text)

        UpdateBackOffice()


        MessageBox.Show("Connection set!", "Success!", MessageBoxButtons.OK, MessageBoxIcon.Information)

        If Not byPass Then
            Dim frm As New frmActivation()
            frm.Show()
        End If

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Advanced save: only server, database and terminal must be non-empty; username and password
    ''' may be empty and nothing is tested against the server.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If txtServer.Text = "" Then
            MessageBox.Show("You must enter a server!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtDatabase.Text = "" Then
            MessageBox.Show("You must enter a database!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtTerminalAdvanced.Text = "" Then
            MessageBox.Show("You must enter a terminal number!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        regRdr.SetValue("server", txtServer.Text)
        regRdr.SetValue("database", txtDatabase.Text)
        regRdr.SetValue("uid", txtUsername.Text)
        regRdr.SetValue("pwd", txtPassword.Text)
        regRdr.SetValue("terminal", txtTerminalAdvanced.Text)
        UpdateBackOffice()


        MessageBox.Show("Connection set!", "Success!", MessageBoxButtons.OK, MessageBoxIcon.Information)

        If Not byPass Then
            Dim frm As New frmActivation()
            frm.Show()
        End If

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns Cancel to the caller without saving anything.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Values come from the registry, so each caller stores them first. The path is under
    ''' Environment.CurrentDirectory, the process working directory, which need not be the
    ''' executable's folder.
    ''' </summary>
    Private Sub UpdateBackOffice()
        ' CreateDirectory makes every missing level of the path.
        If Not Directory.Exists(Environment.CurrentDirectory & "\htdocs\melratra\includes") Then
            Directory.CreateDirectory(Environment.CurrentDirectory & "\htdocs\melratra\includes")
        End If
        ' Append is False, so the file is rewritten on each save.
        Using myFile As StreamWriter = New StreamWriter(Environment.CurrentDirectory & "\htdocs\melratra\includes\config.pos.inc.php", False)
            myFile.WriteLine("<?php")
            ' Each value sits inside single quotes, so EscapePHPString keeps a quote or backslash
            ' in it from ending the PHP literal.
            myFile.WriteLine("$settings['mssql_server']='" & EscapePHPString(regRdr.ReadValue("server")) & "';")
            myFile.WriteLine("$settings['mssql_uid']='" & EscapePHPString(regRdr.ReadValue("uid")) & "';")
            myFile.WriteLine("$settings['mssql_pwd']='" & EscapePHPString(regRdr.ReadValue("pwd")) & "';")
            myFile.WriteLine("$settings['mssql_database']='" & EscapePHPString(regRdr.ReadValue("database")) & "';")
            myFile.Close()
            myFile.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Backslashes are doubled before quotes are escaped: O'Brien becomes O\'Brien, while the
    ''' reverse order would double the added backslash to O\\'Brien and the quote would end the
    ''' literal. Nothing and an empty string both return an empty string.
    ''' </summary>
    Public Function EscapePHPString(ByVal s As String) As String
        If s <> "" Then
            If s.IndexOf("'") >= 0 OrElse s.IndexOf("\") >= 0 Then
                s = s.Replace("\", "\\").Replace("'", "\'")
            End If
            Return s
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Only the create entry reacts; other picks wait for Button4.
    ''' </summary>
    Private Sub cmbDatabase_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDatabase.SelectedIndexChanged
        If cmbDatabase.SelectedItem.ToString = "Create a New Database" Then
            'create new database
            pnlNewDatabase.BringToFront()
            pnlNewDatabase.Visible = True
            pnlSetup.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Returns from the new-database panel to the setup panel.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        pnlSetup.BringToFront()
        pnlSetup.Visible = True
        pnlNewDatabase.Visible = False
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateDatabase.Click
        If txtDatabaseName.Text = "" Then
            MessageBox.Show("You must enter a database name!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' This prompts unless the name starts with "melratra_" at position 0. Example: "my_melratra_x"
        ' still prompts.
        If txtDatabaseName.Text.IndexOf("melratra_") <> 0 Then
            If MessageBox.Show("Database name is not be prefixed with ""melratra_"".  This is not required, but is recommended.  Continue?", "Continue?", MessageBoxButtons.YesNo, MessageBoxIcon.Information) <> Windows.Forms.DialogResult.Yes Then
                Return
            End If
        End If
        ' Disabled while the statements run and restored on both the failure and the success path.
        btnCreateDatabase.Enabled = False
        btnCreateDatabase.Text = "Creating Database..."
        ' Windows authentication against the server picked in the list, not the advanced fields;
        ' no database is named for CREATE.
        Dim q As Query = New Query("server=" & cmbServer.SelectedItem & ";Integrated Security=true;")
        ' Closing brackets are doubled so the name stays one bracketed identifier: a]b becomes
        ' [a]]b].
        Dim sql As String = "CREATE DATABASE [" & txtDatabaseName.Text.Replace("]", "]]") & "];"
        If Not q.NonQuery(sql) Then
            MessageBox.Show("Error creating database.  Check logs.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            btnCreateDatabase.Enabled = True
            btnCreateDatabase.Text = "Create Database"
            Exit Sub
        End If
        ' Only the CREATE result stops the method; the broker and recovery settings and the script
        ' run whatever NonQuery returns.
        sql = "ALTER DATABASE [" & txtDatabaseName.Text.Replace("]", "]]") & "] SET NEW_BROKER WITH ROLLBACK IMMEDIATE"
        q.NonQuery(sql)
        sql = "ALTER DATABASE [" & txtDatabaseName.Text.Replace("]", "]]") & "] SET RECOVERY SIMPLE;"
        q.NonQuery(sql)

        ' A new connection names the new database so the script in txtScript runs inside it.
        q = New Query("server=" & cmbServer.SelectedItem & ";database=" & txtDatabaseName.Text & ";Integrated Security=true;")
        sql = txtScript.Text
        q.NonQuery(sql)

        pnlSetup.BringToFront()
        pnlSetup.Visible = True
        pnlNewDatabase.Visible = False


        btnCreateDatabase.Enabled = True
        btnCreateDatabase.Text = "Create Database"

        ' Refreshes the database list the same way picking a server does, so the new database
        ' appears.
        serverName = cmbServer.SelectedItem.ToString
        cmbDatabase.Items.Add("Loading...")
        If Not bgwDatabases.IsBusy Then bgwDatabases.RunWorkerAsync()
    End Sub
End Class
