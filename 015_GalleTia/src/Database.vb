''' <summary>
''' Runs SQL text against the connection string passed to the constructor. Every query method opens
''' its own SqlConnection and closes it before returning, so calls share no open connection.
''' Failures are logged through AppEventLog together with the SQL and turned into return values
''' (Nothing, False or 0) instead of being thrown. StartDependency and StopDependency start and stop
''' the SqlDependency listener for the same string. Start must run before any dependency is
''' registered, and Stop should be called with the identical string.
''' </summary>
Friend Class Database

    Dim Sec As New Security
    Dim DBConn As New DBConn
    Private DBConnStr As String

    Public Sub New(ByVal connStr As String)
        ' Stored unchanged and used by every method, including SqlDependency.Start and Stop, which
        ' must match.
        DBConnStr = connStr
    End Sub

    '----------------------------------------------------------------------------------------------------------
    '------------------------------DATABASE SELECT FUNCTIONS---------------------------------------------------
    '----------------------------------------------------------------------------------------------------------

    Public Function SelectString(ByVal SQL As String, ByVal index As Integer) As String
        Dim val As String = ""
        Dim con As New SqlClient.SqlConnection(DBConnStr)

        With con
            Try
                If .State = ConnectionState.Closed Then
                    .Open()
                End If

                Dim cmd As New SqlClient.SqlCommand(SQL, con)
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                ' Each row overwrites val, so the result is column index of the last row. For rows
                ' yielding "a", "b", "c", the result is "c". No rows leave "", and an error gives
                ' Nothing.
                Do While (dr.Read())
                    val = dr.GetValue(index)
                Loop
                dr.Close()
                cmd.Dispose()

            Catch ex As Exception
                AppEventLog(ex, SQL)
                val = Nothing
            Finally
                .Close()
            End Try
        End With

        SelectString = val
    End Function

    Public Function NonQuery(ByVal SQL As String) As Boolean
        Dim con As New SqlClient.SqlConnection(DBConnStr)

        With con
            Try
                If .State() = ConnectionState.Closed Then
                    .Open()
                End If
                Dim cmd As New SqlClient.SqlCommand(SQL, con)
                ' The rows-affected count is ignored. True means only that no exception was
                ' raised.
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                Return True
            Catch ex As Exception
                AppEventLog(ex, SQL)
                Return False
            Finally
                .Close()
            End Try
        End With

    End Function


    Public Function NumRows(ByVal SQL As String) As Integer
        Dim val As Integer
        Dim con As New SqlClient.SqlConnection(DBConnStr)

        Try
            con = New SqlClient.SqlConnection(DBConnStr)
            con.Open()

            Dim cmd As New SqlClient.SqlCommand(SQL, con)
            ' Measured in seconds. The query is allowed 200 s because every row is read.
            cmd.CommandTimeout = 200
            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
            Do While (dr.Read())
                ' Counts rows on the client by reading each one, so the cost grows with the size
                ' of the result set.
                val += 1
            Loop
            dr.Close()
            cmd.Dispose()
            con.Close()
            Return val

        Catch ex As SqlClient.SqlException
            AppEventLog(ex, SQL)
            Return 0
        Finally
            con.Dispose()
        End Try

    End Function

    Public Function StartDependency() As Boolean
        Try
            SqlClient.SqlDependency.Start(DBConnStr)
            Return True
        Catch ex As Exception
            ' The text "cybemex.log" is written into the Query line of the log entry.
            AppEventLog(ex, "cybemex.log")
            Return False
        End Try
    End Function

    Public Function StopDependency() As Boolean
        Try
            SqlClient.SqlDependency.Stop(DBConnStr)
            Return True
        Catch ex As Exception
            AppEventLog(ex, "cybemex.log")
            Return False
        End Try
    End Function

End Class
