Imports MySql.Data.MySqlClient
Public Class frmTraining_Refresh

    Private mSQL As String
    Private mConn As MySqlConnection
    Private mConnString As String = "server=" & My.Settings.server & ";username=" &
         My.Settings.username & ";password=" & My.Settings.password & ";database="
    Private mCommand As MySqlCommand
    Private mReader As MySqlDataReader

    Private mQuery As New MELRATRA.Query(Me.mConnString)
    Private mQueryTrainer As New MELRATRA.Query("server=" & My.Settings.server & ";username=" &
         My.Settings.username & ";password=" & My.Settings.password & ";database=melratra_trainer")


    Public Sub New()
        InitializeComponent()
    End Sub

    Private Function QuoteIdentifier(ByVal name As String) As String
        ' Doubling backticks keeps a name one identifier, e.g. a`b becomes `a``b`.
        Return "`" & name.Replace("`", "``") & "`"
    End Function

    Private Sub frmTraining_Refresh_Load(sender As Object, e As EventArgs) Handles Me.Load
        mSQL = "CREATE DATABASE melratra_trainer"
        Me.mQuery.NonQuery(mSQL)

        Dim sqlCreate As String

        mSQL = "SHOW TABLES FROM " & QuoteIdentifier(My.Settings.database)
        Try
            Me.mConn = New MySqlConnection(Me.mConnString)
            Me.mConn.Open()
            Me.mCommand = New MySqlCommand(Me.mSQL, Me.mConn)
            Me.mReader = Me.mCommand.ExecuteReader


            ' Per-table statements go through the Query objects, since mConn cannot run other
            ' commands while its reader is open.
            Do While Me.mReader.Read

                ' Dropping first lets a refresh replace existing tables instead of failing on
                ' them.
                mSQL = "DROP TABLE IF EXISTS melratra_trainer." & QuoteIdentifier(Me.mReader.GetString(0))
                Me.mQuery.NonQuery(mSQL)

                mSQL = "SHOW CREATE TABLE " & QuoteIdentifier(My.Settings.database) & "." & QuoteIdentifier(Me.mReader.GetString(0))
                ' Column 1 of SHOW CREATE TABLE holds the CREATE statement.
                sqlCreate = Me.mQuery.SelectString(mSQL, 1)
                ' The statement names the table unqualified, so running it on the trainer
                ' connection creates it in melratra_trainer.
                Me.mQueryTrainer.NonQuery(sqlCreate)

                ' SELECT * lines up because both tables share one definition.
                Me.mSQL = "INSERT INTO melratra_trainer." & QuoteIdentifier(Me.mReader.GetString(0)) &
                    " SELECT * FROM " & QuoteIdentifier(My.Settings.database) & "." & QuoteIdentifier(Me.mReader.GetString(0))
                Me.mQuery.NonQuery(mSQL)
            Loop
            Me.mReader.Close()
            Me.mCommand.Dispose()
            Me.mConn.Close()
            Me.mConn.Dispose()

        Catch ex As Exception
            ErrorLog.AppEventLog(ex, mSQL)
            Me.mConn.Dispose()
        End Try
        ' OK is returned even when an error was only logged.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
