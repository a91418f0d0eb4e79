' Runs a four-step connection check in a dialog, showing the state of the local network, the
' configured server, the default gateway and the internet in one label each. TestConnections
' resets the labels and starts tmrNetwork. Each timer's Tick disables itself, runs one check,
' colours its label green or red, then starts the next timer, so the checks run in the order
' network, server, router, internet. The server and internet checks ping a host name through
' IsDestinationReachable, and the router check pings gateway addresses the same way.
Option Explicit On

Imports System.Net.NetworkInformation

Public Class frmConnectionIssue

    Private Sub TestConnections()
        lblStatus.Text = "Please wait while the connections are tested..."
        lblNetwork.ForeColor = Color.DarkGray
        lblServer.ForeColor = Color.DarkGray
        lblRouter.ForeColor = Color.DarkGray
        lblInternet.ForeColor = Color.DarkGray
        ' Labels not yet reached read Not Tested, and the network label then switches to
        ' Testing... because its timer fires first.
        lblNetwork.Text = "Not Tested"
        lblServer.Text = "Not Tested"
        lblRouter.Text = "Not Tested"
        lblInternet.Text = "Not Tested"
        lblNetwork.Text = "Testing..."
        ' Starting a timer instead of checking here returns control to the message loop, so the
        ' reset labels can be drawn before the first check blocks the UI thread.
        tmrNetwork.Enabled = True
    End Sub
    Private Function IsNetworkConnected() As Boolean
        Dim allitf As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()

        Dim bConnected As Boolean = False

        For Each itf As NetworkInterface In allitf
            ' Only adapters whose names start with these prefixes, or that are Ethernet or
            ' wireless adapters, are checked. One adapter that is Up is enough.
            If (itf.Name.StartsWith("Local Area Connection") Or itf.NetworkInterfaceType = NetworkInterfaceType.Ethernet) Then
                If (itf.OperationalStatus = OperationalStatus.Up) Then
                    bConnected = True
                End If
            End If
            If (itf.Name.StartsWith("Wireless Network Connection") Or itf.NetworkInterfaceType = NetworkInterfaceType.Wireless80211) Then
                If (itf.OperationalStatus = OperationalStatus.Up) Then
                    bConnected = True
                End If
            End If
        Next

        Return bConnected
    End Function
    Private Function IsDestinationReachable(ByVal hostnameOrAddress As String) As Boolean
        Dim reachable As Boolean = False
        Try
            ' Ping is skipped when no network is available. Each ping waits up to 5000 ms.
            ' PingException, NetworkInformationException and SocketException (Mono's for a host
            ' name it can't resolve) count as unreachable, and any other exception propagates.
            reachable = My.Computer.Network.IsAvailable AndAlso _
                My.Computer.Network.Ping(hostnameOrAddress, 5000)
        Catch pingEx As PingException
        Catch ex As NetworkInformationException
        Catch sockEx As Net.Sockets.SocketException
        End Try

        Return reachable
    End Function
    ''' <summary>
    ''' Pings every gateway of each matching adapter in turn and returns True at the first one that
    ''' answers. With no gateways, or none answering, it returns False. Adapter status is not
    ''' checked here, and each failed ping can take up to 5000 ms.
    ''' </summary>
    Private Function PingGateway() As Boolean
        Dim allitf As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()

        Dim bConnected As Boolean = False

        For Each itf As NetworkInterface In allitf

            Dim ipInfo As IPInterfaceProperties = Nothing
            Dim gatewayAddresses As GatewayIPAddressInformationCollection = Nothing

            If (itf.Name.StartsWith("Local Area Connection") Or itf.Name.StartsWith("Wireless Network Connection") Or itf.NetworkInterfaceType = NetworkInterfaceType.Ethernet Or itf.NetworkInterfaceType = NetworkInterfaceType.Wireless80211) Then
                ipInfo = itf.GetIPProperties
                gatewayAddresses = ipInfo.GatewayAddresses
                For Each igw As GatewayIPAddressInformation In gatewayAddresses
                    ' Each ping overwrites the flag, but a True result returns at once, so the
                    ' loop only ever ends with False.
                    bConnected = IsDestinationReachable(igw.Address.ToString)
                    If bConnected Then
                        Return bConnected
                    End If
                Next
            End If

        Next

        Return bConnected
    End Function

    Private Sub frmConnectionIssue_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TestConnections()
    End Sub

    Private Sub btnRetry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRetry.Click
        ' Retry repeats the whole chain from the network step, resetting every label first.
        TestConnections()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnBackup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        ' The backup dialog is modal, so this form closes with Cancel only after that dialog
        ' returns.
        Using backup As New frmConnectionBackup()
            backup.ShowDialog()
        End Using
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub tmrNetwork_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrNetwork.Tick
        ' Disabling first makes each timer fire only once per test run.
        tmrNetwork.Enabled = False
        If IsNetworkConnected() = True Then
            lblNetwork.Text = "Connected"
            lblNetwork.ForeColor = Color.Green
        Else
            lblNetwork.Text = "Not Connected"
            lblNetwork.ForeColor = Color.Red
        End If
        ' The next label is set before its timer starts, so Testing... is shown while the server
        ' ping runs.
        lblServer.Text = "Testing..."
        tmrServer.Enabled = True
    End Sub

    Private Sub tmrServer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrServer.Tick
        tmrServer.Enabled = False
        Dim sHost As String = ""
        ' The host is the part of the server setting before the first backslash, or else before
        ' the first comma. For example, srv01\main and srv01,1433 both give srv01, and
        ' srv01\main,1433 also gives srv01 because the backslash is tested first.
        If My.Settings.server.Contains("\") Then
            sHost = My.Settings.server.Substring(0, My.Settings.server.IndexOf("\"))
        ElseIf My.Settings.server.Contains(",") Then
            sHost = My.Settings.server.Substring(0, My.Settings.server.IndexOf(","))
        Else
            sHost = My.Settings.server
        End If
        If IsDestinationReachable(sHost) = True Then
            lblServer.Text = "Connected"
            lblServer.ForeColor = Color.Green
        Else
            lblServer.Text = "Not Connected"
            lblServer.ForeColor = Color.Red
        End If
        lblRouter.Text = "Testing..."
        tmrRouter.Enabled = True
    End Sub

    Private Sub tmrRouter_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRouter.Tick
        tmrRouter.Enabled = False
        ' Connected here means at least one gateway answered a ping.
        If PingGateway() = True Then
            lblRouter.Text = "Connected"
            lblRouter.ForeColor = Color.Green
        Else
            lblRouter.Text = "Not Connected"
            lblRouter.ForeColor = Color.Red
        End If
        lblInternet.Text = "Testing..."
        tmrInternet.Enabled = True
    End Sub

    Private Sub tmrInternet_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrInternet.Tick
        tmrInternet.Enabled = False
        ' A fixed public host stands in for internet access, and with no network available the
        ' ping is skipped and this reports Not Connected.
        If IsDestinationReachable("google.com") = True Then
            lblInternet.Text = "Connected"
            lblInternet.ForeColor = Color.Green
        Else
            lblInternet.Text = "Not Connected"
            lblInternet.ForeColor = Color.Red
        End If
        ' Only this last step updates the status line, so it reads Testing Complete! once all four
        ' labels are set.
        lblStatus.Text = "Testing Complete!"
    End Sub
End Class
