' Holds the program's shared state: connection settings, server addresses, deserialized company
' and helper data, and accumulated message text, all as module-level variables. Helper routines
' read these globals directly, so the connection fields must be filled before ProcedureToDataTable
' or QueryToDataTable run. Other helpers check connectivity, detect a second running instance,
' derive April-to-March financial year ranges, send JSON POST requests and strip escape-like text.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Web.Script.Serialization
Imports System.Net
Imports System.Threading.Thread
Imports System.IO.Compression
Imports System.Text

Module Main_Module
    Public nReadFile As StreamReader
    Public sText As String
    ''' <summary>
    ''' Filled from deserialized JSON. Its fields mirror those of the company object inside an
    ''' ApiResponse.
    ''' </summary>
    Public deserializedUserDetails As CompanyInfo
    ''' <summary>
    ''' Its fields (server name, port, database, user, password) match the connection settings kept
    ''' below.
    ''' </summary>
    Public deserializedAssistDetails As AssistHelp

    Public ccc_from_year As String
    Public ccc_to_year As String
    Public ccc_last_year As String
    Public SelectedComboboxValue As String
    Public ExpiryDate As String
    Public Gstin As String
    Public SasId As String
    Public Status As String
    Public Type As String
    ''' <summary>
    ''' The connection values from here to pass are read directly by both DataTable helpers. Port is
    ''' stored as text and converted there with CInt, so a non-numeric value throws.
    ''' </summary>
    Public server As String
    Public port As String
    Public dbname As String
    Public user As String
    Public pass As String
    Public mono As String
    Public Co_Path As String
    Public Co_Code As String
    Public Co_Gst_No As String
    Public Co_State_Code As String
    Public P_BookName As String
    Public Api_Url As String = "https://apps.vendor.example/Api/helpers/menualUpdateCDextraPath.php"
    ''' <summary>
    ''' Taken from the ASSIST_SERVER_URL environment variable when it is set, otherwise the fixed
    ''' address. OnlineServerRequest appends its Link argument to this value.
    ''' </summary>
    Public ServerUrl As String = If(Environment.GetEnvironmentVariable("ASSIST_SERVER_URL"), "https://apps.vendor.example/Api/")
    Public ServerUserDataUrl As String = "https://apps.vendor.example/Api/UserData/"
    Public Download_Url As String = "https://apps.vendor.example/download/"
    Public Current_Financial_Year As String = Nothing
    Public Last_Financial_Year As String = Nothing
    Public Main_Folder_Location As String = Nothing
    Public Zip_Location As String = Nothing

    Public serializer As New JavaScriptSerializer()
    Public Json As String = Nothing
    Public DashboardJson As String = Nothing
    Public CompName As String = Nothing
    ''' <summary>
    ''' allError and allSucess grow through writeError and writeSucessMsg. Nothing in this module
    ''' clears them.
    ''' </summary>
    Public allError As String = ""
    Public allSucess As String = ""

    ''' <summary>
    ''' Matches the JSON envelope of a server reply: a status flag, a message, and a data object
    ''' wrapping the company record.
    ''' </summary>
    Public Class ApiResponse
        Public Property status As Boolean
        Public Property message As String
        Public Property data As ApiData
    End Class

    Public Class ApiData
        Public Property company As CompanyInfo
    End Class

    Public Class CompanyInfo
        Public Property sasid As String
        Public Property company_name As String
        Public Property gstin As String
        Public Property mobile As String
        Public Property email As String
        Public Property status As String
        Public Property expirydate As String
        Public Property user_limit As Integer
    End Class

    Public Class AssistHelp
        Public Property runatstartup As Boolean
        Public Property gst As String
        Public Property mono As String
        Public Property port As String
        Public Property servername As String
        Public Property dbname As String
        Public Property username As String
        Public Property password As String
    End Class

    Public Function IsInternetConnected() As Boolean
        ' Tries an HTTP request first. Any failure, including a timeout or an error status, falls
        ' through to the ping check.
        Dim request As WebRequest = WebRequest.Create(New Uri("http://www.google.co.in"))
        Try
            request.GetResponse().Close()
            Return True
        Catch
            Try
                Dim myPing As New System.Net.NetworkInformation.Ping()
                Dim addresslist As String = "google.com"
                Dim buffer As Byte() = New Byte(31) {}
                Dim pingOptions As New System.Net.NetworkInformation.PingOptions()
                ' Sends a 32-byte buffer with a 1000 ms timeout. Only a Success status counts as
                ' connected, and an exception from Send returns False.
                Dim reply As System.Net.NetworkInformation.PingReply = myPing.Send(addresslist, 1000, buffer, pingOptions)
                Return (reply.Status = System.Net.NetworkInformation.IPStatus.Success)
            Catch
                Return False
            End Try
        End Try
    End Function

    Public Function GetFinancialDatesLocal(documentDate As String) As Tuple(Of String, String)
        ' Only the first 10 characters are parsed, so a trailing time is ignored. A null Nothing
        ' provider means the current culture is used. For example, "15/02/2024 10:30" gives month
        ' 2, so the start is 01/04/2023 and the end is 31/03/2024.
        Dim docDate As DateTime = DateTime.ParseExact(documentDate.Substring(0, 10), "dd/MM/yyyy", Nothing)

        ' Determine financial start date
        Dim financialYearStart As New DateTime
        If docDate.Month >= 4 AndAlso docDate.Month <= 12 Then
            financialYearStart = New DateTime(docDate.Year, 4, 1)
        Else
            financialYearStart = New DateTime(docDate.Year - 1, 4, 1)
        End If
        Dim financialYearEnd As New DateTime(financialYearStart.Year + 1, 3, 31)
        Return Tuple.Create(financialYearStart.ToString("dd/MM/yyyy"), financialYearEnd.ToString("dd/MM/yyyy"))
    End Function

    Public Function GetFinancialDates(documentDate As String) As Tuple(Of String, String)
        ' Ensure the date is in the correct format before parsing
        Dim docDate As DateTime = DateTime.ParseExact(documentDate.Substring(0, 10), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

        ' Determine financial start date
        Dim financialYearStart As Integer
        Dim financialYearEnd As Integer

        If docDate.Month >= 4 Then
            financialYearStart = docDate.Year
            financialYearEnd = docDate.Year + 1
        Else
            financialYearStart = docDate.Year - 1
            financialYearEnd = docDate.Year
        End If

        ' Format start and end dates
        Dim financialYearStartDate = New DateTime(financialYearStart, 4, 1)
        Dim financialYearEndDate = New DateTime(financialYearEnd, 3, 31)

        ' Return formatted dates

        Return Tuple.Create(financialYearStartDate.ToString("yyyy-MM-dd"), financialYearEndDate.ToString("yyyy-MM-dd"))
    End Function

    Public Function GetFinancialYear(ByVal documentDate As String) As String
        Dim Y1 As String
        Dim d As Date = Convert.ToDateTime(documentDate, New System.Globalization.CultureInfo("en-GB"))
        ' Joins the two calendar years with no separator. For example, "05/06/2023" (June, parsed
        ' as en-GB day-first) gives "20232024", and "10/01/2024" gives "20232024".
        Y1 = CStr(IIf(d.Month > 3 And d.Month < 13, d.Year.ToString & (d.Year + 1).ToString, (d.Year - 1).ToString & d.Year.ToString))
        Return Y1
    End Function

    Public Function AlreadyRunning() As Boolean
        Dim sessionId As Integer = Process.GetCurrentProcess().SessionId
        Dim currProcess = Process.GetCurrentProcess()
        Dim totalProcesses() = Process.GetProcessesByName(currProcess.ProcessName)
        ' If only this process exists, it cannot be a second instance.
        If (totalProcesses.Length = 1) Then
            Return False
        End If

        For i As Integer = 0 To totalProcesses.Length - 1
            Try
                ' Only an older process in the same user session counts, so the newest instance is
                ' the one that reports itself as a duplicate. Reading StartTime of another process
                ' can throw, and such processes are skipped by the empty Catch.
                If ((totalProcesses(i).StartTime < currProcess.StartTime) AndAlso (totalProcesses(i).SessionId = sessionId)) Then

                    ''An older instance in the same session is already running.
                    Return True
                End If
            Catch ex As Exception

            End Try
        Next
        Return False
    End Function

    ''--- check sql server connection
    Public Sub CheckSqlConnection(server, port, db, user, pass)
        ' Parameters are untyped, so they are passed as Object to the factory. Only MySqlException
        ' is caught, so other errors reach the caller, and Close still runs in Finally.
        Dim conn = MySqlConnFactory.Create(server, port, db, user, pass)

        Try
            conn.Open()
            MessageBox.Show("Connected Successfully")
        Catch ex As MySqlException
            MsgBox("Connection failed: " & ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub

    ''Sending Request to Online Server For Authentication
    Public Function OnlineServerRequest(Of T)(Link As String, jsonload As Object) As T
        ' Enable TLS 1.2
        System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        Dim request = CType(WebRequest.Create(ServerUrl & Link), HttpWebRequest)
        request.Method = "POST"
        request.ContentType = "application/json"

        ' The payload is serialized with Json.NET, and the reply is deserialized into the caller's
        ' type T. A non-success HTTP status makes GetResponse throw a WebException instead of
        ' returning.
        Dim jsonString = JsonConvert.SerializeObject(jsonload)
        Dim byteArray = System.Text.Encoding.UTF8.GetBytes(jsonString)

        Using stream = request.GetRequestStream()
            stream.Write(byteArray, 0, byteArray.Length)
        End Using

        Using response = CType(request.GetResponse(), HttpWebResponse)
            Using reader As New StreamReader(response.GetResponseStream())
                Return JsonConvert.DeserializeObject(Of T)(reader.ReadToEnd())
            End Using
        End Using
    End Function

    ''--- Online Server Request Code Finished Here.............
    Public Function ProcedureToDataTable(procedurename As String, fromdatequery As String, todatequery As String, filterquery As String) As DataTable 'procedure to datatable

        Dim dt As New DataTable()

        ' Use MySqlConnFactory to create a connection object
        Using con As MySqlConnection = MySqlConnFactory.Create(server, CInt(port), dbname, user, pass)
            Using cmd As MySqlCommand = New MySqlCommand(procedurename, con)
                ' The three parameter names must match the stored procedure's declared parameters.
                ' Dates and the filter text are passed as strings, unconverted.
                cmd.CommandType = CommandType.StoredProcedure

                cmd.Parameters.AddWithValue("@pFRM_DT", fromdatequery)
                cmd.Parameters.AddWithValue("@pTO_DT", todatequery)
                cmd.Parameters.AddWithValue("@pWHERE", filterquery)

                ' Using adapter
                Using adapter As New MySqlDataAdapter(cmd)
                    ' The connection is opened explicitly before Fill, and the Using blocks close
                    ' and dispose it even if Fill throws.
                    con.Open()
                    adapter.Fill(dt)
                End Using
            End Using
        End Using

        Return dt
    End Function


    Public Function QueryToDataTable(query As String) As DataTable

        Dim dt As New DataTable()

        ' Use MySqlConnFactory to create a connection object
        Using con As MySqlConnection = MySqlConnFactory.Create(server, CInt(port), dbname, user, pass)
            Using cmd As MySqlCommand = New MySqlCommand(query, con)
                ' The query text runs exactly as given. Any values in it must already be built
                ' into the string by the caller.
                cmd.CommandType = CommandType.Text
                Using adapter As New MySqlDataAdapter(cmd)
                    con.Open()
                    adapter.Fill(dt)
                End Using
            End Using
        End Using

        Return dt

    End Function

    Public Function rEsc(obj As Object) As String
        ' Removes a backslash-quote pair, then every remaining backslash, then the literal text
        ' "null", and finally trims the ends. A null obj throws on ToString.
        Return obj.ToString().Replace("\'", "").Replace("\", "").Replace("\0", "").Replace("\a", "").Replace("\b", "").Replace("\f", "").Replace("\n", "").Replace("\r", "").Replace("\t", "").Replace("\v", "").Replace("null", "").Trim()
    End Function

    Public Sub writeError(val As String)
        Try
            ' Each message is placed after a space and a line feed, so the accumulated text starts
            ' with " " plus a line break and keeps one message per line.
            Dim appendvalue As String = " " + vbLf + val
            allError += appendvalue
        Catch ex As Exception

        End Try
    End Sub

    Public Sub writeSucessMsg(val As String)
        Try
            ' Uses the same " " plus line-feed prefix as writeError, so both accumulators can be
            ' shown in the same way.
            Dim appendvalue As String = " " + vbLf + val
            allSucess += appendvalue
        Catch ex As Exception

        End Try
    End Sub

End Module
