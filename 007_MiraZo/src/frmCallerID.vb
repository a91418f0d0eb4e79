' Shows phone calls reported over UDP in eight display rows and matches each caller's number
' against the customers table. A background thread runs the receiver's idle loop. Each
' DataReceived event is moved onto the UI thread in HeardIt, which calls SetVars to parse the
' latest message into the My* fields, then colours and fills the row for that message's line. For
' call-start records, HeardIt then calls searchContacts, which reads MyNumber, so SetVars must run
' first. Clicking a row passes its name and number to the main form, either to add a new customer
' or to search by phone, and then hides this form.
Imports System.Data.SqlClient
Imports System.Threading
Public Class frmCallerID
    Dim qry As New MELRATRA.Query(MELRATRA.Security.returnConnStr(""))
    Public formMain As frmMain
    ''' <summary>
    ''' Slots 0 to 9 exist, but Load fills only 1 to 8; HeardIt ignores a line whose slot is empty.
    ''' </summary>
    Dim panels(9) As callerIdDisplayRow
    ''' <summary>
    ''' WithEvents lets HeardIt handle DataReceived, and SetVars reads ReceivedMessage from this
    ''' object.
    ''' </summary>
    Dim WithEvents UdpReceiver As New callerIdReceiverClass
    Dim UdpReceiverThread As Thread

    Public StoredName As String
    Public UseStoredName As Boolean
    Public SearchContact As System.String
    Public SearchCustID As System.String
    Public SearchContactFound As Boolean
    Public MyLine As System.String
    Public MyType As String
    Public MyDate As String
    Public MyTime As String
    Public MyCheckSum As String
    Public MyRings As String
    Public MyDuration As String
    Public MyIndicator As String
    Public MyNumber As String
    Public MyName As String
    Public FoundIndex As Integer
    ''' <summary>
    ''' Copies of the line, time, date and number of the last call-start record, set in HeardIt
    ''' before the contact search.
    ''' </summary>
    Public SMyLine As String
    Public SMyTime As String
    Public SMyDate As String
    Public SMyNumber As String

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf frmCallerID_Load
    End Sub

    Private Sub frmCallerID_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A record's line number is the index of its row.
        panels(1) = panLine1 : panels(2) = panLine2 : panels(3) = panLine3 : panels(4) = panLine4
        panels(5) = panLine5 : panels(6) = panLine6 : panels(7) = panLine7 : panels(8) = panLine8
        For i As Integer = 1 To 8
            panels(i).Line = i
        Next
        ' The receive loop runs off the UI thread; as a background thread it does not keep the
        ' process alive on its own.
        UdpReceiverThread = New Thread(AddressOf UdpReceiver.UdpIdleReceive)
        UdpReceiverThread.IsBackground = True
        UdpReceiverThread.Start()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Hiding instead of closing keeps the receiver thread running and the rows as they are for
        ' the next time the form is shown.
        Me.Hide()
    End Sub

    Private Sub frmCallerID_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If UdpReceiverThread.IsAlive Then
            ' Stops the receive loop only when the form really closes.
            UdpReceiverThread.Abort()
        End If
    End Sub

    ''' <summary>
    ''' Clears every parsed field first, so a short or unknown message leaves them empty, with
    ''' FoundIndex at -1 and SearchContactFound False.
    ''' </summary>
    Public Sub SetVars()
        SearchContactFound = False
        SearchContact = ""
        MyLine = ""
        MyType = ""
        MyDate = ""
        MyTime = ""
        MyCheckSum = ""
        MyRings = ""
        MyDuration = ""
        MyIndicator = ""
        MyNumber = ""
        MyName = ""
        FoundIndex = -1

        Dim myMessage As String
        Dim spaceLoc As Integer

        Dim received As String = UdpReceiver.ReceivedMessage
        ' Below 25 characters the payload would not reach the type character at its index 3.
        If received Is Nothing OrElse received.Length < 25 Then
            Return
        End If

        ' The record is fixed-width from offset 21; all offsets below are relative to this
        ' payload.
        myMessage = received.Substring(21, (received.Length - 21))
        spaceLoc = myMessage.IndexOf(" ")
        MyLine = myMessage.Substring(0, 2)
        MyType = myMessage.Substring(3, 1)
        If (MyType = "I" Or MyType = "O") AndAlso myMessage.Length < 62 Then
            MyType = ""
        ElseIf (MyType = "N" Or MyType = "F" Or MyType = "R") AndAlso myMessage.Length < 19 Then
            MyType = ""
        End If
        If MyType = "I" Or MyType = "O" Then
            MyIndicator = myMessage.Substring(5, 1)
            MyDuration = myMessage.Substring(7, 4)
            MyCheckSum = myMessage.Substring(12, 1)
            MyRings = myMessage.Substring(14, 2)
            MyDate = myMessage.Substring(17, 5)
            MyTime = myMessage.Substring(23, 8)
            ' Number and name are 15-character padded columns, so they are trimmed.
            MyNumber = myMessage.Substring(32, 15).Trim
            MyName = myMessage.Substring(47, 15).Trim
        ElseIf MyType = "N" Or MyType = "F" Or MyType = "R" Then
            MyDate = myMessage.Substring(5, 5)
            MyTime = myMessage.Substring(11, 8)
        End If

    End Sub

    Public Sub HeardIt() Handles UdpReceiver.DataReceived
        ' The event fires on the receiver thread; Invoke re-enters this method on the UI thread,
        ' where parsing and control updates run.
        If panels(1).InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf HeardIt))
        Else
            SetVars()
            Dim intLine As Integer
            ' For example, MyLine "03" selects panLine3, while "00", "09" or non-numeric text
            ' returns without changing any row.
            If Not Integer.TryParse(MyLine, intLine) OrElse intLine < 0 OrElse intLine > panels.GetUpperBound(0) OrElse panels(intLine) Is Nothing Then
                Return
            End If
            Dim StateFlag As String

            StateFlag = MyType + MyIndicator
            Select Case StateFlag
                Case "R"
                    panels(intLine).BackColor = Color.Green
                    panels(intLine).lbTime.Text = MyTime
                    panels(intLine).lbNumber.Text = MyNumber
                    panels(intLine).lbName.Text = MyName
                Case "IS"
                    panels(intLine).BackColor = Color.LightGreen
                    panels(intLine).lbTime.Text = MyTime
                    panels(intLine).lbName.Text = MyName
                    panels(intLine).lbNumber.Text = MyNumber
                ' VB cases do not fall through, so F, IE and OE records leave the row unchanged.
                Case "F"
                Case "N"
                    panels(intLine).BackColor = Color.Silver
                Case "IE"
                Case "OS"
                    panels(intLine).BackColor = Color.LightBlue
                    panels(intLine).lbTime.Text = MyTime
                    panels(intLine).lbNumber.Text = MyNumber
                    panels(intLine).lbName.Text = MyName
                Case "OE"
            End Select

            ' Only call-start records trigger the lookup, and its colour replaces the one set
            ' above.
            If StateFlag = "IS" Or StateFlag = "OS" Then
                SMyLine = MyLine
                SMyTime = MyTime
                SMyDate = MyDate
                SMyNumber = MyNumber
                If searchContacts() = True Then
                    panels(intLine).BackColor = Color.LawnGreen
                    ' ClickPanel reads this tag to choose between opening the customer and adding
                    ' a new one.
                    panels(intLine).Tag = "found"
                    panels(intLine).lblFound.Text = "Existing Customer"
                    panels(intLine).lblFound.Visible = True
                    panels(intLine).lbName.Text = SearchContact
                    panels(intLine).lblCustomerID.Text = SearchCustID
                    ' MyName now holds the stored customer name instead of the name sent with the
                    ' call.
                    MyName = SearchContact
                Else
                    panels(intLine).BackColor = Color.Orange
                    panels(intLine).lblFound.Text = "Not Found"
                    panels(intLine).lblFound.Visible = True
                    panels(intLine).Tag = "new"

                End If
            ElseIf StateFlag = "IE" Or StateFlag = "OE" Then

            End If
        End If

    End Sub

    ''' <summary>
    ''' Finds customers whose decrypted phone exactly equals MyNumber, and sets SearchCustID and
    ''' SearchContact as first plus last name; with several matches, the last row read wins.
    ''' </summary>
    Public Function searchContacts() As Boolean
        Dim conn As New SqlConnection(MELRATRA.Security.returnConnStr(""))
        Dim readCmd As SqlCommand
        Dim readData As SqlDataReader
        Dim readSql As String

        readSql = "SELECT customer_id, " & _
                "CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', fname)), " & _
                "CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', lname)) " & _
                "FROM customers " & _
                "WHERE CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', phone)) = @phone"

        Try
            conn.Open()
            readCmd = New SqlCommand(readSql, conn)
            ' A null number is sent as an empty string.
            readCmd.Parameters.AddWithValue("@phone", If(Me.MyNumber, ""))
            readData = readCmd.ExecuteReader()

            If readData.HasRows Then
                SearchContactFound = True
                While readData.Read
                    SearchCustID = readData.GetValue(0)
                    SearchContact = readData.GetValue(1).ToString + " " + readData.GetValue(2).ToString
                End While
            Else
                SearchContactFound = False
            End If

            readData.Close()
            readCmd.Dispose()
            conn.Close()

        Catch ex As Exception
            ' The query text is logged along with the exception.
            AppEventLog(ex, readSql)
            SearchContactFound = False
        Finally
            conn.Dispose()
        End Try

        ' After an exception the flag is False; HeardIt calls this after SetVars
        ' has cleared it to False.
        Return SearchContactFound
    End Function

    Private Sub ClickPanel(ByVal sender As Object, ByVal e As EventArgs) Handles panLine1.Click, panLine2.Click, panLine3.Click, panLine4.Click, panLine5.Click, panLine6.Click, panLine7.Click, panLine8.Click
        Dim thisPanel As callerIdDisplayRow

        ' When the sender's type name contains "Label", the row is taken to be its parent.
        If sender.GetType().ToString.Contains("Label") Then
            thisPanel = sender.Parent
        Else
            thisPanel = sender
        End If

        Dim tag As String
        tag = thisPanel.Tag
        ' Rows with no tag, where no call has started yet, only hide the form.
        Select Case tag
            Case "new"
                ' Opens new-customer entry on the main form, then fills the surname and phone from
                ' this row.
                formMain.btnNewCustomer.PerformClick()
                formMain.txtAddLName.Text = thisPanel.lbName.Text
                formMain.txtPhone.Text = thisPanel.lbNumber.Text
            Case "found"
                ' Fills in the phone and runs the main form's phone search.
                formMain.txtInputPhone.Text = thisPanel.lbNumber.Text
                formMain.btnSearchPhone.PerformClick()
        End Select
        Me.Hide()
    End Sub
End Class
