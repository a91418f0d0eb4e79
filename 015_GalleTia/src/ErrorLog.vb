Imports System.IO

Public Module ErrorLog
    ''' <summary>
    ''' Appends one block per exception to logs\obtador.log under the current directory. The logs
    ''' folder must already exist, because StreamWriter does not create it.
    ''' </summary>
    Public Sub AppEventLog(ByVal e As Exception, Optional ByVal SQL As String = "")

        Using objErrorFile As StreamWriter = New StreamWriter(Environment.CurrentDirectory & "\logs\obtador.log", True)
            objErrorFile.WriteLine("--------------------------------------")
            objErrorFile.WriteLine("Date:           " & Now)
            objErrorFile.WriteLine("Error:          " & e.Message)
            objErrorFile.WriteLine("Source:         " & e.Source)
            objErrorFile.WriteLine("StackTrace:     " & e.StackTrace)
            objErrorFile.WriteLine("Query:          " & SQL)
            objErrorFile.WriteLine("--------------------------------------")
            objErrorFile.WriteLine("")
            objErrorFile.Close()
            objErrorFile.Dispose()
        End Using

    End Sub

    Public Sub AppEventLog(ByVal message As String)
        AppEventLog(New Exception(message))
    End Sub

End Module
