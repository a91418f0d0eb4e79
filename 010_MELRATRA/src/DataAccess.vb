Imports System.Data.SqlClient

''' <summary>
''' The unqualified data helpers that the Orders pieces call: each runs through a Query on the
''' main connection string (modGlobalVariables.mConnString).
''' </summary>
Public Module DataAccess

    Private Function Db() As Query
        Return New Query(modGlobalVariables.mConnString)
    End Function

    Public Function SelectString(ByVal SQL As String, Optional ByVal index As Integer = 0) As String
        Return Db().SelectString(SQL, index)
    End Function

    Public Function SelectDecimal(ByVal SQL As String, Optional ByVal index As Integer = 0) As Decimal
        Return Db().SelectDecimal(SQL, index)
    End Function

    Public Function SelectInteger(ByVal SQL As String, Optional ByVal index As Integer = 0) As Integer
        Return Db().SelectInteger(SQL, index)
    End Function

    Public Function NumRows(ByVal SQL As String) As Decimal
        Return Db().NumRows(SQL)
    End Function

    Public Function NonQuery(ByVal SQL As String) As Boolean
        Return Db().NonQuery(SQL)
    End Function

    Public Function GetSetting(ByVal setting As String, Optional ByVal table As String = "settings_pos", Optional ByVal decrypt As Boolean = False, Optional ByVal terminal As String = "")
        Return Db().GetSetting(setting, table, decrypt, terminal)
    End Function

    ''' <summary>
    ''' The first row that SQL (taking its one value as @id) returns, NULLs as "", or Nothing when
    ''' there is no row or the query fails.
    ''' </summary>
    Friend Function SelectRow(ByVal connStr As String, ByVal SQL As String, ByVal id As Integer) As String()
        Try
            Using conn As New SqlConnection(connStr), cmd As New SqlCommand(SQL, conn)
                cmd.Parameters.AddWithValue("@id", id)
                conn.Open()
                Using reader As SqlDataReader = cmd.ExecuteReader()
                    If Not reader.Read() Then Return Nothing
                    Dim row(reader.FieldCount - 1) As String
                    For i As Integer = 0 To reader.FieldCount - 1
                        row(i) = If(reader.IsDBNull(i), "", CStr(reader.GetValue(i)))
                    Next
                    Return row
                End Using
            End Using
        Catch ex As SqlException
            ErrorLog.AppEventLog(ex, SQL)
            Return Nothing
        End Try
    End Function

End Module

''' <summary>
''' The main connection string, read from the registry (HKCU\SOFTWARE\MELRATRA) on each use.
''' </summary>
Public Module modGlobalVariables

    Public ReadOnly Property mConnString As String
        Get
            Return Security.returnConnStr("")
        End Get
    End Property

End Module
