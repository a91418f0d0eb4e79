Imports System.Data.SqlClient

Public Class Database
    Private Sec As New Security
    Private DBConn As New DBConn
    Private DBConnStr As String

    Public Sub New(ByVal connStr As String)
        DBConnStr = connStr
    End Sub

    ''' <summary>
    ''' Handles select queries that returns a string value
    ''' </summary>
    ''' <param name="SQL">SELECT Query</param>
    ''' <param name="index">Specific resultset index</param>
    ''' <returns>Returns a string value from the database</returns>
    Function SelectString(ByVal SQL As String, ByVal index As Integer) As String
        Dim RetVal As String = ""
        Dim conn As New SqlConnection(DBConnStr)
        Try
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If

            Dim com As New SqlCommand(SQL, conn)
            Dim dr As SqlDataReader = com.ExecuteReader()
            While dr.Read()
                RetVal = dr.GetValue(index)
            End While
            dr.Close()
            com.Dispose()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, SQL)
            RetVal = Nothing
        Finally
            conn.Close()
        End Try
        Return RetVal
    End Function

    ''' <summary>
    ''' Handles non query requests to database
    ''' </summary>
    ''' <param name="SQL">Non query SQL</param>
    ''' <returns>True or False</returns>
    Function NonQuery(ByVal SQL As String) As Boolean
        Dim conn As New SqlConnection(DBConnStr)
        Try
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If

            Dim com As New SqlCommand(SQL, conn)
            com.ExecuteNonQuery()
            com.Dispose()
            Return True
        Catch ex As Exception
            ErrorLog.AppEventLog(ex, SQL)
            Return False
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Handles starting the dependency
    ''' </summary>
    ''' <returns>True or False</returns>
    Public Function StartDependency() As Boolean
        Try
            SqlDependency.Start(DBConnStr)
            Return True
        Catch ex As Exception
            ErrorLog.AppEventLog(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Handles stopping the dependency
    ''' </summary>
    ''' <returns>True or False</returns>
    Public Function StopDependency() As Boolean
        Try
            SqlDependency.Stop(DBConnStr)
            Return True
        Catch ex As Exception
            ErrorLog.AppEventLog(ex)
            Return False
        End Try
    End Function
End Class
