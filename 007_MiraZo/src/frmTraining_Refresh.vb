' Rebuilds a training copy of the live database when the form loads, then closes itself. It
' creates melratra_trainer and drops that database's tables. It then uses an SMO transfer to copy
' the live catalog's tables and rows into it, on the same server and with the same SQL login.
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Public Class frmTraining_Refresh

    Private mSQL As String
    Private mConnString As String = MELRATRA.Security.returnConnStr("")
    Private mSource As New SqlClient.SqlConnectionStringBuilder(Me.mConnString)
    Private mTransfer As Transfer
    Private mServer As Server

    Private mQuery As New MELRATRA.Query(Me.mConnString)
    ''' <summary>
    ''' Its connection string names melratra_trainer, so the DROP TABLE statements run there rather
    ''' than in the live catalog.
    ''' </summary>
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
            ' Uses SQL authentication with the user and password parsed from the live connection
            ' string, and the transfer destination reuses them.
            sc.LoginSecure = False
            sc.ServerInstance = Me.mSource.DataSource
            sc.Login = Me.mSource.UserID
            sc.Password = Me.mSource.Password
            Me.mServer = New Server(sc)

            ' Dropping the existing tables first lets the transfer recreate them without name
            ' clashes.
            For Each table As Table In Me.mServer.Databases("melratra_trainer").Tables
                mSQL = "DROP TABLE " & QuoteIdentifier(table.Name)
                Me.mQueryTrainer.NonQuery(mSQL)
            Next

            ' The transfer creates each table of the live database in melratra_trainer and
            ' copies its rows.
            Me.mTransfer = New Transfer(Me.mServer.Databases(Me.mSource.InitialCatalog))
            Me.mTransfer.Options.DriDefaults = True
            Me.mTransfer.DestinationDatabase = "melratra_trainer"
            Me.mTransfer.DestinationServer = Me.mSource.DataSource
            Me.mTransfer.DestinationLoginSecure = False
            Me.mTransfer.DestinationLogin = Me.mSource.UserID
            Me.mTransfer.DestinationPassword = Me.mSource.Password
            Me.mTransfer.CopyData = True
            Me.mTransfer.TransferData()

        Catch ex As Exception
            ' mSQL still holds the last statement built, either the CREATE DATABASE or a DROP
            ' TABLE, so a transfer failure is logged with that text.
            ErrorLog.AppEventLog(ex, mSQL)
        End Try
        ' This is set even after a logged failure, so the caller always gets OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
