' On form load, creates an empty database named melratra_copy on the source server by transferring
' the source schema through SMO, then fills it row by row with SqlBulkCopy. The load handler runs
' CopyDB first and only continues to Button2_Click if it returns True. Button2_Click opens both
' connections, and CopyData copies every table whose name avoids eight substrings. Filtered copies
' of the open or pending rows of the excluded operational tables follow. The two connection string
' fields are shared by all of these steps.
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Imports System.Data.SqlClient

Public Class frmConnectionBackup

    Dim sourceConnStr As String = MELRATRA.Security.returnConnStr("")
    ''' <summary>
    ''' Used by the target SqlConnection and by every SqlBulkCopy in CopyTable.
    ''' </summary>
    Dim targetConnStr As String = MELRATRA.Security.returnConnStr("database=melratra_copy")

    Private Function CopyDB() As Boolean
        Try
            Dim source As New SqlConnectionStringBuilder(sourceConnStr)
            Dim sc As New ServerConnection()
            ' SQL authentication reuses the user and password from the source connection string,
            ' so the copy is made on the same instance with the same login.
            sc.LoginSecure = False
            sc.ServerInstance = source.DataSource
            sc.Login = source.UserID
            sc.Password = source.Password
            sc.Connect()

            Dim srv As New Server(sc)
            Dim srcdb As Database = srv.Databases(source.InitialCatalog)
            Dim destdb As New Database(srv, "melratra_copy")
            ' This throws if melratra_copy already exists. The catch below then logs and shows the
            ' error, and no schema is transferred.
            destdb.Create()

            Dim transfer As New Transfer(srcdb)
            transfer.CopyAllTables = True
            transfer.CopyAllObjects = True
            transfer.CopyAllDefaults = True
            transfer.CopyAllDatabaseTriggers = True
            transfer.Options.DriDefaults = True
            transfer.Options.DriIndexes = True
            transfer.Options.WithDependencies = True
            transfer.Options.ContinueScriptingOnError = True

            transfer.DestinationDatabase = "melratra_copy"
            transfer.DestinationServer = source.DataSource
            transfer.DestinationLoginSecure = False
            transfer.DestinationLogin = source.UserID
            transfer.DestinationPassword = source.Password

            transfer.CopySchema = True
            ' Only tables and other objects are created here, so the copy starts with no rows;
            ' Button2_Click supplies the data.
            transfer.CopyData = False

            transfer.TransferData()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, "")
            MessageBox.Show(ex.ToString(), "Backup Database Error")
            Return False
        End Try
        Return True
    End Function

    Private Sub CopyData(ByVal TargetConnection As SqlClient.SqlConnection, ByVal SourceConnection As SqlClient.SqlConnection)
        ' The variable named TargetServer is built from the source connection's data source, so
        ' SourceDatabase below resolves against the source server.
        Dim TargetServer As New Server(SourceConnection.DataSource)
        Dim SourceServer As New Server(TargetConnection.DataSource)
        Dim SourceDatabase As Database = TargetServer.Databases(SourceConnection.Database)
        Dim TargetDatabase As Database = SourceServer.Databases(TargetConnection.Database)

        'Loop through tables
        For Each STable As Table In SourceDatabase.Tables
            ' Contains is case-sensitive. For example, employees_clock is skipped by "clock" and
            ' tables_orders by "orders", and Button2_Click then copies both explicitly.
            If STable.Name.Contains("orders") = False And _
               STable.Name.Contains("pending") = False And _
               STable.Name.Contains("sales") = False And _
               STable.Name.Contains("clock") = False And _
               STable.Name.Contains("tills") = False And _
               STable.Name.Contains("sync") = False And _
               STable.Name.Contains("receipt") = False And _
               STable.Name.Contains("inventory") = False Then
                CopyTable(STable.Name, TargetConnection, SourceConnection)
            End If
        Next

    End Sub

    Private Sub CopyTable(ByVal TableName As String, ByVal TargetConnection As SqlClient.SqlConnection, ByVal SourceConnection As SqlClient.SqlConnection, Optional ByVal SqlStr As String = "SELECT * FROM ", Optional ByVal WhereStr As String = "")
        'Declare the SQL Commands, DataReaders and BulkCopy
        Dim MyCommand As New SqlCommand(SqlStr & " " & TableName & " " & WhereStr, SourceConnection)
        'Insert a larger number for the timeout if you experience timeout problems.
        MyCommand.CommandTimeout = 1600
        ' ExecuteReader is outside the Try, so a failed select is not caught here and propagates
        ' to the caller.
        Dim MyReader As SqlDataReader = MyCommand.ExecuteReader()
        ' The bulk copy opens its own connection from targetConnStr rather than using the
        ' TargetConnection argument. KeepIdentity writes source identity values unchanged, so
        ' copied ids still match the rows that refer to them.
        Dim BulkCopy As New SqlBulkCopy(targetConnStr, SqlBulkCopyOptions.KeepIdentity)
        BulkCopy.DestinationTableName = TableName
        'Insert a larger number for the timeout if you experience timeout problems.
        BulkCopy.BulkCopyTimeout = 1600

        ' Errors are only shown, not rethrown, so the caller moves on to the next table after a
        ' failed copy.
        Try
            'Bulk copy data from the reader to the writer.
            BulkCopy.WriteToServer(MyReader)
        Catch ex As SqlException
            MessageBox.Show(ex.ToString(), "Bulk Copy Error")
        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "Bulk Copy Error - General")
        Finally
            'Clean up readers and writers.
            MyReader.Close()
            BulkCopy.Close()
        End Try
    End Sub

    ''' <summary>
    ''' This has no Handles clause; it runs only when called from the load handler after the schema
    ''' exists. The command text is built as SqlStr, table name and WhereStr joined by spaces, for
    ''' example "SELECT * FROM  employees_clock WHERE eod_status = 'O'".
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SourceConnection As New SqlClient.SqlConnection(sourceConnStr)
        Dim TargetConnection As New SqlClient.SqlConnection(targetConnStr)

        SourceConnection.Open()
        TargetConnection.Open()

        CopyData(TargetConnection, SourceConnection)

        CopyTable("employees_clock", TargetConnection, SourceConnection, "SELECT * FROM", "WHERE eod_status = 'O'")
        CopyTable("orders_pending", TargetConnection, SourceConnection, "SELECT * FROM", "WHERE status = 'P' AND method IN ('T','V','D')")
        CopyTable("orders_tabs", TargetConnection, SourceConnection, "SELECT * FROM", "WHERE status = 'O'")
        ' Each subquery runs against the source database, so open tab rows in orders_tabs are
        ' matched there and not in the partial copy.
        CopyTable("pending_order", TargetConnection, SourceConnection, "SELECT * FROM", "WHERE status = 'O' AND (eod_status = 'O' OR id IN (SELECT order_id FROM orders_tabs WHERE status = 'O'))")
        CopyTable("pending_options", TargetConnection, SourceConnection, "SELECT * FROM", "WHERE unique_id IN (SELECT unique_id FROM pending_order WHERE status = 'O' AND (eod_status = 'O' OR id IN (SELECT order_id FROM orders_tabs WHERE status = 'O')))")

        ' An empty WhereStr copies every row of this table.
        CopyTable("tables_orders", TargetConnection, SourceConnection, "SELECT * FROM", "")

        CopyTable("tills_register", TargetConnection, SourceConnection, "SELECT * FROM", "WHERE status = 'O'")
        CopyTable("tills_register_trans", TargetConnection, SourceConnection, "SELECT * FROM", "WHERE till_id IN (SELECT till_id FROM tills_register WHERE status = 'O')")
        CopyTable("tills_employees", TargetConnection, SourceConnection, "SELECT * FROM", "WHERE status = 'O'")

        pnlComplete.Visible = True
    End Sub

    ''' <summary>
    ''' Despite its name, this handles the form's Load event, so the whole copy runs as soon as the
    ''' form opens.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without the schema no data is copied, and the form closes without its complete panel.
        If Not CopyDB() Then
            Me.Close()
            Exit Sub
        End If
        Button2_Click(sender, e)

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Setting DialogResult to OK lets the code that opened this form as a dialog treat the
        ' close as a success.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
