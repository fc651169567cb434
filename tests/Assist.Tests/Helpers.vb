Imports System.Globalization
Imports System.Reflection
Imports MySql.Data.MySqlClient

' The tests share the program's module state and the forms' thread, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the dialogs that the program opens while it is in use, so that no test hangs on one:
''' a message box is closed and its text kept; any other dialog goes to the test's answer.
''' The timer ticks inside the dialog's own message loop.
''' </summary>
Friend Class Dialogs
    Implements IDisposable
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Answer As Action(Of Form)
    Private WithEvents Ticker As New Timer With {.Interval = 100}

    Public Sub New(Optional answer As Action(Of Form) = Nothing)
        Me.Answer = answer
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Dim text As FieldInfo = form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                Messages.Add(CStr(text.GetValue(form)))
                form.Close()
            ElseIf form.Modal AndAlso Answer IsNot Nothing Then
                Answer(form)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub
End Class

''' <summary>
''' The program's state for a test: the sample database that tests/run loads, and a clean
''' ApplicationData folder beside the running program, removed again after the test.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable
    Protected Shared ReadOnly DbUser As String = If(Environment.GetEnvironmentVariable("ASSIST_DB_USER"), "assist")
    Protected Shared ReadOnly DbPass As String = If(Environment.GetEnvironmentVariable("ASSIST_DB_PASS"), "assist123")
    Protected Shared ReadOnly DataFolder As String = Path.Combine(Application.StartupPath, "ApplicationData")
    Protected Shared ReadOnly CurrentYear As String = GetFinancialYear(Today)
    Protected Shared ReadOnly LastYear As String = GetFinancialYear(Today.AddYears(-1))
    Private ReadOnly OnlineServer As String = ServerUrl
    Private ReadOnly Culture As CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
    Private ReadOnly ShownForms As New List(Of Form)

    Protected Sub New()
        server = "localhost"
        port = "3306"
        dbname = "sas" & CurrentYear
        user = DbUser
        pass = DbPass
        SasId = "SAS1001"
        Gstin = "24AAACS1234F1Z5"
        allError = ""
        allSucess = ""
        If Directory.Exists(DataFolder) Then Directory.Delete(DataFolder, True)
        Directory.CreateDirectory(DataFolder)
    End Sub

    ''' <summary>
    ''' Shows a form as the program would, to be hidden and closed when the test ends: under
    ''' Mono, disposing a form that is still shown ends every later dialog on the thread.
    ''' </summary>
    Protected Function Open(Of T As Form)(form As T) As T
        ShownForms.Add(form)
        form.Show()
        Return form
    End Function

    ''' <summary>Points the program at a port on this machine where nothing listens.</summary>
    Protected Shared Sub OnlineServerDown()
        ServerUrl = "http://127.0.0.1:9/Api/"
    End Sub

    '''<summary>Runs the rest of the test as on a machine whose dates are month first.</summary>
    Protected Shared Sub MonthFirstCulture()
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
    End Sub

    '''<summary>Writes UserDetails.Json as a verified OTP leaves it.</summary>
    Protected Shared Sub SaveUserDetails()
        File.WriteAllText(Path.Combine(DataFolder, "UserDetails.Json"), "{""sasid"":""SAS1001"",""company_name"":""Shree Ganesh Traders"",""gstin"":""24AAACS1234F1Z5"",""mobile"":""9876543210"",""email"":""accounts@ganesh.example"",""status"":""Active"",""expirydate"":""31/03/2027"",""user_limit"":3}")
    End Sub

    Protected Shared Sub RunSql(sql As String)
        Using con As New MySqlConnection($"server=localhost;user id={DbUser};password={DbPass}")
            con.Open()
            Call New MySqlCommand(sql, con).ExecuteNonQuery()
        End Using
    End Sub

    Protected Shared Function Lines(text As String) As String()
        Return text.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Trim()).Where(Function(l) l <> "").ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form As Form In ShownForms
            form.Hide()
            Application.DoEvents()
            form.Close()
        Next
        ' What the closed forms left in the queue, and the display's replies that come in a moment
        ' later, are handled now: under Mono they would end the next test's first dialog at once.
        For i As Integer = 1 To 5
            Threading.Thread.Sleep(20)
            Application.DoEvents()
        Next
        ServerUrl = OnlineServer
        Threading.Thread.CurrentThread.CurrentCulture = Culture
        File.Delete(Path.Combine(Application.StartupPath, "EnableInterval.txt"))
        If Directory.Exists(DataFolder) Then Directory.Delete(DataFolder, True)
    End Sub
End Class
