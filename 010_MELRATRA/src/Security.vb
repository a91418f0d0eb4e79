''' <summary>
''' Turns a serial string into a numeric code, and builds the SQL Server connection string from
''' registry values. prepareSerial reduces the serial to digits, keeping any '-' or '/', and trims
''' it to at most eight characters. returnCode feeds that string into a fixed formula and scales
''' small results up before flooring them. returnConnStr is Shared and separate from the other two:
''' it reads server, database, uid and pwd through RegistryReader on each call. No state is kept
''' between calls.
''' </summary>
Public Class Security

    ' Support Functions
    Private Function prepareSerial(ByVal serial As String) As String
        ' Spaces are removed first, then anything that is not a letter, digit, '-' or '/' is
        ' dropped, so "ab 12!" becomes "ab12".
        serial = Replace(serial, " ", "")
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "[^A-Za-z0-9\-/]", "")
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "A", "1", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "B", "2", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "C", "3", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "D", "4", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "E", "5", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "F", "6", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "G", "7", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "H", "8", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "I", "9", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "J", "10", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "K", "11", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "L", "12", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "M", "13", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "N", "14", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "O", "15", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "P", "16", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "Q", "17", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "R", "18", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "S", "19", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "T", "20", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "U", "21", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "V", "22", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "W", "23", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "X", "24", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "Y", "25", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        serial = System.Text.RegularExpressions.Regex.Replace(serial, "Z", "26", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        ' A result longer than eight keeps the eight characters starting at floor(length/2)-4.
        ' Length 12 starts at index 2 and length 9 at index 0. Eight or fewer characters are
        ' returned whole.
        If serial.Length > 8 Then
            serial = serial.Substring(Math.Floor(serial.Length / 2) - 4, 8)
        End If
        Return serial
    End Function


    Public Function returnCode(ByVal serial As String) As Object
        serial = prepareSerial(serial)
        ' serial is still a String here, so Visual Basic converts it to Double at run time for the
        ' arithmetic, and a '-' or '/' kept by prepareSerial makes that conversion throw. Example:
        ' "1212" gives (1468944 + 64/1212 + 303) / 30000, about 48.975.
        Dim code As Double = (1 / 30000) * ((serial * serial) + (64 / serial) + (serial / 4))
        Dim finalCode As Double
        ' Both checks run in order on the updated value. About 48.975 becomes 4897.49 and skips
        ' the second check, while 5 becomes 500 and then 500000.
        If code < 100 Then
            code = code * 100
        End If
        If code < 1000 Then
            code = code * 1000
        End If

        ' The result is floored, so 4897.49 becomes 4897, and it is returned as a Double boxed in
        ' Object.
        finalCode = Math.Floor(code)
        Return finalCode
    End Function

    ''' <summary>
    ''' No return type is declared, so the string is returned as Object.
    ''' </summary>
    Public Shared Function returnConnStr(Optional ByVal additionalParameters As String = "")
        Dim connStr As String
        Dim regReader As New RegistryReader()

        Dim server As String = regReader.ReadValue("server")
        Dim database As String = regReader.ReadValue("database")
        Dim uid As String = regReader.ReadValue("uid")
        Dim pwd As String = regReader.ReadValue("pwd")

        ' A blank uid selects Windows authentication and pwd is not used. Otherwise uid and pwd go
        ' in as a SQL login. additionalParameters is appended after the final ';', so "Connect
        ' Timeout=5" ends up as "...;Connect Timeout=5".
        If uid = "" Then
            connStr = "server=" & server & ";database=" & database & ";Integrated Security=true;" & additionalParameters
        Else
            connStr = "server=" & server & ";uid=" & uid & ";pwd=" & pwd & ";database=" & database & ";" & additionalParameters
        End If
        Return connStr
    End Function
End Class
