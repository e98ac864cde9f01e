' Stand-in for the MES REST API (src/mesAPIModule.vb), a server that cannot be had here. It serves
' only what the program calls, on an address given as its first argument, backed by the MES's
' PostgreSQL database mes-taltetec (PG_HOST): POST auths/token against the users it keeps in
' mes_users, GET item-outflows/page and PUT item-outflows/id/N, each of the last two with a token
' that auths/token gave out.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports Newtonsoft.Json.Linq
Imports Npgsql

''' <summary>
''' Serves requests one at a time in an endless loop. Main first creates mes_users if it is missing,
''' then passes each request to Handle, and any exception becomes a 500 reply carrying its message.
''' Handle checks the access-token header before it looks at any route other than login, so an
''' unknown path without a valid token gets 401, not 404. Tokens are kept only in memory and are
''' lost when the process restarts. Query opens a new connection for every statement.
''' </summary>
Module MesApiStub
    Private ReadOnly connString As String = "Host=" & If(Environment.GetEnvironmentVariable("PG_HOST"), "127.0.0.1") &
        ";Username=YOUR_USERNAME;Password=YOUR_PASSWORD;Database=mes-taltetec"
    Private ReadOnly tokens As New HashSet(Of String)

    Sub Main(args As String())
        Query("CREATE TABLE IF NOT EXISTS mes_users (userid TEXT PRIMARY KEY, password TEXT NOT NULL)")
        Dim listener As New HttpListener()
        listener.Prefixes.Add(If(args.Length > 0, args(0), "http://127.0.0.1:3030/"))
        listener.Start()
        Do
            Dim ctx = listener.GetContext()
            Try
                Handle(ctx)
            Catch ex As Exception
                Reply(ctx, 500, New JObject(New JProperty("code", "ERROR"), New JProperty("message", ex.Message)))
            End Try
        Loop
    End Sub

    Private Sub Handle(ctx As HttpListenerContext)
        Dim req = ctx.Request
        Dim path = req.Url.AbsolutePath.Trim("/"c)
        If req.HttpMethod = "POST" AndAlso path = "auths/token" Then
            Dim login = ReadBody(req)
            If Query("SELECT 1 FROM mes_users WHERE userid = @p0 AND password = @p1", login.Value(Of String)("userid"), login.Value(Of String)("password")).Count = 0 Then
                Reply(ctx, 401, New JObject(New JProperty("code", "INVALID_USER")))
                Return
            End If
            Dim token = Guid.NewGuid().ToString("N")
            tokens.Add(token)
            Reply(ctx, 200, Success(New JObject(New JProperty("accessToken", token))))
        ElseIf Not tokens.Contains(If(req.Headers("access-token"), "")) Then
            Reply(ctx, 401, New JObject(New JProperty("code", "UNAUTHORIZED")))
        ElseIf req.HttpMethod = "GET" AndAlso path = "item-outflows/page" Then
            Dim rows As New JArray()
            For Each r In Query("SELECT io.id, io.expected_out_count, io.created_at, io.state, co.code, co.name," &
                                " os.code, os.customer_id, os.receiver_name, os.receiver_phone_number, os.receiver_zip_code, os.receiver_address," &
                                " it.code, it.name FROM item_outflows io" &
                                " JOIN order_details od ON od.id = io.order_detail_id JOIN order_sheets os ON os.id = od.order_sheet_id" &
                                " LEFT JOIN items it ON it.id = od.item_id LEFT JOIN companies co ON co.id = os.partner_id" &
                                " WHERE io.created_at >= @p0 AND io.created_at < @p1 AND od.deleted_at IS NULL ORDER BY io.id",
                                ParseDate(req.QueryString("createdAtFrom")), ParseDate(req.QueryString("createdAtTo")))
                rows.Add(New JObject(
                    New JProperty("id", r(0)), New JProperty("expectedOutCount", r(1)),
                    New JProperty("createdAt", r(2)), New JProperty("state", r(3)),
                    New JProperty("Partner", If(r(4) Is Nothing, Nothing, New JObject(New JProperty("code", r(4)), New JProperty("name", r(5))))),
                    New JProperty("OrderDetail", New JObject(New JProperty("OrderSheet", New JObject(
                        New JProperty("code", r(6)), New JProperty("customerId", r(7)), New JProperty("receiverName", r(8)),
                        New JProperty("receiverPhoneNumber", r(9)), New JProperty("receiverZipCode", r(10)),
                        New JProperty("receiverAddress", r(11)))))),
                    New JProperty("Item", If(r(12) Is Nothing, Nothing, New JObject(New JProperty("code", r(12)), New JProperty("name", r(13)))))))
            Next
            Reply(ctx, 200, Success(New JObject(New JProperty("rows", rows))))
        ElseIf req.HttpMethod = "PUT" AndAlso path.StartsWith("item-outflows/id/") Then
            Dim id As Integer
            Dim outflow = ReadBody(req)
            If Not Integer.TryParse(path.Substring("item-outflows/id/".Length), id) OrElse
               Query("UPDATE item_outflows SET expected_out_count = @p0, serial_number = COALESCE(@p1, serial_number)," &
                     " invoice_number = @p2, state = 'released' WHERE id = @p3 RETURNING id",
                     outflow.Value(Of Integer?)("expectedOutCount"), outflow.Value(Of String)("serialNumber"),
                     outflow.Value(Of String)("invoiceNumber"), id).Count = 0 Then
                Reply(ctx, 404, New JObject(New JProperty("code", "NOT_FOUND")))
                Return
            End If
            Reply(ctx, 200, Success(New JObject(New JProperty("id", id))))
        Else
            Reply(ctx, 404, New JObject(New JProperty("code", "NOT_FOUND")))
        End If
    End Sub

    Private Function ParseDate(value As String) As DateTime
        Return DateTime.Parse(value, CultureInfo.InvariantCulture)
    End Function

    Private Function ReadBody(req As HttpListenerRequest) As JObject
        Using reader As New StreamReader(req.InputStream)
            Return JObject.Parse(reader.ReadToEnd())
        End Using
    End Function

    Private Function Success(data As JObject) As JObject
        Return New JObject(New JProperty("code", "SUCCESS"), New JProperty("data", data))
    End Function

    Private Sub Reply(ctx As HttpListenerContext, status As Integer, body As JObject)
        Dim bytes = Text.Encoding.UTF8.GetBytes(body.ToString(Newtonsoft.Json.Formatting.None))
        ctx.Response.StatusCode = status
        ctx.Response.ContentType = "application/json"
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
    End Sub

    ''' <summary>Runs one statement with @p0, @p1... and gives its rows, NULL as Nothing.</summary>
    Private Function Query(sql As String, ParamArray values() As Object) As List(Of Object())
        Dim rows As New List(Of Object())
        Using con As New NpgsqlConnection(connString)
            con.Open()
            Using cmd As New NpgsqlCommand(sql, con)
                For i = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
                Next
                Using reader = cmd.ExecuteReader()
                    While reader.Read()
                        Dim row(reader.FieldCount - 1) As Object
                        For i = 0 To reader.FieldCount - 1
                            row(i) = If(reader.IsDBNull(i), Nothing, reader.GetValue(i))
                        Next
                        rows.Add(row)
                    End While
                End Using
            End Using
        End Using
        Return rows
    End Function
End Module
