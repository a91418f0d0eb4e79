' Builds the SQL Server connection string and reads other settings stored as values under
' HKCU\SOFTWARE\CYBEMEX. returnConnString creates that key on first run and returns the sentinel
' "CONN NOT SET!" while no server value exists. Otherwise it chooses Windows or SQL login, and for
' SQL login it decrypts the stored password with Security.AES_Decrypt and DB_PASSWORD_KEY.
' returnServer and returnTerminal each read one value. Exceptions go to AppEventLog instead of
' reaching the caller.
Imports Microsoft.Win32

Friend Class DBConn
    Public Function returnConnString() As String
        Dim server As String
        Dim database As String
        Dim uid As String
        Dim pwd As String

        Dim Sec As New Security
        ' Write access is needed so CreateSubKey can add the CYBEMEX key on first run.
        Dim sk As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE", True)

        Try
            Dim cybemexReg As RegistryKey = sk.OpenSubKey("CYBEMEX", True)
            If IsNothing(cybemexReg) Then
                cybemexReg = sk.CreateSubKey("CYBEMEX")
            End If

            ' Or evaluates both sides. A missing server value compares equal to "" in VB, so a
            ' freshly created empty key also ends here with the sentinel string that callers can
            ' test for.
            If cybemexReg.ValueCount = 0 Or cybemexReg.GetValue("server") = "" Then
                sk.Close()
                cybemexReg.Close()
                Return "CONN NOT SET!"
            End If

            server = cybemexReg.GetValue("server")
            uid = cybemexReg.GetValue("uid")
            pwd = cybemexReg.GetValue("pwd")
            database = cybemexReg.GetValue("database")

            sk.Close()
            cybemexReg.Close()
        Catch ex As Exception
            AppEventLog(ex, "")
        End Try

        ' An empty uid selects Windows authentication. For example, server SRV1 and database POS
        ' give "server=SRV1;database=POS;Integrated Security=true;Connect Timeout=5", where the
        ' timeout is in seconds.
        If uid = "" Then
            Return "server=" & server & ";database=" & database & ";Integrated Security=true;Connect Timeout=5"
        Else
            ' pwd holds Base64 text that AES_Encrypt made with the same key. If decryption fails,
            ' AES_Decrypt logs the error and returns Nothing, so the pwd= segment comes out empty.
            Return "server=" & server & ";uid=" & uid & ";pwd=" & Sec.AES_Decrypt(pwd, Security.DB_PASSWORD_KEY) & ";database=" & database & ";Connect Timeout=5"
        End If

    End Function


    Public Function returnServer() As String

        Dim sk As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE", True)

        Try
            Dim cybemexReg As RegistryKey = sk.OpenSubKey("CYBEMEX", True)
            ' Assigning to the function name sets the result. If the CYBEMEX key is missing, the
            ' next call throws, the error is logged and the function returns Nothing.
            returnServer = cybemexReg.GetValue("server")

            sk.Close()
            cybemexReg.Close()
        Catch ex As Exception
            AppEventLog(ex, "")
            sk.Close()
        End Try
    End Function

    Public Function returnTerminal() As String

        Dim sk As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE", True)

        Try

            Dim cybemexReg As RegistryKey = sk.OpenSubKey("CYBEMEX", True)
            ' Follows the same pattern as returnServer. A missing key or value makes the function
            ' return Nothing.
            returnTerminal = cybemexReg.GetValue("terminal")

            sk.Close()
            cybemexReg.Close()
        Catch ex As Exception
            AppEventLog(ex, "")
            sk.Close()
        End Try

    End Function
End Class
