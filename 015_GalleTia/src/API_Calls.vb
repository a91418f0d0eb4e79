''' <summary>
''' Each method inserts one queue_api row whose one-letter type code marks the request: C charge, R
''' refund, P pre-auth, Q pre-auth charge, O offline, G gratuity, B batch, V void. Whatever reads
''' the table has to use the same letters.
''' </summary>
Friend Class API_Calls
    ''' <summary>
    ''' This field is shared by every method on the instance, so the logged statement is the last
    ''' one assigned on this instance.
    ''' </summary>
    Private sql As String
    ''' <summary>
    ''' Sec is created with each API_Calls instance; none of the queue methods here call it.
    ''' </summary>
    Dim Sec As New Security
    Dim DBConn As New DBConn
    ''' <summary>
    ''' DB is built in New from the same connection string, but each queue method opens its own
    ''' SqlConnection rather than going through DB.
    ''' </summary>
    Dim DB As Database

    ''' <summary>
    ''' Only the connection string is kept between calls. Every queue method makes, opens and closes
    ''' its own SqlConnection from it, so no connection stays open on the instance.
    ''' </summary>
    Private DBConnStr As String

    ''' <summary>
    ''' The constructor stores connStr and builds DB from it, but it opens nothing. A bad server or
    ''' login only shows up when a queue method calls Open, where it is logged and the method
    ''' returns 0.
    ''' </summary>
    Public Sub New(ByVal connStr As String)
        DBConnStr = connStr
        DB = New Database(connStr)
    End Sub

    Public Function Queue_Call_Charge(ByVal terminal_num As String, ByVal amount As Decimal, ByVal invoice As String, ByVal offline As API.OfflineMode) As Integer
        ' The connection object is created before the Try. An exception from the SqlConnection
        ' constructor, such as a malformed connection string, reaches the caller instead of being
        ' logged.
        Dim con As New SqlClient.SqlConnection(DBConnStr)

        With con

            Try
                ' A freshly created SqlConnection is Closed, so this branch opens it on every
                ' call.
                If .State = ConnectionState.Closed Then
                    .Open()
                End If

                ' Setting sql before each command lets the Catch log the statement that failed:
                ' the INSERT text if the insert throws, the SELECT text if the id lookup throws.
                ' If Open itself fails, sql still holds whatever an earlier call on this instance
                ' left in it, or Nothing on the first call.
                sql = "INSERT INTO [queue_api] ([terminal_num], [type], [amount], [invoice], [offline]) VALUES (@terminal_num, @type, @amount, @invoice, @offline)"
                Dim cmd As New SqlClient.SqlCommand(sql, con)
                ' A Nothing terminal_num or invoice gives a parameter with no value.
                ' ExecuteNonQuery then throws because the parameter was not supplied, and the
                ' method logs and returns 0.
                cmd.Parameters.AddWithValue("@terminal_num", terminal_num)
                ' The type letter is bound as a parameter, so Charge, Refund and PreAuth send
                ' identical INSERT text and differ only in this value.
                cmd.Parameters.AddWithValue("@type", "C")
                ' AddWithValue infers a decimal parameter from the Decimal argument, so the amount
                ' is not sent through floating point.
                cmd.Parameters.AddWithValue("@amount", amount)
                cmd.Parameters.AddWithValue("@invoice", invoice)
                ' The OfflineMode enum is sent as its underlying numeric value.
                cmd.Parameters.AddWithValue("@offline", offline)
                ' The affected-row count is discarded; success is taken to mean that no exception
                ' was thrown.
                cmd.ExecuteNonQuery()

                ' @@IDENTITY must run on the same open connection as the INSERT. It reports the
                ' last identity created in this session in any scope, so identity inserts made by
                ' triggers would change it.
                sql = "SELECT @@IDENTITY"
                cmd = New SqlClient.SqlCommand(sql, con)
                ' ExecuteScalar returns a numeric object that is converted to Integer. Ids beyond
                ' Integer range throw into the Catch after the row is already inserted.
                Dim response_id As Integer = cmd.ExecuteScalar
                ' Returning from inside the Try still runs Finally, so the connection is closed
                ' after the id has been read.
                Return response_id

            Catch ex As Exception
                ' No Return follows the logging, so the function returns 0 when the insert or the
                ' id lookup fails.
                AppEventLog(ex, sql)
            Finally
                ' Close runs on every path, whether the insert succeeded, returned, or failed and
                ' was logged.
                .Close()
            End Try
        End With
    End Function

    ''' <summary>
    ''' Same contract as Queue_Call_Charge: the row id on success, 0 after a logged failure. Only
    ''' the type letter R differs.
    ''' </summary>
    Public Function Queue_Call_Refund(ByVal terminal_num As String, ByVal amount As Decimal, ByVal invoice As String, ByVal offline As API.OfflineMode) As Integer
        Dim con As New SqlClient.SqlConnection(DBConnStr)

        With con

            Try
                If .State = ConnectionState.Closed Then
                    .Open()
                End If

                sql = "INSERT INTO [queue_api] ([terminal_num], [type], [amount], [invoice], [offline]) VALUES (@terminal_num, @type, @amount, @invoice, @offline)"
                Dim cmd As New SqlClient.SqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@terminal_num", terminal_num)
                cmd.Parameters.AddWithValue("@type", "R")
                cmd.Parameters.AddWithValue("@amount", amount)
                cmd.Parameters.AddWithValue("@invoice", invoice)
                cmd.Parameters.AddWithValue("@offline", offline)
                cmd.ExecuteNonQuery()

                sql = "SELECT @@IDENTITY"
                cmd = New SqlClient.SqlCommand(sql, con)
                Dim response_id As Integer = cmd.ExecuteScalar
                Return response_id

            Catch ex As Exception
                AppEventLog(ex, sql)
            Finally
                .Close()
            End Try
        End With
    End Function


    ''' <summary>
    ''' Writes the same five columns as a charge, with type P, and returns the new id or 0.
    ''' </summary>
    Public Function Queue_Call_PreAuth(ByVal terminal_num As String, ByVal amount As Decimal, ByVal invoice As String, ByVal offline As API.OfflineMode) As Integer
        Dim con As New SqlClient.SqlConnection(DBConnStr)

        With con
            Try
                If .State = ConnectionState.Closed Then
                    .Open()
                End If

                sql = "INSERT INTO [queue_api] ([terminal_num], [type], [amount], [invoice], [offline]) VALUES (@terminal_num, @type, @amount, @invoice, @offline)"
                Dim cmd As New SqlClient.SqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@terminal_num", terminal_num)
                cmd.Parameters.AddWithValue("@type", "P")
                cmd.Parameters.AddWithValue("@amount", amount)
                cmd.Parameters.AddWithValue("@invoice", invoice)
                cmd.Parameters.AddWithValue("@offline", offline)
                cmd.ExecuteNonQuery()

                sql = "SELECT @@IDENTITY"
                cmd = New SqlClient.SqlCommand(sql, con)
                Dim response_id As Integer = cmd.ExecuteScalar
                Return response_id

            Catch ex As Exception
                AppEventLog(ex, sql)
            Finally
                .Close()
            End Try
        End With
    End Function

    ''' <summary>
    ''' trans_id is written exactly as passed. Nothing here checks that it matches an existing
    ''' queue_api row or transaction.
    ''' </summary>
    Public Function Queue_Call_PreAuthCharge(ByVal terminal_num As String, ByVal amount As Decimal, ByVal invoice As String, ByVal offline As API.OfflineMode, ByVal trans_id As String) As Integer
        Dim con As New SqlClient.SqlConnection(DBConnStr)

        With con
            Try
                If .State = ConnectionState.Closed Then
                    .Open()
                End If

                ' This differs from a plain pre-auth only by the trans_id column and type Q.
                sql = "INSERT INTO [queue_api] ([terminal_num], [type], [amount], [invoice], [offline], [trans_id]) VALUES (@terminal_num, @type, @amount, @invoice, @offline, @trans_id)"
                Dim cmd As New SqlClient.SqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@terminal_num", terminal_num)
                cmd.Parameters.AddWithValue("@type", "Q")
                cmd.Parameters.AddWithValue("@amount", amount)
                cmd.Parameters.AddWithValue("@invoice", invoice)
                cmd.Parameters.AddWithValue("@offline", offline)
                ' As with the other string parameters, a Nothing trans_id makes the insert throw,
                ' so the method logs and returns 0.
                cmd.Parameters.AddWithValue("@trans_id", trans_id)
                cmd.ExecuteNonQuery()

                sql = "SELECT @@IDENTITY"
                cmd = New SqlClient.SqlCommand(sql, con)
                Dim response_id As Integer = cmd.ExecuteScalar
                Return response_id

            Catch ex As Exception
                AppEventLog(ex, sql)
            Finally
                .Close()
            End Try
        End With
    End Function

    ''' <summary>
    ''' Only terminal_num and trans_id come from the caller. The returned id identifies this O row,
    ''' not the row that trans_id refers to.
    ''' </summary>
    Public Function Queue_Call_Offline(ByVal terminal_num As String, ByVal trans_id As String) As Integer
        Dim con As New SqlClient.SqlConnection(DBConnStr)

        With con

            Try
                If .State = ConnectionState.Closed Then
                    .Open()
                End If

                ' Amount, invoice and offline are omitted, so those columns take their table
                ' defaults.
                sql = "INSERT INTO [queue_api] ([terminal_num], [type], [trans_id]) VALUES (@terminal_num, @type, @trans_id)"
                Dim cmd As New SqlClient.SqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@terminal_num", terminal_num)
                cmd.Parameters.AddWithValue("@type", "O")
                cmd.Parameters.AddWithValue("@trans_id", trans_id)
                cmd.ExecuteNonQuery()

                sql = "SELECT @@IDENTITY"
                cmd = New SqlClient.SqlCommand(sql, con)
                Dim response_id As Integer = cmd.ExecuteScalar
                Return response_id

            Catch ex As Exception
                AppEventLog(ex, sql)
            Finally
                .Close()
            End Try
        End With
    End Function

    ''' <summary>
    ''' The gratuity row carries an amount and a trans_id but no invoice or offline value, so those
    ''' columns get whatever the table supplies.
    ''' </summary>
    Public Function Queue_Call_Gratuity(ByVal terminal_num As String, ByVal amount As Decimal, ByVal transID As String) As Integer
        Dim con As New SqlClient.SqlConnection(DBConnStr)

        With con
            Try
                If .State = ConnectionState.Closed Then
                    .Open()
                End If

                sql = "INSERT INTO [queue_api] ([terminal_num], [type], [amount], [trans_id]) VALUES (@terminal_num, @type, @amount, @trans_id)"
                Dim cmd As New SqlClient.SqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@terminal_num", terminal_num)
                cmd.Parameters.AddWithValue("@type", "G")
                cmd.Parameters.AddWithValue("@amount", amount)
                ' The caller's transID argument is bound to @trans_id, the same column the
                ' offline, void and pre-auth charge methods fill.
                cmd.Parameters.AddWithValue("@trans_id", transID)
                cmd.ExecuteNonQuery()

                sql = "SELECT @@IDENTITY"
                cmd = New SqlClient.SqlCommand(sql, con)
                Dim response_id As Integer = cmd.ExecuteScalar
                Return response_id

            Catch ex As Exception
                AppEventLog(ex, sql)
            Finally
                .Close()
            End Try
        End With
    End Function

    ''' <summary>
    ''' Takes only a terminal number, so two batch calls for the same terminal insert two separate B
    ''' rows with different ids.
    ''' </summary>
    Public Function Queue_Call_Batch(ByVal terminal_num As String) As Integer
        Dim con As New SqlClient.SqlConnection(DBConnStr)

        With con

            Try
                If .State = ConnectionState.Closed Then
                    .Open()
                End If

                ' Only the terminal and the type are stored, so a batch row refers to no
                ' transaction.
                sql = "INSERT INTO [queue_api] ([terminal_num], [type]) VALUES (@terminal_num, @type)"
                Dim cmd As New SqlClient.SqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@terminal_num", terminal_num)
                cmd.Parameters.AddWithValue("@type", "B")
                cmd.ExecuteNonQuery()

                sql = "SELECT @@IDENTITY"
                cmd = New SqlClient.SqlCommand(sql, con)
                ' As in the other methods, ids beyond Integer range throw here after the batch row
                ' already exists, and the method logs and returns 0.
                Dim response_id As Integer = cmd.ExecuteScalar
                Return response_id

            Catch ex As Exception
                AppEventLog(ex, sql)
            Finally
                .Close()
            End Try
        End With
    End Function

    ''' <summary>
    ''' Uses the same column set as Queue_Call_Offline. The two kinds of row differ only in the
    ''' letter, V versus O.
    ''' </summary>
    Public Function Queue_Call_Void(ByVal terminal_num As String, ByVal transID As String) As Integer
        Dim con As New SqlClient.SqlConnection(DBConnStr)

        With con

            Try
                If .State = ConnectionState.Closed Then
                    .Open()
                End If

                sql = "INSERT INTO [queue_api] ([terminal_num], [type], [trans_id]) VALUES (@terminal_num, @type, @trans_id)"
                Dim cmd As New SqlClient.SqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@terminal_num", terminal_num)
                cmd.Parameters.AddWithValue("@type", "V")
                cmd.Parameters.AddWithValue("@trans_id", transID)
                cmd.ExecuteNonQuery()

                sql = "SELECT @@IDENTITY"
                cmd = New SqlClient.SqlCommand(sql, con)
                Dim response_id As Integer = cmd.ExecuteScalar
                ' The id returned is that of the new V row, so the caller receives a different id
                ' from the transID it passed in.
                Return response_id

            Catch ex As Exception
                AppEventLog(ex, sql)
            Finally
                .Close()
            End Try
        End With
    End Function

End Class
