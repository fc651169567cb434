' Runs as a hidden tray assistant. The form never shows itself; a notify icon's context menu opens
' the sync, settings, shortcut and data dialogs instead. On load it quits if an earlier copy runs
' in the same session. Otherwise it reads two JSON files under ApplicationData into shared fields,
' then either opens the setup form or runs a sync at once. A text file beside the executable holds
' the interval in minutes, and its presence turns the repeating sync timer on. The load code, the
' menu handler and the tick handler all read IntervalMinutes, so they must keep it in step with
' the timer.
Imports System.Diagnostics.Process
Imports System.IO
Imports Microsoft.Win32

Public Class FrmAssist
    ''' <summary>
    ''' Minutes between timed syncs, kept as text and multiplied into milliseconds wherever it is
    ''' used.
    ''' </summary>
    Dim IntervalMinutes As String = "180"

    ' Function to check if the application is already running
    Private Function AlreadyRunning() As Boolean
        Dim currentProcess As Process = GetCurrentProcess()
        Dim sessionId As Integer = currentProcess.SessionId
        ' Every process sharing this executable's process name counts, this one included, so a
        ' count of one means no other copy exists.
        Dim processes() As Process = GetProcessesByName(currentProcess.ProcessName)

        ' Check if there is only one instance of the application running
        If processes.Length = 1 Then
            Return False
        Else
            For Each p As Process In processes
                ' Reading StartTime of another process can throw, for example when access is
                ' denied or the process has exited; such a process is skipped rather than ending
                ' the check.
                Try
                    ' Only a copy started earlier in the same logon session wins, so the newest
                    ' copy exits while each user session keeps its own copy.
                    If (p.StartTime < currentProcess.StartTime) AndAlso (p.SessionId = sessionId) Then
                        Return True
                    End If
                Catch ex As Exception
                End Try
            Next
            Return False
        End If

    End Function

    ' The form load event handler
    Private Sub FrmAssist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Set the menu item text to the application's executable path
        helpMenuItem.Text = Application.ExecutablePath
        ' Set the form visibility to false
        Me.Visible = False

        ' Checked before any file is read, so a second copy quits with its icon hidden and leaves
        ' the JSON files untouched.
        If AlreadyRunning() Then
            ' Handle the case where the application is already running
            NotifyIcon1.Visible = False
            Application.ExitThread()
            Exit Sub
        End If

        ' A missing or malformed user file leaves deserializedUserDetails as Nothing, which later
        ' routes startup to the setup form.
        Try
            ' Read user details from the UserDetails.Json file and deserialize the JSON data
            nReadFile = New StreamReader(Application.StartupPath & "/ApplicationData//UserDetails.Json")
            sText = nReadFile.ReadToEnd()
            nReadFile.Close()
            nReadFile.Dispose()
            Dim userDetails As CompanyInfo = Newtonsoft.Json.JsonConvert.DeserializeObject(Of CompanyInfo)(sText)
            deserializedUserDetails = userDetails
            ' Set label text and company information based on deserialized user details
            Label1.Text = sText
            ' ToString on an absent property throws into the catch, which clears
            ' deserializedUserDetails again, so a file lacking any of these fields counts as no
            ' file.
            CompName = userDetails.company_name.ToString
            ExpiryDate = userDetails.expirydate.ToString
            Gstin = userDetails.gstin.ToString
            SasId = userDetails.sasid.ToString
            Status = userDetails.status.ToString
            mono = userDetails.mobile.ToString

        Catch ex As Exception
            ' Handle any exception that occurs during the deserialization process
            deserializedUserDetails = Nothing
        End Try


        ' Set the notification icon text and balloon tip text
        NotifyIcon1.BalloonTipText = "App/Server Assist.."
        NotifyIcon1.Text = "Online Server Assist.."

        Try
            ' Read assistant details from the Assistant.Json file and deserialize the JSON data
            nReadFile = New StreamReader(Application.StartupPath & "/ApplicationData//Assistant.Json")
            sText = nReadFile.ReadToEnd()
            nReadFile.Close()
            nReadFile.Dispose()
            ' The server, port, database, user and decrypted password go into shared fields for
            ' the sync code. Gstin and mono are assigned again here, so the assistant file's
            ' values replace those from the user file.
            deserializedAssistDetails = serializer.Deserialize(Of AssistHelp)(sText)
            If deserializedAssistDetails.runatstartup = True Then
                ' Display UI content based on assistant properties
                runAtStartupMenuItem.Checked = True
            End If
            'For Import/Export Licence Data to Server From Local Database
            server = deserializedAssistDetails.servername
            port = deserializedAssistDetails.port
            dbname = deserializedAssistDetails.dbname
            user = deserializedAssistDetails.username
            pass = CryptoHelper.Decrypt(deserializedAssistDetails.password)
            Gstin = deserializedAssistDetails.gst
            mono = deserializedAssistDetails.mono
            ' The menu is filled only when the assistant file loads; items appear in the order
            ' added.
            cms.Items.Add(openApplicationMenuItem)
            cms.Items.Add(syncCurrentYearMenuItem)
            cms.Items.Add(syncLastYearMenuItem)
            cms.Items.Add(createShortcutMenuItem)
            cms.Items.Add(enableIntervalMenuItem)
            cms.Items.Add(runAtStartupMenuItem)
            cms.Items.Add(settingsMenuItem)
            cms.Items.Add(successDetailsMenuItem)
            cms.Items.Add(errorDetailsMenuItem)
            cms.Items.Add(helpMenuItem)
            cms.Items.Add(downloadApplicationMenuItem)
            cms.Items.Add(salesOrdersMenuItem)
            cms.Items.Add(exitMenuItem)
            createShortcutMenuItem.Font = New Font(syncCurrentYearMenuItem.Font, FontStyle.Bold)
            NotifyIcon1.ContextMenuStrip = cms
            NotifyIcon1.Visible = True
            NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
            Me.ShowInTaskbar = False

        Catch ex As Exception
            ' Handle any exception that occurs during the deserialization process
            deserializedAssistDetails = Nothing
        End Try
        ' Check if deserializedUserDetails and deserializedAssistDetails are not null
        If deserializedUserDetails Is Nothing Or deserializedAssistDetails Is Nothing Then
            ' Show frmMain dialog
            frmMain.ShowDialog()
        Else
            ' With both files loaded, a modal sync runs before the load handler finishes.
            Dim frmSyncObj As New FormSync(True, "")
            frmSyncObj.ShowDialog()
        End If

        ' Display error message box if deserializedUserDetails or deserializedAssistDetails are still null
        If deserializedUserDetails Is Nothing Or deserializedAssistDetails Is Nothing Then
            ' Both fields are checked again after whichever dialog closes; if either is still
            ' Nothing, the message shows and End stops the whole process.
            MsgBox("Please Update Data Then Sync Online" & vbNewLine & "Please Register Online Then Start Again..",
               MsgBoxStyle.Information)
            End
        End If

        If deserializedAssistDetails.runatstartup = True Then
            ' Display UI content based on assistant properties
            runAtStartupMenuItem.Checked = True
        End If

        ' The file's existence alone means the interval is enabled, and its text is the minute
        ' count; for example 30 gives 30 × 60 × 1000 = 1,800,000 ms.
        Dim filePath As String = Application.StartupPath & "\EnableInterval.txt"
        If System.IO.File.Exists(filePath) = True Then
            enableIntervalMenuItem.Checked = True
            If System.IO.File.Exists(filePath) = True Then
                Dim IntervalMin As String = System.IO.File.ReadAllText(filePath)
                enableIntervalMenuItem.Text = "Enter Interval In " & IntervalMin & " Minutes"
                ' The String field is passed to TryParse's ByRef Integer parameter, so the parsed
                ' number is copied back into it. On failure the copied-back value is 0, giving
                ' "0": "abc" becomes 0, the interval assignment below throws, and the catch
                ' restores 180.
                If Int32.TryParse(IntervalMin, IntervalMinutes) Then
                    IntervalMinutes = IntervalMin
                End If
            End If
            Try
                ' A product of zero, below zero or beyond the Int32 range makes this assignment
                ' throw, which lands in the fallback.
                Timer1.Interval = (IntervalMinutes * 60 * 1000)
                Timer1.Enabled = True
                Timer1.Start()
            Catch ex As Exception
                ' 10,800,000 ms is 180 minutes, the same as the default, which IntervalMinutes
                ' takes again so that the tick check matches.
                IntervalMinutes = "180"
                Timer1.Interval = 10800000
                Timer1.Enabled = True
                Timer1.Start()
            End Try

        Else
            ' Without the file the timer stays off until the interval menu item turns it on.
            Timer1.Enabled = False
            Timer1.Stop()

        End If

    End Sub
    ''' <summary>
    ''' Creates a desktop shortcut through the Windows Script Host shell object by late binding. The
    ''' shortcut points at AppAssist.exe in the startup folder and replaces any shortcut of the same
    ''' name.
    ''' </summary>
    Sub CreateShortcutOnDesktop(Descrip As String)
        Dim shell, desktopPath, link
        shell = CreateObject("WScript.Shell")
        desktopPath = shell.SpecialFolders("Desktop")
        link = shell.CreateShortcut(desktopPath & "\EvraroOnlineSync.lnk")
        link.TargetPath = Application.StartupPath & "\AppAssist.exe"
        link.WorkingDirectory = Application.StartupPath
        link.WindowStyle = 1
        link.Description = "Evraro online Sync Data To Server"
        link.Save()
    End Sub
    ''' <summary>
    ''' The checkmark before the click decides the action. Turning off deletes the file and stops
    ''' the timer; turning on asks for minutes, saves the answer and restarts the timer.
    ''' </summary>
    Private Sub enableIntervalMenuItem_Click(sender As Object, e As EventArgs) Handles enableIntervalMenuItem.Click
        If enableIntervalMenuItem.Checked = True Then
            enableIntervalMenuItem.Checked = False
            IO.File.Delete(Application.StartupPath & "\EnableInterval.txt")
            NotifyIcon1.BalloonTipText = "DisAbled Interval"
            Timer1.Enabled = False
            Timer1.Stop()
        Else
            enableIntervalMenuItem.Checked = True
            Dim IntervalMin = InputBox("Enter Interval Minutes", "Enter Minutes", "180")
            enableIntervalMenuItem.Text = "Enter Interval In " & IntervalMin & " Minutes"
            ' The raw answer is saved before it is checked, so the next start reads back exactly
            ' what was typed. Cancel gives an empty string, which ends up as the 180-minute
            ' fallback.
            IO.File.WriteAllText(Application.StartupPath & "\EnableInterval.txt", IntervalMin)
            If Int32.TryParse(IntervalMin, IntervalMinutes) Then
                IntervalMinutes = IntervalMin
            End If
            Try
                ' For 45 this is 2,700,000 ms; for a zero or non-numeric answer the assignment
                ' throws and 180 minutes is used.
                Timer1.Interval = IntervalMinutes * 60 * 1000
            Catch ex As Exception
                IntervalMinutes = "180"
                Timer1.Interval = 10800000
            End Try
            NotifyIcon1.BalloonTipText = "EnAbled Interval"
            Timer1.Enabled = True
            Timer1.Start()
        End If
        NotifyIcon1.ShowBalloonTip(50)
    End Sub

    Private Sub settingsMenuItem_Click(sender As Object, e As EventArgs) Handles settingsMenuItem.Click
        Dim frmObj As New frmMain()
        ' Fills a fresh setup form from the in-memory assistant details rather than rereading the
        ' file.
        frmObj.txt_gst.Text = deserializedAssistDetails.gst.ToString
        frmObj.txt_mono.Text = deserializedAssistDetails.mono.ToString
        frmObj.txt_server_name.Text = deserializedAssistDetails.servername.ToString
        frmObj.txt_db_name.Text = deserializedAssistDetails.dbname.ToString
        frmObj.txt_user_name.Text = deserializedAssistDetails.username.ToString
        frmObj.txt_port.Text = deserializedAssistDetails.port
        ' The box receives the password in use, decrypted at start, so Save encrypts it once.
        frmObj.txt_password.Text = pass
        frmObj.ShowDialog()
    End Sub

    Private Sub runAtStartupMenuItem_Click(sender As Object, e As EventArgs) Handles runAtStartupMenuItem.Click
        Dim regName As String = "Online Assistant Evraro"
        Dim regValue As String = Application.ExecutablePath
        ' The Run value under the current user's key makes Windows start this executable at logon;
        ' the checkmark before the click picks add or remove.
        If runAtStartupMenuItem.Checked = True Then
            runAtStartupMenuItem.Checked = False
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
                ' Passing False makes DeleteValue return quietly when the value is already gone.
                key.DeleteValue(regName, False)
            End Using
            ' Edit the deserialized content
            deserializedAssistDetails.runatstartup = False
            NotifyIcon1.BalloonTipText = "DisAbled Run @ Startup"
        Else
            runAtStartupMenuItem.Checked = True
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
                key.SetValue(regName, regValue)
            End Using
            ' Edit the deserialized content
            deserializedAssistDetails.runatstartup = True

            NotifyIcon1.BalloonTipText = "EnAbled Run @ Startup"
        End If
        'Save The Json Assistant Info
        Dim writeFileStart As StreamWriter
        ' The whole in-memory assistant object is written back, replacing the file. Its password
        ' property still holds the text read at load, while the decrypted copy lives only in pass.
        writeFileStart = New StreamWriter(Application.StartupPath & "/ApplicationData//Assistant.Json")
        writeFileStart.WriteLine(serializer.Serialize(deserializedAssistDetails))

        writeFileStart.Close()
        writeFileStart.Dispose()
        NotifyIcon1.BalloonTipTitle = "Evraro Assistant"
        NotifyIcon1.ShowBalloonTip(50)
    End Sub

    Private Sub exitMenuItem_Click(sender As Object, e As EventArgs) Handles exitMenuItem.Click
        If MessageBox.Show("Do You Want To Exit Application..?", "Exit Application..?", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
            Try

                ' The icon is hidden first so it does not linger in the tray after the message
                ' loop ends.
                NotifyIcon1.Visible = False
                Application.ExitThread()

            Catch ex As Exception

            End Try
        Else

        End If

    End Sub

    Private Sub helpMenuItem_Click(sender As Object, e As EventArgs) Handles helpMenuItem.Click
        ' Starting a folder path opens it in the shell's default handler.
        Process.Start(Application.StartupPath)
    End Sub

    Private Sub createShortcutMenuItem_Click(sender As Object, e As EventArgs) Handles createShortcutMenuItem.Click
        Try
            CreateShortcutOnDesktop("Online Sync - Evraro")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Pic_Brand_Click(sender As Object, e As EventArgs) Handles Pic_Brand.Click
        Dim frmObj As New FormSync(True, "")
        frmObj.ShowDialog()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            ' The guard passes while the timer's interval still equals the current minute value in
            ' milliseconds. Show is non-modal, so ticks keep arriving while a sync window is open.
            If Timer1.Interval = (IntervalMinutes * 60 * 1000) Then
                Dim frmSyncObj As New FormSync(True, "")
                frmSyncObj.Show()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub errorDetailsMenuItem_Click(sender As Object, e As EventArgs) Handles errorDetailsMenuItem.Click
        ' An empty allError is taken as every query having succeeded.
        If allError = "" Then
            MsgBox("Sucessfully All Query Run." & vbNewLine & "No Error..!", MsgBoxStyle.Information)

        Else
            MsgBox(allError, MsgBoxStyle.Exclamation)

        End If
    End Sub

    Private Sub NotifyIcon1_DoubleClick(sender As Object, e As EventArgs) Handles NotifyIcon1.DoubleClick
        ' Opens the sync form with False as its first argument, the same as the open-application
        ' menu item.
        Dim frmObj As New FormSync(False, "")
        frmObj.ShowDialog()
    End Sub

    Private Sub successDetailsMenuItem_Click(sender As Object, e As EventArgs) Handles successDetailsMenuItem.Click
        MsgBox(allSucess)
    End Sub

    Private Sub syncLastYearMenuItem_Click(sender As Object, e As EventArgs) Handles syncLastYearMenuItem.Click
        ' Passes "1" as the second argument, where the current-year sync passes an empty string.
        Dim LastFrmObj As New FormSync(True, "1")
        LastFrmObj.ShowDialog()
    End Sub

    Private Sub syncCurrentYearMenuItem_Click(sender As Object, e As EventArgs) Handles syncCurrentYearMenuItem.Click
        Dim frmSyncObj As New FormSync(True, "")
        frmSyncObj.ShowDialog()
    End Sub

    Private Sub openApplicationMenuItem_Click(sender As Object, e As EventArgs) Handles openApplicationMenuItem.Click
        Dim frmObj As New FormSync(False, "")
        frmObj.ShowDialog()
    End Sub

    Private Sub downloadApplicationMenuItem_Click(sender As Object, e As EventArgs) Handles downloadApplicationMenuItem.Click
        Dim frmObj As New Form_Qr()
        frmObj.ShowDialog()
    End Sub

    Private Sub salesOrdersMenuItem_Click(sender As Object, e As EventArgs) Handles salesOrdersMenuItem.Click
        Dim ObjFormImportExport As New Online_Data_Import_Export
        ObjFormImportExport.ShowDialog()
    End Sub
End Class
