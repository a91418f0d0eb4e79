' Wraps an OPOS line display so callers can show text on it. The constructor opens, claims and
' enables the named device. The write methods clear the display and draw text. Close undoes the
' setup in reverse order.
Option Explicit On
Imports OposLineDisplay_CCO
Public Class VFDDisplay
    Private VFD As OPOSLineDisplay

    Public Sub New(ByVal display_name As String)
        VFD = New OPOSLineDisplay
        With VFD
            .Open(display_name)
            ' Waits up to 1000 milliseconds for exclusive access to the device.
            .ClaimDevice(1000)
            .DeviceEnabled = True
        End With
    End Sub

    Public Sub Close()
        With VFD
            .DeviceEnabled = False
            .ReleaseDevice()
            .Close()
        End With
    End Sub

    Public Sub Clear()
        VFD.ClearText()
    End Sub

    Public Sub DisplayDemo(ByVal strLine1 As String, ByVal strLine2 As String, ByVal blink As Boolean)
        Dim blinky As Integer
        If blink Then
            blinky = 1
        Else
            blinky = 0
        End If

        Clear()
        With VFD
            ' Text drawn with attribute 1 blinks at this rate; attribute 0 shows steady text.
            .BlinkRate = 2000
            .DisplayTextAt(0, 0, strLine1, blinky)
            .DisplayTextAt(1, 0, strLine2, blinky)
        End With
    End Sub

    ''' <summary>
    ''' Right-aligns sPrice within lRecLineChars: a width of 40, a 20-character sBuf and a
    ''' 4-character price leave 16 spaces between them. When both don't fit, they are simply joined,
    ''' so the result can exceed the width.
    ''' </summary>
    Public Function MakePrintString(ByRef lRecLineChars As Integer, ByRef sBuf As String, ByRef sPrice As String)
        Dim returnString As String
        If lRecLineChars < Len(sBuf) + Len(sPrice) Then
            returnString = sBuf + sPrice
        Else
            returnString = sBuf + Space(lRecLineChars - (Len(sBuf) + Len(sPrice))) + sPrice
        End If
        Return returnString
    End Function

    Public Sub WriteMessage(ByVal strMessage As String, Optional ByVal price As String = "")
        Dim printString As String

        Clear()

        ' Cutting the message to 20 characters leaves room for the price in the 40-character line
        ' built below.
        If strMessage.Length > 20 Then
            strMessage = strMessage.Substring(0, 20)
        End If

        If price <> "" Then
            printString = MakePrintString(40, strMessage, price)
        Else
            printString = strMessage
        End If

        Clear()
        VFD.DisplayText(printString, 0)
    End Sub

    Public Sub ScrollOut()
        ' Calls ScrollText twenty times, one step per call.
        For i As Integer = 1 To 20
            VFD.ScrollText(3, 1)
        Next
    End Sub
End Class
