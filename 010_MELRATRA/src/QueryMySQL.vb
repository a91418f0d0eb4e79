' Runs SQL against MySQL with Connector/NET. Each method opens a new connection from the stored
' connection string, runs one statement, reads what it needs, then closes and disposes the reader,
' command and connection. The fields mConn, mCommand and mReader are shared by all methods and
' replaced on every call. On a MySqlException the SQL is logged through ErrorLog.AppEventLog and
' the method returns Nothing, which becomes 0 or False for value return types. GetSetting and
' GetSettingNum read one column of settings_pos, and EscapeString helps build literal values.
Imports MySql.Data.MySqlClient

Public Class QueryMySQL

    Private mConnString As String
    Private mConn As New MySql.Data.MySqlClient.MySqlConnection
    Private mCommand As MySql.Data.MySqlClient.MySqlCommand
    Private mAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private mReader As MySql.Data.MySqlClient.MySqlDataReader
    Private mError As String

    Public ReadOnly Property _Error()
        Get
            Return mError
        End Get
    End Property

    Public Sub New(ByVal myConnString As String)
        'set the connection string
        mConnString = myConnString
        ' This connection is only stored; every query method replaces it with a new one before
        ' opening.
        mConn = New MySql.Data.MySqlClient.MySqlConnection(mConnString)
    End Sub

    ''' <summary>
    ''' Returns every row of the result, or Nothing after a MySqlException, so callers must check
    ''' for Nothing before use.
    ''' </summary>
    Public Function SelectAll(ByVal SQL As String) As DataTable
        Dim dt As New DataTable  'declare datatable to receive results of query

        Try
            'create the connection and run it
            mConn = New MySql.Data.MySqlClient.MySqlConnection(mConnString)
            mConn.Open()
            mAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(SQL, mConn)
            mAdapter.Fill(dt)
            'clean up everything
            mConn.Close()
            mConn.Dispose()
            mAdapter.Dispose()

            Return dt

        Catch ex As MySql.Data.MySqlClient.MySqlException
            'else give the error
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, SQL)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Walks every row and keeps the last non-NULL value in column index, so a multi-row result
    ''' yields the last row. With no rows or only NULLs it returns "", and after an error it returns
    ''' Nothing.
    ''' </summary>
    Public Function SelectString(ByVal SQL As String, ByVal index As Integer) As String
        Dim value As String = ""
        Try
            'create the connection and run it
            mConn = New MySql.Data.MySqlClient.MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySql.Data.MySqlClient.MySqlCommand(SQL, mConn)
            ' Timeout in seconds.
            mCommand.CommandTimeout = 200
            mReader = mCommand.ExecuteReader()

            If mReader.HasRows Then
                While mReader.Read
                    Dim val As Object
                    If Not mReader.IsDBNull(index) Then
                        ' Type names choose the reader call: text types are read as strings,
                        ' numeric as Decimal and int or bigint as object, each converted
                        ' implicitly to String; any other type falls back to GetString.
                        If mReader.GetDataTypeName(index) = "text" Or mReader.GetDataTypeName(index) = "bpchar" Or mReader.GetDataTypeName(index) = "varchar" Then
                            value = mReader.GetString(index)
                        ElseIf mReader.GetDataTypeName(index) = "numeric" Then
                            value = mReader.GetDecimal(index)
                        ElseIf mReader.GetDataTypeName(index) = "int" Or mReader.GetDataTypeName(index) = "bigint" Then
                            val = mReader.GetValue(index)
                            value = val
                        Else
                            value = mReader.GetString(index)
                        End If
                    End If
                End While
            End If

            'close the connection
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

            Return value

        Catch ex As MySql.Data.MySqlClient.MySqlException
            'else give the error
            ErrorLog.AppEventLog(ex, SQL)
            mConn.Dispose()
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Keeps the last row's value in column index, converted implicitly to Integer. A NULL reads as
    ''' an empty string and leaves 0, so SELECT MAX over no matching rows gives 0. The Nothing
    ''' returned on error also becomes 0.
    ''' </summary>
    Public Function SelectInteger(ByVal SQL As String, ByVal index As Integer) As Integer
        Dim value As Integer
        Try
            'create the connection and run it
            mConn = New MySql.Data.MySqlClient.MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySql.Data.MySqlClient.MySqlCommand(SQL, mConn)
            mCommand.CommandTimeout = 200
            mReader = mCommand.ExecuteReader()

            If mReader.HasRows Then
                While mReader.Read
                    If Not mReader.GetValue(index).ToString = "" Then
                        value = mReader.GetValue(index)
                    End If
                End While
            End If

            'close the connection
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

            Return value

        Catch ex As MySql.Data.MySqlClient.MySqlException
            'else give the error
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, SQL)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the command timeout, 200, if any row has a non-empty value in column index, and 0
    ''' otherwise or on error, instead of returning the column value itself.
    ''' </summary>
    Public Function SelectTimeout(ByVal SQL As String, ByVal index As Integer) As Integer
        Dim value As Integer
        Try
            'create the connection and run it
            mConn = New MySql.Data.MySqlClient.MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySql.Data.MySqlClient.MySqlCommand(SQL, mConn)
            mCommand.CommandTimeout = 200
            mReader = mCommand.ExecuteReader()

            If mReader.HasRows Then
                While mReader.Read
                    If Not mReader.GetValue(index).ToString = "" Then
                        value = mCommand.CommandTimeout
                    End If
                End While
            End If

            'close the connection
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

            Return value

        Catch ex As MySql.Data.MySqlClient.MySqlException
            'else give the error
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, SQL)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Uses the same type dispatch as SelectString but converts implicitly to Decimal. Text that is
    ''' not numeric raises a conversion error, which is not a MySqlException and so is not caught
    ''' here.
    ''' </summary>
    Public Function SelectDecimal(ByVal SQL As String, ByVal index As Integer) As Decimal
        Dim value As Decimal
        Try
            'create the connection and run it
            mConn = New MySql.Data.MySqlClient.MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySql.Data.MySqlClient.MySqlCommand(SQL, mConn)
            mCommand.CommandTimeout = 200
            mReader = mCommand.ExecuteReader()

            If mReader.HasRows Then
                While mReader.Read
                    If Not mReader.IsDBNull(index) Then
                        If mReader.GetDataTypeName(index) = "text" Or mReader.GetDataTypeName(index) = "bpchar" Or mReader.GetDataTypeName(index) = "varchar" Then
                            value = mReader.GetString(index)
                        ElseIf mReader.GetDataTypeName(index) = "numeric" Then
                            value = mReader.GetDecimal(index)
                        ElseIf mReader.GetDataTypeName(index) = "int" Or mReader.GetDataTypeName(index) = "bigint" Then
                            value = mReader.GetValue(index)
                        Else
                            value = mReader.GetString(index)
                        End If
                    End If
                End While
            End If

            'close the connection
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

            Return value

        Catch ex As MySql.Data.MySqlClient.MySqlException
            'else give the error
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, SQL)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Counts rows by reading each one through the reader. The count is returned as a Decimal, and
    ''' an error gives 0, the same value as an empty result.
    ''' </summary>
    Public Function NumRows(ByVal SQL As String) As Decimal
        Dim value As Integer = 0
        Try
            'create the connection and run it
            mConn = New MySql.Data.MySqlClient.MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySql.Data.MySqlClient.MySqlCommand(SQL, mConn)
            mCommand.CommandTimeout = 200
            mReader = mCommand.ExecuteReader()

            While mReader.Read
                value += 1
            End While

            'close the connection
            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

            'sends back number of rows
            Return value

        Catch ex As MySql.Data.MySqlClient.MySqlException
            'else give the error
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, SQL)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns True after the statement runs; after a MySqlException the Nothing returned becomes
    ''' False.
    ''' </summary>
    Public Function NonQuery(ByVal SQL As String) As Boolean
        Try
            'create the connection and run it
            mConn = New MySql.Data.MySqlClient.MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySql.Data.MySqlClient.MySqlCommand(SQL, mConn)
            mCommand.CommandTimeout = 200
            mCommand.ExecuteNonQuery()
            mCommand.Dispose()

            'close the connection
            mConn.Close()
            mConn.Dispose()

            'return true
            Return True
        Catch ex As MySql.Data.MySqlClient.MySqlException
            'else give the error
            mConn.Dispose()
            ErrorLog.AppEventLog(ex, SQL)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads the column named by setting from settings_pos as a string; if the table has several
    ''' rows, SelectString returns the last row's value.
    ''' </summary>
    Public Function GetSetting(ByVal setting As String) As Object
        'create the sql query to retrieve settings
        Dim SQL As String = "SELECT " & QuoteIdentifier(setting) & " FROM settings_pos"
        Return SelectString(SQL, 0)
    End Function

    ''' <summary>
    ''' Same as GetSetting but goes through SelectDecimal, so the value must convert to a number.
    ''' </summary>
    Public Function GetSettingNum(ByVal setting As String) As Object
        'create the sql query to retrieve settings
        Dim SQL As String = "SELECT " & QuoteIdentifier(setting) & " FROM settings_pos"
        Return SelectDecimal(SQL, 0)
    End Function

    ''' <summary>
    ''' Wraps the name in backticks and doubles any backtick inside it, so a`b becomes `a``b`;
    ''' Nothing is treated as an empty name.
    ''' </summary>
    Private Function QuoteIdentifier(ByVal name As String) As String
        If name Is Nothing Then
            name = ""
        End If
        Return "`" & name.Replace("`", "``") & "`"
    End Function

    ''' <summary>
    ''' In VB an empty string and Nothing both compare equal to "", so either gives "". Other input
    ''' has its quotes and backslashes escaped, and the result is meant to go inside single quotes,
    ''' as Printer does.
    ''' </summary>
    Public Function EscapeString(ByVal s As String) As String
        'make sure the string it not blank
        If Not s = "" Then

            'escape back slashes and quotes for use inside a string literal
            Return MySqlHelper.EscapeString(s)
        Else
            Return ""
        End If
    End Function

End Class
