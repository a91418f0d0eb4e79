' Wraps MySQL access in helpers that each open a fresh connection from the stored connection
' string, run one statement, then close and dispose it. A MySqlException becomes a logged error
' plus a fallback value: Nothing, 0 or False. The scalar readers scan every returned row and keep
' the last value, so a multi-row query still yields one value. mConn, mCommand and mReader are
' fields reused by every method, so calls on one instance must not overlap. GetSetting and
' GetSettingNum build on SelectString and SelectDecimal to read a named column of settings_pos.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.ComponentModel

Public Class Query
    Private mConnString As String
    Private mConn As New MySqlConnection
    Private mCommand As MySqlCommand
    Private mAdapter As New MySqlDataAdapter()
    Private mReader As MySqlDataReader
    Private mError As String
    Public ReadOnly Property _Error()
        Get
            Return (mError)
        End Get
    End Property

    Public Sub New(ByVal myConnString As String)
        mConnString = myConnString
        mConn = New MySqlConnection(mConnString)
    End Sub

    ''' <summary>
    ''' Returns the filled DataTable, or Nothing when the query raises a MySqlException.
    ''' </summary>
    Public Function SelectAll(ByVal SQL As String) As DataTable
        Dim mTable As New DataTable

        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()

            mAdapter.SelectCommand = New MySqlCommand(SQL, mConn)
            mAdapter.Fill(mTable)
            mConn.Close()
            mConn.Dispose()
            mAdapter.Dispose()

            SelectAll = mTable

        Catch ex As MySqlException
            mConn.Dispose()
            AppEventLog(ex, SQL)
            SelectAll = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the value at column index from the last row where it is not NULL, turned into text
    ''' according to the column's type name. No rows or all NULL gives "", and a MySqlException
    ''' gives Nothing.
    ''' </summary>
    Public Function SelectString(ByVal SQL As String, ByVal index As Integer) As String
        Dim result As String = ""

        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()

            mCommand = New MySqlCommand(SQL, mConn)
            mCommand.CommandTimeout = 200
            mReader = mCommand.ExecuteReader()

            If mReader.HasRows Then
                ' Every row is read and each non-NULL value overwrites result, so rows "a", NULL,
                ' "b" give "b".
                While mReader.Read()
                    If Not mReader.IsDBNull(index) Then
                        If mReader.GetDataTypeName(index) = "text" Or mReader.GetDataTypeName(index) = "bpchar" Or mReader.GetDataTypeName(index) = "varchar" Then
                            result = mReader.GetString(index)
                        ElseIf mReader.GetDataTypeName(index) = "numeric" Then
                            result = mReader.GetDecimal(index)
                        ElseIf mReader.GetDataTypeName(index) = "int" Or mReader.GetDataTypeName(index) = "bigint" Then
                            result = mReader.GetValue(index)
                        Else
                            result = mReader.GetString(index)
                        End If
                    End If
                End While
            End If

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

            SelectString = result
        Catch ex As MySqlException
            AppEventLog(ex, SQL)
            mConn.Dispose()
            SelectString = Nothing
        End Try

    End Function

    Public Function SelectInteger(ByVal SQL As String, ByVal index As Integer) As Integer
        Dim result As Integer

        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(SQL, mConn)
            mCommand.CommandTimeout = 200
            mReader = mCommand.ExecuteReader()

            If mReader.HasRows Then
                While mReader.Read()
                    ' A NULL reads as DBNull, whose text is empty, so NULL rows are skipped; the
                    ' last non-empty value wins, and no rows leaves 0.
                    If mReader.GetValue(index).ToString <> "" Then result = mReader.GetValue(index)
                End While
            End If

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

            SelectInteger = result
        Catch ex As MySqlException
            mConn.Dispose()
            AppEventLog(ex, SQL)
            SelectInteger = 0
        End Try

    End Function

    ''' <summary>
    ''' Returns the command timeout, 200, when any row has a non-empty value at index. It returns 0
    ''' otherwise or on a MySqlException, and never returns the column's own value.
    ''' </summary>
    Public Function SelectTimeout(ByVal SQL As String, ByVal index As Integer) As Integer
        Dim result As Integer

        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(SQL, mConn)
            mCommand.CommandTimeout = 200
            mReader = mCommand.ExecuteReader()

            If mReader.HasRows Then
                While mReader.Read()
                    If mReader.GetValue(index).ToString <> "" Then result = mCommand.CommandTimeout
                End While
            End If

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

            SelectTimeout = result
        Catch ex As MySqlException
            mConn.Dispose()
            AppEventLog(ex, SQL)
            SelectTimeout = 0
        End Try

    End Function

    ''' <summary>
    ''' Same row scan as SelectString but into a Decimal. Text columns go through VB
    ''' string-to-Decimal conversion, so non-numeric text raises an InvalidCastException, which the
    ''' MySqlException handler does not catch.
    ''' </summary>
    Public Function SelectDecimal(ByVal SQL As String, ByVal index As Integer) As Decimal
        Dim result As Decimal

        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(SQL, mConn)
            mCommand.CommandTimeout = 200
            mReader = mCommand.ExecuteReader()

            If mReader.HasRows Then
                While mReader.Read()
                    If Not mReader.IsDBNull(index) Then
                        If mReader.GetDataTypeName(index) = "text" Or mReader.GetDataTypeName(index) = "bpchar" Or mReader.GetDataTypeName(index) = "varchar" Then
                            result = mReader.GetString(index)
                        ElseIf mReader.GetDataTypeName(index) = "numeric" Then
                            result = mReader.GetDecimal(index)
                        ElseIf mReader.GetDataTypeName(index) = "int" Or mReader.GetDataTypeName(index) = "bigint" Then
                            result = mReader.GetValue(index)
                        Else
                            result = mReader.GetString(index)
                        End If
                    End If
                End While
            End If

            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

            SelectDecimal = result
        Catch ex As MySqlException
            mConn.Dispose()
            AppEventLog(ex, SQL)
            SelectDecimal = 0
        End Try

    End Function

    ''' <summary>
    ''' Counts rows by reading them all and returns the count widened to Decimal; a MySqlException
    ''' yields 0.
    ''' </summary>
    Public Function NumRows(ByVal SQL As String) As Decimal
        Dim result As Integer
        result = 0
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(SQL, mConn)
            mCommand.CommandTimeout = 200
            mReader = mCommand.ExecuteReader()

            While mReader.Read()
                result += 1
            End While


            mReader.Close()
            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

            NumRows = result
        Catch ex As MySqlException
            mConn.Dispose()
            AppEventLog(ex, SQL)
            NumRows = 0
        End Try

    End Function

    ''' <summary>
    ''' Returns True when the statement ran and False on a MySqlException; the affected-row count is
    ''' discarded.
    ''' </summary>
    Public Function NonQuery(ByVal SQL As String) As Boolean
        Try
            mConn = New MySqlConnection(mConnString)
            mConn.Open()
            mCommand = New MySqlCommand(SQL, mConn)
            mCommand.CommandTimeout = 200
            mCommand.ExecuteNonQuery()

            mCommand.Dispose()
            mConn.Close()
            mConn.Dispose()

            NonQuery = True
        Catch ex As MySqlException
            mConn.Dispose()
            AppEventLog(ex, SQL)
            NonQuery = False
        End Try

    End Function

    Public Function GetSetting(ByVal setting As String)
        Dim SQL As String

        ' The setting name becomes a column name in the statement, so it must name a column of
        ' settings_pos. With several rows the last row's value wins, and the untyped function
        ' returns Object.
        SQL = "SELECT " & setting & " FROM settings_pos"

        GetSetting = SelectString(SQL, 0)
    End Function

    Public Function GetSettingNum(ByVal setting As String)
        Dim SQL As String

        SQL = "SELECT " & setting & " FROM settings_pos"

        GetSettingNum = SelectDecimal(SQL, 0)
    End Function

    Public Function EscapeString(ByVal s As String) As String
        Dim _result As String

        ' In VB, Nothing compares equal to "", so both null and empty input return "" without
        ' calling MySqlHelper.EscapeString.
        If s = "" Then
            _result = ""
        Else
            _result = MySqlHelper.EscapeString(s)
        End If

        Return _result
    End Function



End Class
