Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Public Class frmTraining_Refresh

    Private mSQL As String
    Private mConn As New SqlClient.SqlConnectionStringBuilder(MELRATRA.Security.returnConnStr(""))
    Private mConnString As String = MELRATRA.Security.returnConnStr("")
    Private mCommand As Transfer
    Private mReader As Server

    Private mQuery As New MELRATRA.Query(Me.mConnString)
    Private mQueryTrainer As New MELRATRA.Query(MELRATRA.Security.returnConnStr("database=melratra_trainer"))


    Public Sub New()
        InitializeComponent()
    End Sub

    Private Function QuoteIdentifier(ByVal name As String) As String
        ' Doubling closing brackets keeps a name one identifier, e.g. a]b becomes [a]]b].
        Return "[" & name.Replace("]", "]]") & "]"
    End Function

    Private Sub frmTraining_Refresh_Load(sender As Object, e As EventArgs) Handles Me.Load
        mSQL = "CREATE DATABASE melratra_trainer"
        Me.mQuery.NonQuery(mSQL)

        Try
            Dim sc As New ServerConnection()
            sc.LoginSecure = False
            sc.ServerInstance = Me.mConn.DataSource
            sc.Login = Me.mConn.UserID
            sc.Password = Me.mConn.Password
            Me.mReader = New Server(sc)

            ' Dropping first lets a refresh replace existing tables instead of failing on
            ' them.
            For Each table As Table In Me.mReader.Databases("melratra_trainer").Tables
                mSQL = "DROP TABLE " & QuoteIdentifier(table.Name)
                Me.mQueryTrainer.NonQuery(mSQL)
            Next

            ' The transfer creates each table of the live database in melratra_trainer and
            ' copies its rows.
            Me.mCommand = New Transfer(Me.mReader.Databases(Me.mConn.InitialCatalog))
            Me.mCommand.Options.DriDefaults = True
            Me.mCommand.DestinationDatabase = "melratra_trainer"
            Me.mCommand.DestinationServer = Me.mConn.DataSource
            Me.mCommand.DestinationLoginSecure = False
            Me.mCommand.DestinationLogin = Me.mConn.UserID
            Me.mCommand.DestinationPassword = Me.mConn.Password
            Me.mCommand.CopyData = True
            Me.mCommand.TransferData()

        Catch ex As Exception
            ErrorLog.AppEventLog(ex, mSQL)
        End Try
        ' OK is returned even when an error was only logged.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
