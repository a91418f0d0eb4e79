' Builds the text of a printed close report: a titled, timestamped header, then one labelled line
' for each of five closing checks, framed by escape-prefixed printer control codes.
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.VisualBasic.Compatibility
Imports MySql.Data.MySqlClient
Partial Public Class Orders

    Public Function CreateCloseSlip(ByVal orders As String, ByVal tabs As String, ByVal eod As String, ByVal tills As String, ByVal clock As String)
        Dim escape As New VB6.FixedLengthString(1)
        Dim line As String
        Dim dstr As String = Format(Now, "g")
        ' Chr(27) is ESC, and each control code in the slip is this character followed by a pipe
        ' code.
        escape.Value = Chr(27)
        line = escape.Value & "|cA" & escape.Value & "|3CClose Report" & vbNewLine & Format(Now, "g") & vbNewLine & vbNewLine
        ' MakePrintString lays out each label with its status value using the register_chars
        ' setting, and a final control code ends the slip.
        line &= escape.Value & "|N" & Me.MakePrintString(My.Settings.register_chars, "All Orders Closed:", orders) & vbNewLine & _
            Me.MakePrintString(My.Settings.register_chars, "All Bar Tabs Closed:", tabs) & vbNewLine & _
            Me.MakePrintString(My.Settings.register_chars, "End of Day Performed:", eod) & vbNewLine & _
            Me.MakePrintString(My.Settings.register_chars, "All Tills Logged:", tills) & vbNewLine & _
            Me.MakePrintString(My.Settings.register_chars, "All Employees Clocked Out:", clock) & vbNewLine & _
            escape.Value & "|fP"
        Return line
    End Function

End Class
