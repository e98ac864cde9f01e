Imports System.IO
Imports System.Net
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Module mesAPIModule
    ''' <summary>
    ''' The base address comes from MES_API_URL when that is set. Each request appends its path
    ''' straight after it, so the base must end with "/", as in the fallback, where "auths/token"
    ''' gives "…:3030/auths/token".
    ''' </summary>
    Private apiURL As String = If(Environment.GetEnvironmentVariable("MES_API_URL"), "http://203.0.113.10:3030/")
    ''' <summary>
    ''' These two strings are the property names of the login body, so the server receives
    ''' {"userid":…,"password":…}.
    ''' </summary>
    Private loginIDAPI As String = "userid"
    Private loginPWAPI As String = "password"
    ''' <summary>
    ''' Only a successful loginAPIRequest sets this token. apiRequest_GET and apiRequest_PUT send it
    ''' as the access-token header, and it keeps the last login's value until the next success.
    ''' </summary>
    Public userAccess As String

    Function loginAPIRequest(userID As String, userPW As String, apiUrlType As String) As Boolean
        ' JObject escapes quotes or backslashes in the ID and password, so they cannot break the
        ' JSON body.
        Dim loginBody As New JObject(New JProperty(loginIDAPI, userID), New JProperty(loginPWAPI, userPW))
        Dim jsondata = loginBody.ToString(Newtonsoft.Json.Formatting.None)

        ' HttpWebRequest throws on a 4xx or 5xx status, and apiRequest_Post turns any exception
        ' into "-1". A refused pair answered with 401 therefore ends here, not at the code check
        ' below.
        jsondata = apiRequest_Post(jsondata, apiUrlType)
        If jsondata = "-1" Then
            MsgBox("아이디 혹은 비밀번호를 잘못 입력하였습니다.", vbExclamation)
            Return False
        End If

        ' A 2xx reply is read as {"code":"SUCCESS","data":{"accessToken":…}}. The data part is
        ' turned back into text and parsed a second time to reach the token.
        Dim jsonResponse = JObject.Parse(jsondata)

        Dim code = jsonResponse.SelectToken("code")
        If code.ToString = "SUCCESS" Then
            jsondata = jsonResponse.SelectToken("data").ToString

            jsonResponse = JObject.Parse(jsondata)

            userAccess = jsonResponse.SelectToken("accessToken").ToString

            Return True
        End If

        ' Reached only when the server answered 2xx but its code was not SUCCESS.
        MsgBox("로그인에 실패하였습니다. 입력된 정보를 확인하여 주십시오.", vbCritical)
        Return False
    End Function

    ''' <summary>
    ''' No access-token header is sent here, unlike GET and PUT. On any failure the caller gets "-1"
    ''' and no message box.
    ''' </summary>
    Function apiRequest_Post(JsonData As String, apiUrlType As String) As String
        Dim responseString As String
        Try
            Dim fullUrl As String = apiURL & apiUrlType
            Dim httpRequest = CType(WebRequest.Create(fullUrl), HttpWebRequest)

            httpRequest.ContentType = "application/json"
            httpRequest.Method = "POST"

            ' The body must be written and its stream closed before GetResponse, because the
            ' request is sent only after that.
            Using streamWriter As StreamWriter = New StreamWriter(httpRequest.GetRequestStream())
                streamWriter.Write(JsonData)
                streamWriter.Flush()
                streamWriter.Close()

                Using httpResponse As HttpWebResponse = CType(httpRequest.GetResponse(), HttpWebResponse)
                    Using streamReader As StreamReader = New StreamReader(httpResponse.GetResponseStream())
                        Return streamReader.ReadToEnd()
                    End Using
                End Using
            End Using

        Catch ex As Exception
            responseString = "-1"
        End Try

        Return responseString
    End Function

    Function apiRequest_GET(apiUrlType As String, sqlData As String) As String
        Dim responseString As String
        Try
            ' sqlData goes after "?" without escaping, so the caller must pass a finished query
            ' string such as "createdAtFrom=…&createdAtTo=…".
            Dim fullUrl As String = apiURL & apiUrlType & "?" & sqlData
            Dim httpRequest = CType(WebRequest.Create(fullUrl), HttpWebRequest)
            httpRequest.ContentType = "application/json"
            httpRequest.Method = "GET"

            httpRequest.Headers.Add("access-token", userAccess)

            Dim httpResponse = CType(httpRequest.GetResponse(), HttpWebResponse)
            Dim responseFromServer As String = New StreamReader(httpResponse.GetResponseStream()).ReadToEnd()
            httpResponse.Close()

            Return responseFromServer
        Catch ex As Exception
            responseString = "-1"
        End Try

        Return responseString
    End Function

    Function apiRequest_PUT(jsonData As String, pkNum As String) As String
        Dim responseString As String
        Try
            ' The path is fixed to outflows: a pkNum of "42" gives apiURL & "item-outflows/id/42".
            Dim url As String = apiURL & ("item-outflows/id/" & pkNum)
            Dim httpRequest As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)

            httpRequest.Method = "PUT"
            httpRequest.ContentType = "application/json"

            httpRequest.Headers.Add("access-token", userAccess)

            Using streamWriter As StreamWriter = New StreamWriter(httpRequest.GetRequestStream())
                streamWriter.Write(jsonData)
                streamWriter.Flush()
                streamWriter.Close()
                Dim httpResponse As HttpWebResponse = CType(httpRequest.GetResponse(), HttpWebResponse)

                Using streamReader As StreamReader = New StreamReader(httpResponse.GetResponseStream())
                    Return streamReader.ReadToEnd()
                End Using
            End Using
        Catch ex As Exception
            ' Unlike POST and GET, a failed PUT shows the exception text before returning "-1".
            MsgBox(ex.Message, vbCritical)
            responseString = "-1"
        End Try

        Return responseString
    End Function
End Module
