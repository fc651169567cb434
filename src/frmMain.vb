' Registers a desktop assistant and saves its MySQL connection settings. A user is first validated
' by GSTIN and mobile number through an online OTP exchange, and after that the database section
' can be saved. Load places the window, fills default connection values and, when UserDetails.Json
' exists, restores the company details and skips the OTP step. Otherwise the send button requests
' an OTP and reveals the verify controls, and Button1 checks the OTP, stores the company details
' and writes UserDetails.Json. Button2 then writes Assistant.Json, copies the values into the
' connection variables and opens FormSync.
Imports System.IO
Imports Microsoft.VisualBasic.ApplicationServices
Imports Newtonsoft.Json

Public Class frmMain
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Puts the form in the bottom-right corner of the primary screen's working area, which
        ' leaves out the taskbar. For example, a working area whose right edge is 1920 and a form
        ' 400 wide gives x = 1520.
        Dim x As Integer = Screen.PrimaryScreen.WorkingArea.Right - Me.Width
        Dim y As Integer = Screen.PrimaryScreen.WorkingArea.Bottom - Me.Height
        Me.Location = New Point(x, y)

        ' Defaults for a first run; Settings fills the boxes before the form loads.
        If txt_server_name.Text = "" Then txt_server_name.Text = "localhost"
        If txt_user_name.Text = "" Then txt_user_name.Text = "root"
        ' Today's date is passed to GetFinancialYear as a dd/MM/yyyy string, and the database name
        ' becomes "sas" followed by whatever it returns.
        If txt_db_name.Text = "" Then txt_db_name.Text = "sas" + GetFinancialYear(Today.ToString("dd/MM/yyyy"))

        ' On first run the folder is created and the method returns, so UserDetails.Json is not
        ' read and section 2 stays disabled until the OTP is verified.
        If Not System.IO.Directory.Exists(Application.StartupPath & "/ApplicationData/") Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "/ApplicationData/")
            Exit Sub
        End If

        ' Read User Details From Json file

        Dim filePath As String = Path.Combine(Application.StartupPath, "ApplicationData", "UserDetails.Json")
        ' A saved UserDetails.Json counts as a validated user: the OTP section is locked and the
        ' server section opened without contacting the online service.
        If File.Exists(filePath) Then
            Dim json As String = File.ReadAllText(filePath)
            Dim userDetails As CompanyInfo = JsonConvert.DeserializeObject(Of CompanyInfo)(json)
            ' These are the same variables that Button1_Click sets after a successful OTP check,
            ' so a restored user and a newly verified user leave the same state behind.
            SasId = userDetails.sasid.ToString
            CompName = userDetails.company_name
            txt_gst.Text = userDetails.gstin
            Gstin = userDetails.gstin
            txt_mono.Text = userDetails.mobile
            mono = userDetails.mobile
            Status = userDetails.status
            ExpiryDate = userDetails.expirydate

            GroupBox3.Enabled = False
            GroupBox2.Enabled = True
            Label1.Text = "Welcome Back " + CompName + " (UserDetails.Json Avaliable User Validated.)"
        End If



    End Sub

    ''' <summary>
    ''' Reads the chosen ini file line by line and skips blank lines and lines starting with #. Only
    ''' a line beginning with "port=" (any letter case) is used, and the method returns at the first
    ''' one, so later port lines and all other keys are ignored. For example, "Port=3307" sets the
    ''' port to 3307. " port = 3307" also matches because the line is trimmed first, but "port =
    ''' 3307" has a space before the = and does not match.
    ''' </summary>
    Private Sub btn_db_ini_file_Click(sender As Object, e As EventArgs) Handles btn_db_ini_file.Click

        Dim openFileDialog As New OpenFileDialog()
        openFileDialog.Filter = "ini Files (*.ini)|*.ini"

        If openFileDialog.ShowDialog() = DialogResult.OK Then
            Dim filePath As String = openFileDialog.FileName
            Using reader As New StreamReader(filePath)

                While Not reader.EndOfStream
                    Dim line As String = reader.ReadLine().Trim()

                    If Not String.IsNullOrWhiteSpace(line) AndAlso Not line.StartsWith("#") Then
                        If line.StartsWith("port=", StringComparison.OrdinalIgnoreCase) Then
                            Dim portPair() As String = line.Split("="c)
                            Dim portnumber As String = portPair(1).Trim()
                            ' Integer.TryParse sets port to 0 when it fails, so the next line puts
                            ' back the value held before. A non-numeric entry therefore leaves the
                            ' port unchanged.
                            Dim port As Integer = Main_Module.port
                            If Not Integer.TryParse(portnumber, port) Then port = Main_Module.port
                            Main_Module.port = port
                            Me.txt_port.Text = Main_Module.port.ToString()
                            Exit Sub
                        End If
                    End If
                End While
            End Using
        End If

    End Sub

    Private Sub btn_connect_sql_Click(sender As Object, e As EventArgs) Handles btn_connect_sql.Click
        ' The boxes are passed exactly as typed. That includes the port as text and the password
        ' in plain form, so a connection can be tested before anything is saved.
        CheckSqlConnection(txt_server_name.Text, txt_port.Text, txt_db_name.Text, txt_user_name.Text, txt_password.Text)
    End Sub

    Private Sub btn_chk_online_server_Click(sender As Object, e As EventArgs) Handles btn_chk_online_server.Click
        ' The inputs are locked before the request so the GSTIN and mobile cannot change between
        ' sending the OTP and verifying it. They are unlocked again when sending fails or a box is empty.
        txt_gst.Enabled = False
        txt_mono.Enabled = False
        btn_chk_online_server.Enabled = False
        If txt_gst.Text <> "" And txt_mono.Text <> "" Then
            ' The anonymous object carries only gstin and mobile to auth/send_otp.php. The result
            ' is read through status and message.
            Dim namedTuple = New With {.gstin = txt_gst.Text, .mobile = txt_mono.Text}
            Dim response As ApiResponse = OnlineServerRequest(Of ApiResponse)("auth/send_otp.php", namedTuple)
            If response.status = False Then
                txt_gst.Enabled = True
                txt_mono.Enabled = True
                MsgBox("Problem In Sending OTP.." + vbNewLine + "Kindly Check Register Mobile No Or Gstin" + vbNewLine + response.message)
                Label1.Text = "Problem In Sending OTP.."
                btn_chk_online_server.Enabled = True
            Else
                ' When sending succeeds, the GSTIN and mobile boxes and the send button stay
                ' disabled, so the number that received the OTP is the one verified later.
                Button1.Visible = True
                Label4.Visible = True
                txtpass.Visible = True
                Label1.Text = "OTP Sending Sucessfully.."
            End If
        Else
            MsgBox("Gstin / Mobile No / Password Mandatory Fields.")
            txt_gst.Enabled = True
            txt_mono.Enabled = True
            btn_chk_online_server.Enabled = True
        End If
    End Sub

    Private Sub btn_connect_sql_MouseHover(sender As Object, e As EventArgs) Handles btn_connect_sql.MouseHover
        ' SetToolTip replaces any earlier text for the same control, so repeated hovers do not
        ' build up tips. Each of the hover handlers below follows the same pattern.
        ToolTip1.IsBalloon = True
        Me.ToolTip1.SetToolTip(Me.btn_connect_sql, "Click To Check MySql Connection")
    End Sub

    Private Sub btn_db_ini_file_MouseHover(sender As Object, e As EventArgs) Handles btn_db_ini_file.MouseHover
        ToolTip1.IsBalloon = True
        Me.ToolTip1.SetToolTip(Me.btn_db_ini_file, "Click To Get Data From Sas .ini File")
    End Sub
    Private Sub btn_chk_online_server_MouseHover(sender As Object, e As EventArgs) Handles btn_chk_online_server.MouseHover
        ToolTip1.IsBalloon = True
        Me.ToolTip1.SetToolTip(Me.btn_chk_online_server, "Click To Send OTP On Company Mail")
    End Sub
    Private Sub txt_server_name_MouseHover(sender As Object, e As EventArgs) Handles txt_server_name.MouseHover
        ToolTip1.IsBalloon = True
        Me.ToolTip1.SetToolTip(Me.txt_server_name, "Click To Enter Server Name")
    End Sub
    Private Sub txt_db_name_MouseHover(sender As Object, e As EventArgs) Handles txt_db_name.MouseHover
        ToolTip1.IsBalloon = True
        Me.ToolTip1.SetToolTip(Me.txt_db_name, "Click To Enter DB Name")
    End Sub
    Private Sub txt_user_name_MouseHover(sender As Object, e As EventArgs) Handles txt_user_name.MouseHover
        ToolTip1.IsBalloon = True
        Me.ToolTip1.SetToolTip(Me.txt_user_name, "Click To Enter User Name")
    End Sub
    Private Sub txt_password_MouseHover(sender As Object, e As EventArgs) Handles txt_password.MouseHover
        ToolTip1.IsBalloon = True
        Me.ToolTip1.SetToolTip(Me.txt_password, "Click To Enter Password")
    End Sub
    Private Sub txt_gst_MouseHover(sender As Object, e As EventArgs) Handles txt_gst.MouseHover
        ToolTip1.IsBalloon = True
        Me.ToolTip1.SetToolTip(Me.txt_gst, "Click To Enter Gstin")
    End Sub
    Private Sub txt_mono_MouseHover(sender As Object, e As EventArgs) Handles txt_mono.MouseHover
        ToolTip1.IsBalloon = True
        Me.ToolTip1.SetToolTip(Me.txt_mono, "Click To Enter Mobile No")
    End Sub
    Private Sub txtpass_MouseHover(sender As Object, e As EventArgs) Handles txtpass.MouseHover
        ToolTip1.IsBalloon = True
        Me.ToolTip1.SetToolTip(Me.txtpass, "Click To Enter OTP Get From Mail")
    End Sub
    Private Sub Button2_MouseHover(sender As Object, e As EventArgs) Handles Button2.MouseHover
        ToolTip1.IsBalloon = True
        Me.ToolTip1.SetToolTip(Me.Button2, "Click To Save Assistant.Json File ")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' All six fields must be non-blank after trimming. The port box is not checked, so an
        ' empty port is saved as it is.
        If txt_gst.Text.Trim() <> "" And txt_mono.Text.Trim() <> "" And txt_server_name.Text.Trim() <> "" And txt_db_name.Text.Trim() <> "" And txt_user_name.Text.Trim() <> "" And txt_password.Text.Trim() <> "" Then
            ' A fresh AssistHelp replaces the shared object, so no values from an earlier save
            ' carry over. runatstartup is always written as True.
            deserializedAssistDetails = New AssistHelp()
            deserializedAssistDetails.runatstartup = True
            deserializedAssistDetails.gst = txt_gst.Text
            deserializedAssistDetails.mono = txt_mono.Text
            deserializedAssistDetails.servername = txt_server_name.Text
            deserializedAssistDetails.port = txt_port.Text
            deserializedAssistDetails.dbname = txt_db_name.Text
            ' Only the encrypted password from CryptoHelper.Encrypt goes into Assistant.Json. The
            ' plain text is still copied into pass a few lines below for the sync that runs now.
            Dim encryptedData As String = CryptoHelper.Encrypt(txt_password.Text)
            deserializedAssistDetails.password = encryptedData
            deserializedAssistDetails.username = txt_user_name.Text

            Dim json As String = JsonConvert.SerializeObject(deserializedAssistDetails, Formatting.Indented)
            File.WriteAllText(Application.StartupPath + "/ApplicationData//Assistant.Json", json)
            ' The sync below reads the connection in use, so it takes the values just saved.
            server = txt_server_name.Text
            port = txt_port.Text
            dbname = txt_db_name.Text
            user = txt_user_name.Text
            pass = txt_password.Text
            MsgBox("Record Save Sucessfully..", MsgBoxStyle.Information)
            Me.Refresh()
            ' ShowDialog blocks this handler until FormSync is closed.
            Dim frmsync As FormSync = New FormSync(True, "")
            frmsync.ShowDialog()

        Else
            MsgBox("Please Enter All Details.." + vbNewLine + "Then Try Again..")
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Nothing happens while the OTP box is empty. The GSTIN and mobile sent here are read
        ' again from their locked boxes, so they match the values the OTP was requested for.
        If txtpass.Text <> "" Then
            Dim tuple = New With {.gstin = txt_gst.Text, .mobile = txt_mono.Text, .otp = txtpass.Text}
            Dim response As ApiResponse = OnlineServerRequest(Of ApiResponse)("auth/verifyotp_win.php", tuple)
            If response.status = True Then
                ' The company block is copied into the same variables that Load fills from
                ' UserDetails.Json.
                Dim company As CompanyInfo = response.data.company
                SasId = company.sasid.ToString
                CompName = company.company_name
                Gstin = company.gstin
                mono = company.mobile
                Status = company.status
                ExpiryDate = company.expirydate

                ' Saves response.data.company as UserDetails.Json, the file that Load checks on
                ' the next start to skip the OTP step. Writing it relies on the ApplicationData
                ' folder that Load creates on the first run.
                File.WriteAllText(Application.StartupPath + "/ApplicationData//UserDetails.Json", JsonConvert.SerializeObject(response.data.company, Formatting.Indented))
                Me.Refresh()

                GroupBox2.Enabled = True
                Label1.Text = "OTP Verified Sucessfully..Now Section 2 Go"
                ' Disabling the verify button stops the same OTP from being submitted twice after
                ' it has succeeded.
                Button1.Enabled = False

                MsgBox("OTP Verified Sucessfully..Now Section 2 Go.")
                MsgBox(Application.StartupPath + "/ApplicationData//UserDetails.Json" + vbNewLine + "File Sucessfully Created.")
            Else
                MsgBox("OTP Verification Failed.." + vbNewLine + "Please Try Again.." + vbNewLine + response.message)
                ' On a failed check the server section is disabled. The OTP box stays editable and
                ' the verify button stays enabled, so another code can be tried without requesting
                ' a new one.
                GroupBox2.Enabled = False
            End If
        End If
    End Sub
End Class
