Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions

''' <summary>
''' Starts the SQL Server stand-in (stubs/SqlServer) once per test run on a free loopback port with a
''' temporary data folder, and stops it when the test process ends.
''' </summary>
Public Module SqlStandIn
    Private ReadOnly gate As New Object
    Private server As Process
    Private serverPort As Integer
    Private dataDir As String

    ''' <summary>The folder holding POS.slnx, found by walking up from the test assembly.</summary>
    Public Function RepoRoot() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While d IsNot Nothing AndAlso Not File.Exists(Path.Combine(d.FullName, "POS.slnx"))
            d = d.Parent
        End While
        If d Is Nothing Then Throw New InvalidOperationException("POS.slnx not found above " & AppDomain.CurrentDomain.BaseDirectory)
        Return d.FullName
    End Function

    ''' <summary>The stand-in's port; starts it on first use.</summary>
    Public ReadOnly Property Port As Integer
        Get
            SyncLock gate
                If server Is Nothing OrElse server.HasExited Then Start()
                Return serverPort
            End SyncLock
        End Get
    End Property

    ''' <summary>The server value for a connection string or the registry: "127.0.0.1,PORT".</summary>
    Public ReadOnly Property ServerName As String
        Get
            Return "127.0.0.1," & Port
        End Get
    End Property

    Public Function ConnectionString(ByVal database As String) As String
        Return "server=" & ServerName & ";uid=sa;pwd=standin;database=" & database & ";Connect Timeout=5"
    End Function

    ''' <summary>Creates the database anew (dropping an earlier one of that name), runs the T-SQL script
    ''' file on it (batches split at GO lines; a path relative to the repository root is taken), and
    ''' returns its connection string.</summary>
    Public Function CreateDatabase(ByVal database As String, Optional ByVal scriptPath As String = Nothing) As String
        Using conn As New SqlConnection(ConnectionString("master"))
            conn.Open()
            Dim drop As New SqlCommand("DROP DATABASE [" & database & "]", conn)
            Try
                drop.ExecuteNonQuery()
            Catch ex As SqlException
            End Try
            Call New SqlCommand("CREATE DATABASE [" & database & "]", conn).ExecuteNonQuery()
        End Using
        If scriptPath IsNot Nothing Then RunScript(database, scriptPath)
        Return ConnectionString(database)
    End Function

    Public Sub RunScript(ByVal database As String, ByVal scriptPath As String)
        If Not Path.IsPathRooted(scriptPath) Then scriptPath = Path.Combine(RepoRoot(), scriptPath)
        Using conn As New SqlConnection(ConnectionString(database))
            conn.Open()
            For Each batch As String In Regex.Split(File.ReadAllText(scriptPath), "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                If batch.Trim() <> "" Then Call New SqlCommand(batch, conn).ExecuteNonQuery()
            Next
        End Using
    End Sub

    Private Sub Start()
        Dim root As String = RepoRoot()
        Dim dll As String = Path.Combine(root, "stubs", "SqlServer", "bin", "Debug", "SqlServerStandIn.dll")
        If Not File.Exists(dll) Then
            Dim build As Process = Process.Start(New ProcessStartInfo("dotnet", "build """ & Path.Combine(root, "stubs", "SqlServer") & """ -nologo -v q") With {.UseShellExecute = False})
            build.WaitForExit()
        End If
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        serverPort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        dataDir = Path.Combine(Path.GetTempPath(), "sqlstandin-" & Guid.NewGuid().ToString("N"))
        Dim psi As New ProcessStartInfo("dotnet", """" & dll & """ --port " & serverPort & " --data """ & dataDir & """ --parent " & Process.GetCurrentProcess().Id) With {.UseShellExecute = False}
        server = Process.Start(psi)
        AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf StopServer
        AddHandler AppDomain.CurrentDomain.DomainUnload, AddressOf StopServer
        Dim until As DateTime = Now.AddSeconds(30)
        Do
            Try
                Using c As New TcpClient("127.0.0.1", serverPort)
                End Using
                Exit Do
            Catch ex As SocketException
                If Now > until OrElse server.HasExited Then Throw New InvalidOperationException("SQL Server stand-in did not start: " & dll)
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    Private Sub StopServer(ByVal sender As Object, ByVal e As EventArgs)
        SyncLock gate
            Try
                If server IsNot Nothing AndAlso Not server.HasExited Then server.Kill()
                server?.WaitForExit(5000)
                If dataDir IsNot Nothing AndAlso Directory.Exists(dataDir) Then Directory.Delete(dataDir, True)
            Catch ex As Exception
            End Try
            server = Nothing
        End SyncLock
    End Sub
End Module
