Imports System.IO

''' <summary>
''' Reads values from an INI file ([SECTION] then key=value lines), as Theme reads theme.ini.
''' Section and key names match without regard to case; a missing file, section or key gives "".
''' </summary>
Public Class ReadIni

    Private mPath As String

    Public Sub New(ByVal path As String)
        mPath = path
    End Sub

    Public Function GetString(ByVal section As String, ByVal key As String, Optional ByVal defaultValue As String = "") As String
        If Not File.Exists(mPath) Then Return defaultValue
        Dim current As String = ""
        For Each raw As String In File.ReadAllLines(mPath)
            Dim line As String = raw.Trim()
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                current = line.Substring(1, line.Length - 2).Trim()
            ElseIf String.Equals(current, section, StringComparison.OrdinalIgnoreCase) AndAlso line.Contains("=") AndAlso Not line.StartsWith(";") Then
                Dim eq As Integer = line.IndexOf("="c)
                If String.Equals(line.Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    Return line.Substring(eq + 1).Trim()
                End If
            End If
        Next
        Return defaultValue
    End Function

End Class
