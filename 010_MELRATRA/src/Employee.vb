''' <summary>
''' One employee, as the employee pickers list it: the ID, and the decrypted name as its text.
''' </summary>
Public Class Employee

    Public employeeID As Integer
    Public fname As String = ""
    Public lname As String = ""

    Public Sub New(ByVal connStr As String, ByVal employee_id As Integer)
        employeeID = employee_id
        Dim row As String() = DataAccess.SelectRow(connStr, "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)), CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) FROM employees WHERE employee_id = @id", employee_id)
        If row IsNot Nothing Then
            fname = row(0)
            lname = row(1)
        End If
    End Sub

    Public Overrides Function ToString() As String
        Return (fname & " " & lname).Trim()
    End Function

End Class
