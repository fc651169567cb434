Imports Microsoft.Win32
Imports System.Reflection

''' <summary>The tray menu's own jobs, clicked on the tray form as the program builds it.</summary>
Public Class TrayMenuTests
    Inherits ProgramTest

    ''' <summary>
    ''' Saved settings with the password encrypted by CryptoHelper, run-at-startup off and the last
    ''' year's database, so that tests can tell them from the current year's values.
    ''' </summary>
    Private Shared Function SavedSettings() As AssistHelp
        Return New AssistHelp With {.runatstartup = False, .gst = "24AAACS1234F1Z5", .mono = "9876543210", .port = "3306",
            .servername = "127.0.0.1", .dbname = "sas" & LastYear, .username = DbUser, .password = CryptoHelper.Encrypt(DbPass)}
    End Function

    ''' <summary>
    ''' Timer.OnTick is protected, so it is called through reflection to run the tray's Tick handler
    ''' now rather than after the interval.
    ''' </summary>
    Private Shared Sub Tick(tray As FrmAssist)
        GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tray.Timer1, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub CreateShortcutWritesTheShortcutOnTheDesktop()
        Dim shortcut = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "EvraroOnlineSync.lnk")
        ' Deleted first so that the assertion below can only read a file this click wrote.
        File.Delete(shortcut)
        Using dialogs As New Dialogs(), tray As New FrmAssist()
            tray.createShortcutMenuItem.PerformClick()
            Assert.Empty(dialogs.Messages)
        End Using
        ' WshShortcut.Save writes these four name=value lines, so the shortcut is read as plain
        ' text.
        Assert.Equal({"TargetPath=" & Application.StartupPath & "\AppAssist.exe", "WorkingDirectory=" & Application.StartupPath,
                      "WindowStyle=1", "Description=Evraro online Sync Data To Server"}, File.ReadAllLines(shortcut))
        File.Delete(shortcut)
    End Sub

    <Fact>
    Public Sub RunAtStartupSetsAndRemovesTheRunValueAndSavesTheChoice()
        deserializedAssistDetails = SavedSettings()
        Dim assistant = Path.Combine(DataFolder, "Assistant.Json")
        Using tray As New FrmAssist(), run = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
            ' The first click must add the HKCU Run value pointing at this executable and save
            ' runatstartup True in Assistant.Json.
            tray.runAtStartupMenuItem.PerformClick()
            Assert.Equal(Application.ExecutablePath, run.GetValue("Online Assistant Evraro"))
            Assert.True(serializer.Deserialize(Of AssistHelp)(File.ReadAllText(assistant)).runatstartup)

            ' The second click must remove the value and save False, keeping the other settings,
            ' such as the last year's dbname.
            tray.runAtStartupMenuItem.PerformClick()
            Assert.Null(run.GetValue("Online Assistant Evraro"))
            Dim saved = serializer.Deserialize(Of AssistHelp)(File.ReadAllText(assistant))
            Assert.False(saved.runatstartup)
            Assert.Equal("sas" & LastYear, saved.dbname)
        End Using
    End Sub

    <Fact>
    Public Sub IntervalFromTheMenuReachesTheTimerAndItsTickSyncs()
        ' While typed is Nothing the handler presses Cancel; once it is set, the handler types it
        ' into the prompt's only TextBox and presses OK.
        Dim typed As String = Nothing
        Using dialogs As New Dialogs(Sub(form)
                                         If typed IsNot Nothing Then form.Controls.OfType(Of TextBox)().Single().Text = typed
                                         form.Controls.OfType(Of Button)().First(Function(b) b.Text = If(typed Is Nothing, "Cancel", "OK")).PerformClick()
                                     End Sub),
              tray As New FrmAssist()
            tray.enableIntervalMenuItem.PerformClick()
            ' Cancelling the prompt must still start the timer at 180 minutes: 180 × 60 × 1000 =
            ' 10800000 ms.
            Assert.Equal(10800000, tray.Timer1.Interval)
            Assert.True(tray.Timer1.Enabled)
            ' One tick syncs the three sample tables, one success line each.
            Tick(tray)
            Assert.Equal(3, Lines(allSucess).Length)

            ' typed is still Nothing for this click, so its prompt is cancelled as well; the next
            ' click enters 2.
            tray.enableIntervalMenuItem.PerformClick()
            typed = "2"
            tray.enableIntervalMenuItem.PerformClick()
            Assert.Equal("2", File.ReadAllText(Path.Combine(Application.StartupPath, "EnableInterval.txt")))
            ' Two minutes: 2 × 60 × 1000 = 120000 ms.
            Assert.Equal(2 * 60 * 1000, tray.Timer1.Interval)
            Assert.True(tray.Timer1.Enabled)
            ' Stopped so that the running timer cannot tick during the rest of the test.
            tray.Timer1.Stop()

            Tick(tray)
            ' allSucess is not cleared between ticks, so the second sync brings it to six lines.
            Assert.Equal(6, Lines(allSucess).Length)
        End Using
    End Sub

    <Fact>
    Public Sub IntervalFileWithoutAMinuteCountSyncsEvery180Minutes()
        Dim settings = SavedSettings()
        settings.dbname = "sas" & CurrentYear
        File.WriteAllText(Path.Combine(DataFolder, "Assistant.Json"), serializer.Serialize(settings))
        SaveUserDetails()
        ' The interval file exists but holds no number, so the tray must use the 180-minute
        ' default.
        File.WriteAllText(Path.Combine(Application.StartupPath, "EnableInterval.txt"), "")
        Dim tray As FrmAssist
        ' Every modal dialog opened while the tray starts is closed.
        Using dialogs As New Dialogs(Sub(form) form.Close())
            tray = Open(New FrmAssist())
        End Using
        tray.Timer1.Stop()
        ' Cleared so that only this tick's success lines are counted.
        allSucess = ""
        Tick(tray)
        Assert.Equal(10800000, tray.Timer1.Interval)
        Assert.Equal(3, Lines(allSucess).Length)
    End Sub

    <Fact>
    Public Sub SettingsShowsTheSavedSettingsAndUnlocksSection2()
        deserializedAssistDetails = SavedSettings()
        SaveUserDetails()
        Dim shown As String() = Nothing
        Dim unlocked As Boolean
        Using dialogs As New Dialogs(Sub(form)
                                         Dim settings = DirectCast(form, frmMain)
                                         ' Read while the settings form is shown as a modal
                                         ' dialog, before the handler closes it.
                                         shown = {settings.txt_server_name.Text, settings.txt_port.Text, settings.txt_db_name.Text, settings.txt_user_name.Text, settings.txt_password.Text}
                                         unlocked = settings.GroupBox2.Enabled
                                         form.Close()
                                     End Sub),
              tray As New FrmAssist()
            tray.settingsMenuItem.PerformClick()
        End Using
        Assert.Equal({"127.0.0.1", "3306", "sas" & LastYear, DbUser, DbPass}, shown)
        Assert.True(unlocked)
    End Sub

    <Fact>
    Public Sub SyncAfterSaveUsesTheSavedConnection()
        ' Every connection global is cleared, so the sync can only use what Save stores; the
        ' server and database boxes keep the values frmMain puts there.
        server = Nothing
        port = Nothing
        dbname = Nothing
        user = Nothing
        pass = Nothing
        Using dialogs As New Dialogs()
            Dim form As frmMain = Open(New frmMain())
            form.GroupBox2.Enabled = True
            form.txt_gst.Text = "24AAACS1234F1Z5"
            form.txt_mono.Text = "9876543210"
            form.txt_port.Text = "3306"
            form.txt_user_name.Text = DbUser
            form.txt_password.Text = DbPass
            form.Button2.PerformClick()
        End Using
        Assert.Equal("", allError)
        ' Three success lines, one for each sample table, show the sync reached the database
        ' through the saved connection.
        Assert.Equal(3, Lines(allSucess).Length)
    End Sub
End Class
