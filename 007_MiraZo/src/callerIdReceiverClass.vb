Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Listens for the caller-ID unit on the phone line, which sends each call record as one UDP
''' message. frmCallerID runs UdpIdleReceive on its own thread and reads ReceivedMessage when
''' DataReceived is raised.
''' </summary>
Public Class callerIdReceiverClass
    Public Const Port As Integer = 3520

    Public Event DataReceived()
    Public ReceivedMessage As String

    Public Sub UdpIdleReceive()
        Using client As New UdpClient()
            client.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
            client.Client.Bind(New IPEndPoint(IPAddress.Any, Port))
            Dim remote As New IPEndPoint(IPAddress.Any, 0)
            Do
                ReceivedMessage = System.Text.Encoding.ASCII.GetString(client.Receive(remote))
                RaiseEvent DataReceived()
            Loop
        End Using
    End Sub
End Class
