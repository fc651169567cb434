Imports Newtonsoft.Json

''' <summary>The jobs that reach the online stand-in, which tests/run starts.</summary>
Public Class OnlineServiceTests
    Inherits ProgramTest
    ''' <summary>
    ''' Read from the same layout the local online server writes into its folder: outbox.txt for
    ''' sent codes and sasid/year/table.json for synced tables.
    ''' </summary>
    Private Shared ReadOnly OnlineFolder As String = Environment.GetEnvironmentVariable("ASSIST_ONLINE_FOLDER")

    ''' <summary>
    ''' Only types the GSTIN and mobile and presses nothing; Open registers the form so
    ''' ProgramTest.Dispose hides and closes it.
    ''' </summary>
    Private Function Registration(gstin As String, mobile As String) As frmMain
        Dim form As frmMain = Open(New frmMain())
        form.txt_gst.Text = gstin
        form.txt_mono.Text = mobile
        Return form
    End Function

    <Fact>
    Public Sub OtpIsSentAndVerifiedAndAWrongOneRefused()
        Using dialogs As New Dialogs()
            Dim form = Registration("24AAACS1234F1Z5", "9876543210")
            form.btn_chk_online_server.PerformClick()
            Assert.Equal("OTP Sending Sucessfully..", form.Label1.Text)
            Assert.True(form.txtpass.Visible)

            ' 000000 cannot equal a sent code, since the server draws codes from 100000 to 999999,
            ' so this verification must fail and GroupBox2 stay locked.
            form.txtpass.Text = "000000"
            form.Button1.PerformClick()
            Assert.StartsWith("OTP Verification Failed..", dialogs.Messages.Last())
            Assert.False(form.GroupBox2.Enabled)

            ' Each outbox line is "gstin mobile otp", so field 2 of the last line is the newest
            ' code sent for this pair.
            form.txtpass.Text = File.ReadAllLines(Path.Combine(OnlineFolder, "outbox.txt")).Last().Split(" "c)(2)
            form.Button1.PerformClick()
            Assert.True(form.GroupBox2.Enabled)
            ' A verified OTP leaves UserDetails.Json holding the company record the server
            ' returned for the GSTIN and mobile pair.
            Dim saved = JsonConvert.DeserializeObject(Of CompanyInfo)(File.ReadAllText(Path.Combine(DataFolder, "UserDetails.Json")))
            Assert.Equal("SAS1001", saved.sasid)
            Assert.Equal("Shree Ganesh Traders", saved.company_name)
        End Using
    End Sub

    <Fact>
    Public Sub SendOtpRefusesAnUnregisteredPairAndEmptyFields()
        Using dialogs As New Dialogs()
            ' The server's error text for an unknown pair must reach the message box after the
            ' program's own prefix, and the fields must be editable again.
            Dim form = Registration("24AAACS1234F1Z5", "9000000000")
            form.btn_chk_online_server.PerformClick()
            Assert.StartsWith("Problem In Sending OTP..", dialogs.Messages.Last())
            Assert.EndsWith("GSTIN and mobile are not registered", dialogs.Messages.Last())
            Assert.True(form.txt_gst.Enabled AndAlso form.txt_mono.Enabled AndAlso form.btn_chk_online_server.Enabled)
            Assert.False(form.txtpass.Visible)

            ' An empty mobile must give the mandatory-fields message and leave both fields
            ' editable.
            form.txt_mono.Text = ""
            form.btn_chk_online_server.PerformClick()
            Assert.Equal("Gstin / Mobile No / Password Mandatory Fields.", dialogs.Messages.Last())
            Assert.True(form.txt_gst.Enabled AndAlso form.txt_mono.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SyncSavesTheCurrentYearsTablesOnline()
        ' AutoSync True runs the sync from Shown and closes the form, so ShowDialog returns once
        ' every table has been sent; "" picks the database in dbname.
        Using sync As New FormSync(True, "")
            sync.ShowDialog()
        End Using
        Assert.Equal("", allError)
        ' Each success line is "table : message", and the server's message counts the rows it
        ' saved: three tables in the sample database.
        Assert.Equal({"acmast : 3 rows saved", "itemmast : 2 rows saved", "salebill : 3 rows saved"}, Lines(allSucess))
        ' The server writes each table as sasid/year/table.json, so the uploaded rows are read
        ' back into a DataTable to check their values.
        Dim saved = JsonConvert.DeserializeObject(Of DataTable)(File.ReadAllText(Path.Combine(OnlineFolder, "SAS1001", CurrentYear, "itemmast.json")))
        Assert.Equal({"Cotton Fabric", "Polyester Yarn"}, saved.Rows.Cast(Of DataRow).Select(Function(r) r("itemname")))
    End Sub

    Private Function OrdersOf(fromDate As Date, toDate As Date) As Online_Data_Import_Export
        Dim form As Online_Data_Import_Export = Open(New Online_Data_Import_Export())
        ' Both dates are typed as dd/MM/yyyy text; the button is pressed at once, so each call
        ' sends a new request.
        form.txt_dt_from.Text = fromDate.ToString("dd/MM/yyyy")
        form.txt_dt_to.Text = toDate.ToString("dd/MM/yyyy")
        form.btn_get_data_from_online.PerformClick()
        Return form
    End Function

    <Fact>
    Public Sub OrdersGridHoldsTheCompanysOrdersOfTheDateRangeByDate()
        Using dialogs As New Dialogs()
            Dim form = OrdersOf(New Date(2026, 9, 1), New Date(2026, 10, 31))
            Assert.Empty(dialogs.Messages)
            Dim grid = form.DataGridView1
            Assert.Equal("Select", grid.Columns(0).Name)
            ' Only two orders of this company fall between 1 September and 31 October, and the
            ' grid must list SO-102 before SO-101.
            Assert.Equal({"SO-102", "SO-101"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Ord No").Value))
            Assert.Equal(12835.2D, grid.Rows(0).Cells("TotAmount").Value)

            ' Under en-US, 01/09/2026 could be read as 9 January; the same rows must come back, so
            ' the form must not read these dates month first.
            MonthFirstCulture()
            grid = OrdersOf(New Date(2026, 9, 1), New Date(2026, 10, 31)).DataGridView1
            Assert.Empty(dialogs.Messages)
            Assert.Equal({"SO-102", "SO-101"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Ord No").Value))
        End Using
    End Sub

    <Fact>
    Public Sub OrdersWithBillsChosenKeepTheGridAndShowTheError()
        Using dialogs As New Dialogs()
            ' A whole financial year, April to March, which the assertions below expect to fill
            ' the grid with four orders.
            Dim form = OrdersOf(New Date(2026, 4, 1), New Date(2027, 3, 31))
            form.RdoBills.Checked = True
            ' The second request, with Bills chosen, must produce exactly one message and leave
            ' the four rows of the first request in the grid.
            form.btn_get_data_from_online.PerformClick()
            Assert.Single(dialogs.Messages)
            Assert.Equal(4, form.DataGridView1.Rows.Count)
        End Using
    End Sub
End Class
