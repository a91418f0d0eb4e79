Public Class VFDDisplay

#Region " Variables "

    Private VFD As OposLineDisplay_CCO.OPOSLineDisplay

#End Region

#Region " Subroutines "

    Public Sub New(ByVal display_name As String)
        ' Open the display
        VFD = New OposLineDisplay_CCO.OPOSLineDisplayClass
        With VFD
            .Open(display_name)
            .ClaimDevice(1000)
            .DeviceEnabled = True
        End With
    End Sub

    Public Sub Close()
        ' Close the display
        With VFD
            .DeviceEnabled = False
            .ReleaseDevice()
            .Close()
        End With
    End Sub

    Public Sub Clear()
        ' Clear the display
        VFD.ClearText()
    End Sub

    Public Sub DisplayDemo(ByVal strLine1 As String, ByVal strLine2 As String, ByVal blink As Boolean)
        Dim intBlink As Integer

        ' If blink is true then set intBlink to 1
        If blink Then
            intBlink = 1
        Else
            intBlink = 0
        End If
        'pos 2 by 20 display setup 25/25 A7 + 16E34+8XEFFC 2 4

        ' Clear the display
        Clear()

        With VFD
            ' Set blink rate
            .BlinkRate = 2000
            ' Display the text
            .DisplayTextAt(0, 0, strLine1, intBlink)
            .DisplayTextAt(1, 0, strLine2, intBlink)
        End With
    End Sub

    Public Function MakePrintString(ByRef lRecLineChars As Integer, ByRef sBuf As String, ByRef sPrice As String)
        ' Make the print string
        Dim sTmp As String

        If lRecLineChars < Len(sBuf) + Len(sPrice) Then
            sTmp = sBuf & sPrice
        Else
            sTmp = sBuf & Space(lRecLineChars - (Len(sBuf) + Len(sPrice))) & sPrice
        End If

        Return sTmp
    End Function

    Public Sub WriteMessage(ByVal strMessage As String, Optional ByVal price As String = "")
        ' Write Message
        Dim tmpMessage As String

        ' Clear the display
        Clear()

        ' If message is longer than 20 chars, crop it off
        If strMessage.Length > 20 Then strMessage = strMessage.Substring(0, 20)

        If price <> "" Then
            tmpMessage = MakePrintString(40, strMessage, price)
        Else
            tmpMessage = strMessage
        End If

        ' Clear the display
        Clear()

        ' Display the message
        VFD.DisplayText(tmpMessage, 0)
    End Sub

    Public Sub ScrollOut() ' This scrolls the text out on the VFD when not in use
        Dim i As Integer = 1

        Do Until i > 20
            VFD.ScrollText(3, 1)
            i += 1
        Loop
    End Sub

#End Region

End Class
