' Stand-in for the two online servers that AppAssist talks to and that can't be had here: the
' vendor's API (OTP registration and the sync's uploads, ServerUrl) and the orders service (the
' orders screen's URL). An HttpListener server on http://127.0.0.1:<port>/ that answers in the
' JSON that ApiResponse reads (status, message, data). It reads companies.json and orders.json
' beside it, and writes only into the folder on its command line: the outbox of sent OTPs (the
' stand-in for SMS and mail delivery) and the synced tables.
' Usage: mono OnlineServer.exe [port, 8088] [folder, a temp folder]
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Module Program
    Private Folder As String
    Private Companies As List(Of JObject)
    Private Orders As List(Of JObject)
    Private ReadOnly SentOtps As New Dictionary(Of String, String)
    Private ReadOnly Otps As New Random()

    Sub Main(args As String())
        Dim port As String = If(args.Length > 0, args(0), "8088")
        Folder = If(args.Length > 1, args(1), Path.Combine(Path.GetTempPath(), "assist-online-" & Guid.NewGuid().ToString("N")))
        Directory.CreateDirectory(Folder)
        Dim here As String = AppDomain.CurrentDomain.BaseDirectory
        Companies = JArray.Parse(File.ReadAllText(Path.Combine(here, "companies.json"))).Cast(Of JObject)().ToList()
        Orders = JArray.Parse(File.ReadAllText(Path.Combine(here, "orders.json"))).Cast(Of JObject)().ToList()

        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("Online stand-in on http://127.0.0.1:" & port & "/, writing to " & Folder)
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim answer As Object
            Try
                Using reader As New StreamReader(context.Request.InputStream, Encoding.UTF8)
                    answer = Serve(context.Request.Url.AbsolutePath, JObject.Parse(reader.ReadToEnd()))
                End Using
            Catch ex As Exception
                answer = Reply(False, ex.Message)
            End Try
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(answer))
            context.Response.ContentType = "application/json"
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub

    Private Function Reply(status As Boolean, message As String, Optional data As Object = Nothing) As Object
        Return New With {.status = status, .message = message, .data = data}
    End Function

    Private Function Serve(path As String, request As JObject) As Object
        Select Case path
            Case "/Api/auth/send_otp.php" : Return SendOtp(request)
            Case "/Api/auth/verifyotp_win.php" : Return VerifyOtp(request)
            Case "/Api/UserData/sync_data.php" : Return SyncData(request)
            Case "/api/helpers/getCompOrders.php" : Return CompanyOrders(request)
        End Select
        Return Reply(False, "No such service: " & path)
    End Function

    Private Function Registered(request As JObject) As JObject
        Return Companies.FirstOrDefault(Function(c) CStr(c("gstin")) = CStr(request("gstin")) AndAlso CStr(c("mobile")) = CStr(request("mobile")))
    End Function

    Private Function Company(sasid As String) As JObject
        Return Companies.FirstOrDefault(Function(c) CStr(c("sasid")) = sasid)
    End Function

    Private Function SendOtp(request As JObject) As Object
        If Registered(request) Is Nothing Then Return Reply(False, "GSTIN and mobile are not registered")
        Dim pair As String = CStr(request("gstin")) & " " & CStr(request("mobile"))
        Dim otp As String = Otps.Next(100000, 1000000).ToString()
        SentOtps(pair) = otp
        File.AppendAllText(Path.Combine(Folder, "outbox.txt"), pair & " " & otp & vbLf)
        Return Reply(True, "OTP sent")
    End Function

    Private Function VerifyOtp(request As JObject) As Object
        Dim sent As String = Nothing
        If Not SentOtps.TryGetValue(CStr(request("gstin")) & " " & CStr(request("mobile")), sent) OrElse sent <> CStr(request("otp")) Then
            Return Reply(False, "Invalid OTP")
        End If
        Return Reply(True, "OTP verified", New With {.company = Registered(request)})
    End Function

    Private Function SyncData(request As JObject) As Object
        Dim sasid As String = CStr(request("sasid"))
        If Company(sasid) Is Nothing Then Return Reply(False, "Unknown sasid " & sasid)
        Dim rows As JArray = request("rows")
        Dim yearFolder As String = Path.Combine(Folder, sasid, CStr(request("year")))
        Directory.CreateDirectory(yearFolder)
        File.WriteAllText(Path.Combine(yearFolder, CStr(request("table")) & ".json"), rows.ToString())
        Return Reply(True, rows.Count & " rows saved")
    End Function

    Private Function CompanyOrders(request As JObject) As Object
        Dim owner As JObject = Company(CStr(request("sasid")))
        If owner Is Nothing Then Return Reply(False, "Unknown sasid " & CStr(request("sasid")))
        Dim fromDate As String = CStr(request("fromdate"))
        Dim toDate As String = CStr(request("todate"))
        Dim found = Orders.Where(Function(o) CStr(o("company")) = CStr(owner("company_name")) AndAlso
                                     String.CompareOrdinal(CStr(o("billdate")), fromDate) >= 0 AndAlso
                                     String.CompareOrdinal(CStr(o("billdate")), toDate) <= 0).ToList()
        Return Reply(True, found.Count & " orders", New With {.ordrers = found})
    End Function
End Module
