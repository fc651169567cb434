Imports System.Web.Script.Serialization

''' <summary>
''' Tests of the connection screen, the saved settings, the financial-year rules and the sync
''' against the sample database; several send online calls to a closed port so that those calls
''' fail.
''' </summary>
Public Class StartAndSyncTests
    Inherits ProgramTest

    ''' <summary>
    ''' Fills frmMain's connection fields for the sample database and unlocks GroupBox2 directly, as
    ''' a verified OTP does.
    ''' </summary>
    Private Function ServerDetails() As frmMain
        Dim form As frmMain = Open(New frmMain())
        form.GroupBox2.Enabled = True
        form.txt_gst.Text = "24AAACS1234F1Z5"
        form.txt_mono.Text = "9876543210"
        form.txt_server_name.Text = "localhost"
        form.txt_port.Text = "3306"
        form.txt_db_name.Text = "sas" & CurrentYear
        form.txt_user_name.Text = DbUser
        form.txt_password.Text = DbPass
        Return form
    End Function

    <Fact>
    Public Sub CheckConnOpensTheSampleDatabaseAndReportsAFailedLogin()
        Using dialogs As New Dialogs()
            Dim form = ServerDetails()
            form.btn_connect_sql.PerformClick()
            form.txt_password.Text = "wrong"
            form.btn_connect_sql.PerformClick()
            Assert.Equal("Connected Successfully", dialogs.Messages(0))
            Assert.StartsWith("Connection failed: ", dialogs.Messages(1))
            Assert.Contains("Access denied", dialogs.Messages(1))
        End Using
    End Sub

    <Fact>
    Public Sub SavedPasswordIsEncryptedAndReadBackAtStart()
        ' With the online server down, saving must still report success.
        OnlineServerDown()
        Using dialogs As New Dialogs()
            ServerDetails().Button2.PerformClick()
            Assert.Contains("Record Save Sucessfully..", dialogs.Messages)
        End Using
        Dim saved = New JavaScriptSerializer().Deserialize(Of AssistHelp)(File.ReadAllText(Path.Combine(DataFolder, "Assistant.Json")))
        ' The stored password must not be the plain one; CryptoHelper.Encrypt gives Base64 of IV
        ' and cipher text.
        Assert.NotEqual(DbPass, saved.password)
        SaveUserDetails()
        ' Clearing pass means only the tray form's start-up can set it again, from Assistant.Json;
        ' every modal dialog it opens is closed.
        pass = Nothing
        Using dialogs As New Dialogs(Sub(form) form.Close())
            Open(New FrmAssist())
        End Using
        Assert.Equal(DbPass, pass)
        Assert.Equal("sas" & CurrentYear, dbname)
    End Sub

    <Fact>
    Public Sub FinancialYearRulesNameTheYearDatabases()
        ' The year turns on 1 April: 01/04/2024 and 10/05/2024 fall in 20242025, while 31/03/2024
        ' and 10/02/2024 still fall in 20232024.
        Assert.Equal("20242025", GetFinancialYear("01/04/2024"))
        Assert.Equal("20242025", GetFinancialYear("10/05/2024"))
        Assert.Equal("20232024", GetFinancialYear("31/03/2024"))
        Assert.Equal("20232024", GetFinancialYear("10/02/2024"))
        ' For 15/02/2024 the range runs from 1 April 2023 to 31 March 2024 as yyyy-MM-dd; the time
        ' part is ignored.
        Assert.Equal(Tuple.Create("2023-04-01", "2024-03-31"), GetFinancialDates("15/02/2024 10:30"))
        Assert.Equal("sas" & GetFinancialYear(Today), Open(New frmMain()).txt_db_name.Text)

        ' Under en-US the database name must not change, and both sync years must still set their
        ' labels, which FormSync computes before any query or request.
        MonthFirstCulture()
        Assert.Equal("sas" & CurrentYear, Open(New frmMain()).txt_db_name.Text)
        OnlineServerDown()
        For Each syncYear In {"", "1"}
            Using sync As New FormSync(True, syncYear)
                sync.ShowDialog()
            End Using
        Next
        Assert.Equal({CurrentYear, LastYear}, {Current_Financial_Year, Last_Financial_Year})
    End Sub

    <Fact>
    Public Sub SyncWritesOneErrorPerTableWhenTheOnlineServerDoesNotAnswer()
        OnlineServerDown()
        Using sync As New FormSync(True, "")
            sync.ShowDialog()
        End Using
        Assert.Equal("", allSucess)
        Dim errors = Lines(allError)
        ' Each error line starts with its table name, one line for each of the three sample
        ' tables.
        Assert.Equal({"acmast", "itemmast", "salebill"}, errors.Select(Function(l) l.Split(" "c)(0)))
    End Sub

    <Fact>
    Public Sub SyncOfAMissingLastYearDatabaseWritesOneError()
        RunSql("DROP DATABASE IF EXISTS sas" & LastYear)
        ' The integer 1 is passed where FormSync takes a String, so it becomes "1", the last-year
        ' sync; SHOW TABLES on the dropped database fails and its outer Catch writes a single
        ' "database : message" line.
        Using sync As New FormSync(True, 1)
            sync.ShowDialog()
        End Using
        Assert.Equal(LastYear, Last_Financial_Year)
        Dim errors = Lines(allError)
        Assert.Single(errors)
        Assert.StartsWith("sas" & LastYear & " : ", errors(0))
    End Sub

    <Fact>
    Public Sub DownloadApplicationShowsTheLinkAsAQrCode()
        Dim form As Form_Qr = Open(New Form_Qr())
        Assert.Equal(Download_Url, form.lbl_Link.Text)
        Dim code As Bitmap = form.Pic_Qr.Image
        Assert.Equal(code.Width, code.Height)
        Assert.Equal(Color.Black.ToArgb(), code.GetPixel(code.Width \ 10, code.Height \ 10).ToArgb())
    End Sub
End Class
