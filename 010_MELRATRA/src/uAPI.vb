Imports System.Net
Imports System.IO
Imports System.Web.Script.Serialization

Public Class uAPI

#Region " Variables "

    Private sql As String
    Private qry As Query
    Private mTerminal As String
#End Region

    Public Sub New(ByVal connStr As String, ByVal terminal As String)
        qry = New Query(connStr)
        mTerminal = terminal
    End Sub

    Function SendRequest(ByVal filename As String, ByVal endpoint As String, ByVal action As String, ByVal data As Dictionary(Of String, String), Optional notes As String = "", Optional method As String = "POST", Optional noLogin As Boolean = False)

        Dim res As Object
        Try

            ' Step 0:
            ' Login, without a login, we cannot do much for extreme security
            Dim token As String = ""
            Dim userData As Object

            If Not noLogin Then token = Login()

            If token <> "ERROR" And Not noLogin Then
                userData = New JavaScriptSerializer().Deserialize(Of Object)(token)

                If userData("success") Then
                    token = userData("data")("token")
                Else
                    Throw New Exception("Login to Universal API Failed")
                End If
            ElseIf Not noLogin Then
                res = "ERROR"
                Return res
            End If

            ' Step 1: 
            ' Build the endpoint url
            sql = "SELECT [api_url] FROM [settings_api]"
            Dim endpointURL As String = "http://" + qry.SelectString(sql, 0) + filename

            Dim webResult As String

            ' Step 2:
            ' Loop through each of the a dictionary collection of data the settings for this endpoint entails 
            Dim formdata As String = ""
            If Not IsNothing(data) Then
                For Each setting As KeyValuePair(Of String, String) In data
                    If formdata <> "" Then formdata += "&"
                    formdata += "data[" & setting.Key & "]=" & setting.Value
                Next
            End If

            ' Step 3: 
            ' This uniquely trackable number allows us to keep a log of sending the request
            Dim tracking As String = CreateTracking()

            ' Step 4:
            ' Create the web-request object and encode the request url
            ' format the data content for the action, method and endpoint
            ' for extensibility, this can be made into a function of the action
            Dim requestData As String = "endpoint=" + endpoint + "&tracking=" + tracking + "&action=" + action + "&token=" + token + "&" + formdata + "&notes=" + notes
            Dim request As WebRequest = WebRequest.Create(endpointURL)
            request.Method = method    ' POST, GET, PUT, DELETE

            ' Step 5:
            ' Encode the request into a byte stream so that it can be understood
            ' by the endpoint server
            Dim encoding As Byte() = System.Text.Encoding.UTF8.GetBytes(requestData)

            ' Step 6:
            ' Create and initialize the request boby for the web-request
            ' by the encoding byte stream.
            request.ContentType = "application/x-www-form-urlencoded"
            request.ContentLength = encoding.Length

            ' Step 7:
            ' Open a byte stream to write to the endpoint
            Using dataStream As Stream = request.GetRequestStream()

                ' Step 8: 
                ' Write the outbound string to the end point and close the stream
                dataStream.Write(encoding, 0, encoding.Length)
            End Using

            ' Step 9:
            ' Get the response from the webserver
            Using response As WebResponse = request.GetResponse()
                Using sReader As StreamReader = New StreamReader(response.GetResponseStream())
                    webResult = sReader.ReadToEnd
                End Using
            End Using

            ' Step 10: 
            ' Return the result to the caller of this sub-proceedure
            res = webResult

        Catch ex As Exception
            AppEventLog(ex, "")
            res = "ERROR"
        End Try


        Return res
    End Function

    Function Login() As String
        sql = "SELECT [api_url], [api_id], CONVERT(VARCHAR(MAX), DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE', [api_key])) FROM [settings_api]"

        Dim endpointURL As String = "http://" + qry.SelectString(sql, 0) + "auth.php"
        Dim APIID As String = qry.SelectString(sql, 1)
        Dim APIKEY As String = qry.SelectString(sql, 2)

        Dim loginData As String = "route=login&tracking=" + CreateTracking() + "&data[api_id]=" + APIID + "&data[api_key]=" + APIKEY
        Dim Result As String

        Try
            Dim encoding As Byte() = System.Text.Encoding.UTF8.GetBytes(loginData)
            Dim request As WebRequest = WebRequest.Create(endpointURL)
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            request.ContentLength = encoding.Length
            Using dataStream As Stream = request.GetRequestStream()
                dataStream.Write(encoding, 0, encoding.Length)
            End Using
            Dim webResult As String
            Using response As WebResponse = request.GetResponse()
                Using sReader As StreamReader = New StreamReader(response.GetResponseStream())
                    webResult = sReader.ReadToEnd
                End Using
            End Using
            Result = webResult
        Catch ex As Exception
            AppEventLog(ex, "")
            Result = "ERROR"
        End Try

        Return Result
    End Function

    Function CreateTracking()
        sql = "SELECT [location_id] FROM [settings_api]"
        Dim locID As String = qry.SelectString(sql, 0)

        sql = "INSERT INTO [api_tracking] ([terminal]) VALUES ('" + Replace(mTerminal, "'", "''") + "')"

        qry.NonQuery(sql)

        sql = "SELECT MAX([tracking]) FROM [api_tracking] WHERE [terminal] = '" + Replace(mTerminal, "'", "''") + "'"

        Dim tracking As String = "MELRATRA" + locID + "-" & qry.SelectInteger(sql, 0)
        Return tracking
    End Function

    Function ParseResult(ByVal result As String)
        Dim res As Object = New JavaScriptSerializer().Deserialize(Of Object)(result)
        Return res
    End Function
End Class
