Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports MySql.Data.MySqlClient

''' <summary>
''' A private MariaDB (Debian's mariadb-server) for the tests of the remote MySQL databases: a temp
''' data folder, a free loopback port, database "remote" from 002_AlviNia/src/Schema/remote.sql and a
''' user pos/pos. Stopped, and its folder removed, when the tests end.
''' </summary>
Public Class MariaDbServer
    Implements IDisposable

    ''' <summary>
    ''' Logs in as pos to database remote; it is assigned only after the schema has loaded.
    ''' </summary>
    Public ReadOnly ConnString As String
    ''' <summary>
    ''' A GUID in "N" form (32 hex digits, no dashes) gives each server its own folder, so two
    ''' instances never share data files.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "mariadb-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly server As Process

    Public Sub New()
        ' GalleTia's ErrorLog, which AlviNia logs through, writes to logs\obtador.log under the current folder.
        Directory.CreateDirectory("logs")
        ' Creates the system tables in the new folder; normal root authentication lets the root
        ' connection below log in over TCP with an empty password.
        Run("mariadb-install-db", "--no-defaults --user=" & Environment.UserName & " --auth-root-authentication-method=normal --skip-test-db --datadir=" & dir)
        ' Port 0 makes the system choose a free loopback port; the listener is stopped right away
        ' so that mariadbd can bind the same port.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        ' The daemon is taken from /usr/sbin when it exists there, otherwise from PATH.
        server = Process.Start(New ProcessStartInfo(If(File.Exists("/usr/sbin/mariadbd"), "/usr/sbin/mariadbd", "mariadbd"),
            "--no-defaults --user=" & Environment.UserName & " --datadir=" & dir & " --bind-address=127.0.0.1 --port=" & port &
            " --socket=" & dir & "/mysqld.sock --pid-file=" & dir & "/mysqld.pid --log-error=" & dir & "/error.log") With {.UseShellExecute = False})
        Dim root As String = "server=127.0.0.1;port=" & port & ";user id=root;password=;"
        ' Up to 100 tries, 200 ms apart, give the server about 20 s to accept connections; the
        ' filter lets the 100th MySqlException propagate instead of being swallowed.
        For i As Integer = 1 To 100
            Try
                Using conn As New MySqlConnection(root)
                    conn.Open()
                    Dim script As New MySqlScript(conn, "CREATE DATABASE remote; CREATE USER 'pos'@'127.0.0.1' IDENTIFIED BY 'pos'; " &
                        "GRANT ALL ON remote.* TO 'pos'@'127.0.0.1'; USE remote; " & File.ReadAllText("remote.sql"))
                    script.Execute()
                End Using
                Exit For
            Catch ex As MySqlException When i < 100
                Threading.Thread.Sleep(200)
            End Try
        Next
        ConnString = "server=127.0.0.1;port=" & port & ";username=pos;password=pos;database=remote"
    End Sub

    Private Shared Sub Run(ByVal exe As String, ByVal args As String)
        ' Stdout is read to its end before WaitForExit, so the child cannot block on a full pipe
        ' while this process waits for it to exit.
        Using p As Process = Process.Start(New ProcessStartInfo(exe, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            ' A nonzero exit code throws, so the constructor fails before it starts a server on a
            ' folder that was never set up.
            If p.ExitCode <> 0 Then Throw New InvalidOperationException(exe & " failed: " & p.ExitCode)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill is skipped when the server has already exited; waiting for the exit releases its
        ' files before the folder is deleted.
        If Not server.HasExited Then server.Kill()
        server.WaitForExit()
        Directory.Delete(dir, True)
    End Sub
End Class
