' Runs SQL text against SQL Server and returns the result as a table, a single value, a row count
' or a success flag. Each method opens its own connection from the stored string, reads the result
' and then closes the connection. A SqlException is logged together with the SQL and turned into a
' default return value rather than rethrown. The settings helpers build their SQL for these
' methods, escaping literals with EscapeString and column names with QuoteIdentifier.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Public Class Query
  Private mConnString As String
  Private mError As String

  Public ReadOnly Property _Error
    Get
      Return mError
    End Get
  End Property

  Sub New(ByVal myConnString As String)
    mConnString = myConnString
  End Sub

  ''' <summary>
  ''' Fills a DataTable with the whole result set; on SqlException it logs and returns Nothing, so
  ''' callers must check for it.
  ''' </summary>
  Function SelectAll(ByVal SQL As String) As DataTable
    Dim DtAdapter As New SqlDataAdapter
    Dim DtTable As New DataTable
    Dim Query As SqlConnection
    Try
      Query = New SqlConnection(mConnString)
      Query.Open()
      DtAdapter.SelectCommand = New SqlCommand(SQL, Query)
      DtAdapter.Fill(DtTable)

      Query.Close()
      Query.Dispose()
      DtAdapter.Dispose()

      Return DtTable
    Catch ex As SqlException
      Query.Dispose()
      ErrorLog.AppEventLog(ex, SQL)
      Return Nothing
    End Try
  End Function

  ''' <summary>
  ''' Reads column index from every row and keeps the value from the last row where it is not null.
  ''' No rows, or only nulls, give an empty string; a SqlException gives Nothing.
  ''' </summary>
  Function SelectString(ByVal SQL As String, Optional ByVal index As Integer = 0) As String
    Dim result As String = ""
    Dim Query As SqlConnection
    Try
      Query = New SqlConnection(mConnString)
      Query.Open()
      Dim QueryCommand As New SqlCommand(SQL, Query)
      ' Every command built by these methods allows 200 seconds instead of the provider default.
      QueryCommand.CommandTimeout = 200
      Dim Reader As SqlDataReader = QueryCommand.ExecuteReader()
      If Reader.HasRows Then
        While Reader.Read()
          If Not Reader.IsDBNull(index) Then
            ' Branches on the provider's type name; decimal and integer values are converted to
            ' String when assigned, and other types use ToString.
            If Reader.GetDataTypeName(index) = "text" Or Reader.GetDataTypeName(index) = "bpchar" Or Reader.GetDataTypeName(index) = "varchar" Then
              result = Reader.GetString(index)
            ElseIf Reader.GetDataTypeName(index) = "numeric" Or Reader.GetDataTypeName(index) = "decimal" Then
              result = Reader.GetDecimal(index)
            ElseIf Reader.GetDataTypeName(index) = "int" Or Reader.GetDataTypeName(index) = "bigint" Then
              result = Reader.GetValue(index)
            Else
              result = Reader.GetValue(index).ToString()
            End If
          End If
        End While
      End If
      Reader.Close()
      QueryCommand.Dispose()
      Query.Close()
      Query.Dispose()

      Return result
    Catch ex As SqlException
      ErrorLog.AppEventLog(ex, SQL)
      Query.Dispose()
      Return Nothing
    End Try

  End Function

  ''' <summary>
  ''' With no rows or only nulls this returns Date's default value, midnight on 1 January of year 1,
  ''' which is also the value returned on SqlException.
  ''' </summary>
  Function SelectDateTime(ByVal SQL As String, ByVal index As Integer) As Date
    Dim result As Date
    Dim Query As SqlConnection
    Try
      Query = New SqlConnection(mConnString)
      Query.Open()
      Dim QueryCommand As New SqlCommand(SQL, Query)
      QueryCommand.CommandTimeout = 200
      Dim Reader As SqlDataReader = QueryCommand.ExecuteReader()
      If Reader.HasRows Then
        While Reader.Read()
          If Not Reader.IsDBNull(index) Then
            result = Reader.GetDateTime(index)
          End If
        End While
      End If
      Reader.Close()
      QueryCommand.Dispose()
      Query.Close()
      Query.Dispose()

      Return result
    Catch ex As SqlException
      ErrorLog.AppEventLog(ex, SQL)
      Query.Dispose()
      Return Nothing
    End Try

  End Function

  Function SelectInteger(ByVal SQL As String, Optional ByVal index As Integer = 0) As Integer
    Dim result As Integer
    Dim Query As SqlConnection
    Try
      Query = New SqlConnection(mConnString)
      Query.Open()
      Dim QueryCommand As New SqlCommand(SQL, Query)
      QueryCommand.CommandTimeout = 200
      Dim Reader As SqlDataReader = QueryCommand.ExecuteReader()
      If Reader.HasRows Then
        While Reader.Read()
          ' DBNull.ToString gives an empty string, so nulls are skipped along with empty text. The
          ' last qualifying row wins, and 0 comes back when no row qualifies or on SqlException.
          If Not Reader.GetValue(index).ToString = "" Then
            result = Reader.GetValue(index)
          End If
        End While
      End If
      Reader.Close()
      QueryCommand.Dispose()
      Query.Close()
      Query.Dispose()

      Return result
    Catch ex As SqlException
      Query.Dispose()
      ErrorLog.AppEventLog(ex, SQL)
      Return Nothing
    End Try
  End Function

  ''' <summary>
  ''' Returns the command timeout, 200, if any row has non-empty text in column index, and 0
  ''' otherwise; the column's own value is never returned.
  ''' </summary>
  Function SelectTimeout(ByVal SQL As String, ByVal index As Integer) As Integer
    Dim result As Integer
    Dim Query As SqlConnection
    Try
      Query = New SqlConnection(mConnString)
      Query.Open()
      Dim QueryCommand As New SqlCommand(SQL, Query)
      QueryCommand.CommandTimeout = 200
      Dim Reader As SqlDataReader = QueryCommand.ExecuteReader()
      If Reader.HasRows Then
        While Reader.Read()
          If Not Reader.GetValue(index).ToString = "" Then
            result = QueryCommand.CommandTimeout
          End If
        End While
      End If
      Reader.Close()
      QueryCommand.Dispose()
      Query.Close()
      Query.Dispose()

      Return result
    Catch ex As SqlException
      Query.Dispose()
      ErrorLog.AppEventLog(ex, SQL)
      Return Nothing
    End Try
  End Function
  ''' <summary>
  ''' Returns the last non-null value as a Decimal; text goes through CDec under the current
  ''' culture, so "12.50" gives 12.50. No rows, only nulls, or a SqlException give 0.
  ''' </summary>
  Function SelectDecimal(ByVal SQL As String, ByVal index As Integer) As Decimal
    Dim result As Decimal
    Dim datatype As String
    Dim Query As SqlConnection
    Try
      Query = New SqlConnection(mConnString)
      Query.Open()
      Dim QueryCommand As New SqlCommand(SQL, Query)
      QueryCommand.CommandTimeout = 200
      Dim Reader As SqlDataReader = QueryCommand.ExecuteReader()
      If Reader.HasRows Then
        While Reader.Read()
          If Not Reader.IsDBNull(index) Then
            ' Kept so that the logged error names the last column type read; if the failure comes
            ' before any row, nothing follows the SQL but a space.
            datatype = Reader.GetDataTypeName(index)
            If Reader.GetDataTypeName(index) = "text" Or Reader.GetDataTypeName(index) = "bpchar" Or Reader.GetDataTypeName(index) = "varchar" Then
              result = CDec(Reader.GetString(index))
            ElseIf Reader.GetDataTypeName(index) = "numeric" Or Reader.GetDataTypeName(index) = "decimal" Then
              result = Reader.GetDecimal(index)
            ElseIf Reader.GetDataTypeName(index) = "int" Or Reader.GetDataTypeName(index) = "bigint" Or Reader.GetDataTypeName(index) = "double" Or Reader.GetDataTypeName(index) = "float" Then
              result = CDec(Reader.GetValue(index))
            Else
              result = CDec(Reader.GetValue(index))
            End If
          End If
        End While
      End If
      Reader.Close()
      QueryCommand.Dispose()
      Query.Close()
      Query.Dispose()

      Return result
    Catch ex As SqlException
      Query.Dispose()
      ErrorLog.AppEventLog(ex, SQL & " " & datatype)
      Return 0
    End Try

  End Function

  ''' <summary>
  ''' Counts rows by reading the whole result set; the Integer count is widened to Decimal, and a
  ''' SqlException gives 0.
  ''' </summary>
  Function NumRows(ByVal SQL As String) As Decimal
    Dim Query As SqlConnection
    Dim numQuery As Integer = 0
    Try
      Query = New SqlConnection(mConnString)
      Query.Open()
      Dim QueryCommand As New SqlCommand(SQL, Query)
      QueryCommand.CommandTimeout = 200
      Dim Reader As SqlDataReader = QueryCommand.ExecuteReader()

      While Reader.Read()
        numQuery = numQuery + 1
      End While

      Reader.Close()
      QueryCommand.Dispose()
      Query.Close()
      Query.Dispose()

      Return numQuery
    Catch ex As SqlException
      Query.Dispose()
      ErrorLog.AppEventLog(ex, SQL)
      Return 0
    End Try

  End Function

  ''' <summary>
  ''' True means only that no SqlException occurred, not that any row was affected.
  ''' </summary>
  Function NonQuery(ByVal SQL As String) As Boolean
    Dim Query As SqlConnection
    Dim QueryCommand As SqlCommand
    Dim Reader As SqlDataReader
    Try
      Query = New SqlConnection(mConnString)
      Query.Open()
      QueryCommand = New SqlCommand(SQL, Query)
      QueryCommand.CommandTimeout = 200
      QueryCommand.ExecuteNonQuery()
      QueryCommand.Dispose()
      Query.Close()
      Query.Dispose()

      Return True
    Catch ex As SqlException
      Query.Dispose()
      ErrorLog.AppEventLog(ex, SQL)
      Return False
    End Try

  End Function

  ''' <summary>
  ''' The setting and table values are placed into the SQL as given, so setting may be a column
  ''' expression. With decrypt set, that expression is wrapped in DECRYPTBYPASSPHRASE and converted
  ''' to VARCHAR(MAX), so the result comes back as text.
  ''' </summary>
  Function GetSetting(ByVal setting As String, Optional ByVal table As String = "settings_pos", Optional ByVal decrypt As Boolean = False, Optional ByVal terminal As String = "")
    If decrypt Then
      setting = "CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE'," & setting & "))"
    End If

    Dim where As String = ""

    ' Without a terminal every row is read, and SelectString keeps the last one.
    If terminal <> "" Then
      where = " WHERE terminal_id = '" & EscapeString(terminal) & "'"
    End If

    Dim sSQL As String = "SELECT " & setting & " FROM " & table & where
    Return SelectString(sSQL, 0)
  End Function

  ''' <summary>
  ''' A result of 0 means either no match or a query error, because SelectInteger returns 0 in both
  ''' cases.
  ''' </summary>
  Function GetTerminalID(ByVal terminal As String) As Integer
    Dim sSQL As String = "SELECT terminal_id FROM settings_terminals WHERE terminal = '" & EscapeString(terminal) & "'"
    Return SelectInteger(sSQL, 0)
  End Function

  Function GetSettingNum(ByVal setting As String, Optional ByVal table As String = "settings_pos")
    Dim sSQL As String = "SELECT " & setting & " FROM " & table
    Return SelectDecimal(sSQL, 0)
  End Function

  ''' <summary>
  ''' "True" is stored as 'Y' and "False" as 'N', matching DownloadSettingBoolean; any other text is
  ''' stored escaped, as given. The NonQuery result is ignored, so a failed update is only logged.
  ''' </summary>
  Sub UpdateSetting(ByVal terminalID As Integer, ByVal setting As String, ByVal value As String)
    If value = "False" Then
      value = "N"
    ElseIf value = "True" Then
      value = "Y"
    End If

    Dim sSQL As String = "UPDATE settings_terminals SET " & QuoteIdentifier(setting) & " = '" & EscapeString(value) & "' WHERE terminal_id = " & terminalID

      NonQuery(sSQL)

  End Sub

  Function DownloadSettingString(terminalID As Integer, setting As String) As String
    Dim value As String
    Dim sSQL As String = "SELECT " & QuoteIdentifier(setting) & " FROM settings_terminals WHERE terminal_id = " & terminalID

    value = SelectString(sSQL, 0)

    Return value
  End Function

  Function DownloadSettingNum(terminalID As Integer, setting As String) As Decimal
    Dim value As Decimal
    Dim sSQL As String = "SELECT " & QuoteIdentifier(setting) & " FROM settings_terminals WHERE terminal_id = " & terminalID

    value = SelectDecimal(sSQL, 0)

    Return value
  End Function

  Function DownloadSettingBoolean(terminalID As Integer, setting As String) As Boolean
    Dim value As String
    Dim sSQL As String = "SELECT " & QuoteIdentifier(setting) & " FROM settings_terminals WHERE terminal_id = " & terminalID

    value = SelectString(sSQL, 0)
    ' Only the exact text "Y" counts as True; "N", null, no row or a query error all give False.
    If value = "Y" Then
      Return True
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' Doubles each single quote for a T-SQL literal, so it's becomes it''s. Both Nothing and empty
  ''' return an empty string, because VB compares Nothing as equal to "".
  ''' </summary>
  Function EscapeString(s As String) As String
    If s <> "" Then
      If s.IndexOf("'") >= 0 Then
        s = s.Replace("'", "''")
      End If
      Return s
    Else
      Return ""
    End If
  End Function

  ''' <summary>
  ''' Wraps the name in brackets and doubles any closing bracket inside it, so a]b becomes [a]]b];
  ''' Nothing becomes [].
  ''' </summary>
  Private Function QuoteIdentifier(ByVal name As String) As String
    If name Is Nothing Then
      name = ""
    End If
    Return "[" & name.Replace("]", "]]") & "]"
  End Function

End Class
