Imports Microsoft.Win32

''' <summary>
''' Reads database connection settings and a terminal value from the current user's SOFTWARE\OCPP
''' registry key, and each method closes the keys it opened.
''' </summary>
Public Class DBConn

    ''' <summary>
    ''' Builds the connection string from the server, uid, pwd and database values under
    ''' SOFTWARE\OCPP, and decrypts pwd with Security.AES_Decrypt using AES_KEY. It returns the text
    ''' "CONN NOT SET!" when the key has no values, when server is empty or when any step throws, so
    ''' callers must compare against that text before connecting.
    ''' </summary>
    Function returnConnString() As String
        Dim Sec As New Security
        Dim regSoftware As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE", True)
        Dim server, uid, pwd, database As String
        Try
            Dim regOCPP As RegistryKey = regSoftware.OpenSubKey("OCPP", True)
            ' On first run the OCPP subkey is created empty, so the check below then returns "CONN
            ' NOT SET!".
            If IsNothing(regOCPP) Then
                regOCPP = regSoftware.CreateSubKey("OCPP")
            End If
            ' VB's Or evaluates both sides, and a missing value comes back as Nothing, which
            ' compares equal to "".
            If regOCPP.ValueCount = 0 Or regOCPP.GetValue("server") = "" Then
                'CONN NOT SET
                regSoftware.Close()
                regOCPP.Close()
                Return "CONN NOT SET!"
            Else
                server = regOCPP.GetValue("server")
                uid = regOCPP.GetValue("uid")
                pwd = regOCPP.GetValue("pwd")
                database = regOCPP.GetValue("database")
                regSoftware.Close()
                regOCPP.Close()
            End If
        Catch ex As Exception
            ' A logged exception gives the same result as unset settings, so callers cannot tell
            ' the two cases apart.
            ErrorLog.AppEventLog(ex)
            Return "CONN NOT SET!"
        End Try
        ' For server "db1", uid "sa" and database "pay" this gives
        ' "server=db1;uid=sa;pwd=…;database=pay;Connect Timeout=5". The timeout caps the wait for
        ' an unreachable server at 5 seconds.
        Return "server=" & server & ";uid=" & uid & ";pwd=" & Sec.AES_Decrypt(pwd, Security.AES_KEY) & ";database=" & database & ";Connect Timeout=5"
    End Function

    ''' <summary>
    ''' Returns the stored server value without creating the key; if reading fails it logs the error
    ''' and returns Nothing.
    ''' </summary>
    Function returnServer() As String
        Dim regSoftware As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE", True)
        Dim regOCPPServer As String
        Try
            Dim regOCPP As RegistryKey = regSoftware.OpenSubKey("OCPP", True)
            regOCPPServer = regOCPP.GetValue("server")
            regSoftware.Close()
            regOCPP.Close()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex)
            regSoftware.Close()
        End Try
        Return regOCPPServer
    End Function

    ''' <summary>
    ''' Follows the same pattern for the "terminal" value; if OCPP is absent the exception path logs
    ''' and returns Nothing.
    ''' </summary>
    Function returnTerminal() As String
        Dim regSoftware As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE", True)
        Dim regOCPPTerminal As String
        Try
            Dim regOCPP As RegistryKey = regSoftware.OpenSubKey("OCPP", True)
            regOCPPTerminal = regOCPP.GetValue("terminal")
            regSoftware.Close()
            regOCPP.Close()
        Catch ex As Exception
            ErrorLog.AppEventLog(ex)
            regSoftware.Close()
        End Try
        Return regOCPPTerminal
    End Function
End Class

Public Module ErrorLog
    ''' <summary>
    ''' Handles logging of the error log
    ''' </summary>
    ''' <param name="e">Error exception</param>
    ''' <param name="SQL">Optional SQL used by the event</param>
    Sub AppEventLog(ByVal e As Exception, Optional ByVal SQL As String = "")
        ' The log sits in the process's current working directory, which can differ from the
        ' executable's folder.
        Dim FILE_NAME As String = Environment.CurrentDirectory & "\ocpayment.log"
        ' Append mode keeps earlier entries and creates the file when it is missing.
        Using LogWriter As New IO.StreamWriter(FILE_NAME, True)
            LogWriter.WriteLine("--------------------------------------")
            LogWriter.WriteLine("Date:           " & Now())
            LogWriter.WriteLine("Error:          " & e.Message)
            LogWriter.WriteLine("Source:         " & e.Source)
            LogWriter.WriteLine("StackTrace:     " & e.StackTrace)
            ' When no SQL is passed, this line is written with an empty query.
            LogWriter.WriteLine("Query:          " & SQL)
            LogWriter.WriteLine("--------------------------------------")
            LogWriter.WriteLine("")
            LogWriter.Close()
            LogWriter.Dispose()
        End Using
    End Sub
End Module
