<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txt_port = New System.Windows.Forms.TextBox()
        Me.btn_connect_sql = New System.Windows.Forms.Button()
        Me.txt_password = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btn_db_ini_file = New System.Windows.Forms.Button()
        Me.txt_user_name = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_db_name = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_server_name = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btn_chk_online_server = New System.Windows.Forms.Button()
        Me.txtpass = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_mono = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_gst = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout
        Me.GroupBox2.SuspendLayout
        Me.GroupBox3.SuspendLayout
        Me.SuspendLayout
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, -7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(491, 212)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = false
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.txt_port)
        Me.GroupBox2.Controls.Add(Me.btn_connect_sql)
        Me.GroupBox2.Controls.Add(Me.txt_password)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.btn_db_ini_file)
        Me.GroupBox2.Controls.Add(Me.txt_user_name)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txt_db_name)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txt_server_name)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Enabled = false
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(247, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(235, 192)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = false
        Me.GroupBox2.Text = "2. Sas Server Details"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.GreenYellow
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button2.Location = New System.Drawing.Point(4, 159)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(223, 24)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "&Save Data Assistant.Json File"
        Me.Button2.UseVisualStyleBackColor = false
        '
        'txt_port
        '
        Me.txt_port.Location = New System.Drawing.Point(170, 19)
        Me.txt_port.Name = "txt_port"
        Me.txt_port.Size = New System.Drawing.Size(57, 26)
        Me.txt_port.TabIndex = 1
        '
        'btn_connect_sql
        '
        Me.btn_connect_sql.BackColor = System.Drawing.Color.Gold
        Me.btn_connect_sql.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_connect_sql.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btn_connect_sql.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btn_connect_sql.Location = New System.Drawing.Point(121, 131)
        Me.btn_connect_sql.Name = "btn_connect_sql"
        Me.btn_connect_sql.Size = New System.Drawing.Size(107, 24)
        Me.btn_connect_sql.TabIndex = 6
        Me.btn_connect_sql.Text = "Check &Conn."
        Me.btn_connect_sql.UseVisualStyleBackColor = false
        '
        'txt_password
        '
        Me.txt_password.Location = New System.Drawing.Point(78, 102)
        Me.txt_password.Name = "txt_password"
        Me.txt_password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_password.Size = New System.Drawing.Size(149, 26)
        Me.txt_password.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8.Location = New System.Drawing.Point(2, 105)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 18)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Password:."
        '
        'btn_db_ini_file
        '
        Me.btn_db_ini_file.BackColor = System.Drawing.Color.DarkOrange
        Me.btn_db_ini_file.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_db_ini_file.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btn_db_ini_file.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btn_db_ini_file.Location = New System.Drawing.Point(4, 131)
        Me.btn_db_ini_file.Name = "btn_db_ini_file"
        Me.btn_db_ini_file.Size = New System.Drawing.Size(112, 24)
        Me.btn_db_ini_file.TabIndex = 5
        Me.btn_db_ini_file.Text = "Read SQL .&ini File"
        Me.btn_db_ini_file.UseVisualStyleBackColor = false
        '
        'txt_user_name
        '
        Me.txt_user_name.Location = New System.Drawing.Point(78, 75)
        Me.txt_user_name.Name = "txt_user_name"
        Me.txt_user_name.Size = New System.Drawing.Size(149, 26)
        Me.txt_user_name.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.Location = New System.Drawing.Point(32, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 18)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "User:."
        '
        'txt_db_name
        '
        Me.txt_db_name.Location = New System.Drawing.Point(78, 47)
        Me.txt_db_name.Name = "txt_db_name"
        Me.txt_db_name.Size = New System.Drawing.Size(149, 26)
        Me.txt_db_name.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 18)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Database:."
        '
        'txt_server_name
        '
        Me.txt_server_name.Location = New System.Drawing.Point(78, 19)
        Me.txt_server_name.Name = "txt_server_name"
        Me.txt_server_name.Size = New System.Drawing.Size(88, 26)
        Me.txt_server_name.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.Location = New System.Drawing.Point(19, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 18)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Server:."
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.btn_chk_online_server)
        Me.GroupBox3.Controls.Add(Me.txtpass)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txt_mono)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.txt_gst)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.GroupBox3.Location = New System.Drawing.Point(9, 15)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(235, 191)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = false
        Me.GroupBox3.Text = "1. Validate User"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button1.Location = New System.Drawing.Point(6, 149)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(221, 33)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "&Validate OTP And Save UserDetails"
        Me.Button1.UseVisualStyleBackColor = false
        Me.Button1.Visible = false
        '
        'btn_chk_online_server
        '
        Me.btn_chk_online_server.BackColor = System.Drawing.Color.ForestGreen
        Me.btn_chk_online_server.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_chk_online_server.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btn_chk_online_server.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btn_chk_online_server.Location = New System.Drawing.Point(153, 106)
        Me.btn_chk_online_server.Name = "btn_chk_online_server"
        Me.btn_chk_online_server.Size = New System.Drawing.Size(74, 26)
        Me.btn_chk_online_server.TabIndex = 2
        Me.btn_chk_online_server.Text = "Send &OTP"
        Me.btn_chk_online_server.UseVisualStyleBackColor = false
        '
        'txtpass
        '
        Me.txtpass.Location = New System.Drawing.Point(79, 106)
        Me.txtpass.Name = "txtpass"
        Me.txtpass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpass.Size = New System.Drawing.Size(70, 26)
        Me.txtpass.TabIndex = 3
        Me.txtpass.Visible = false
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 18)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Enter OTP:."
        Me.Label4.Visible = false
        '
        'txt_mono
        '
        Me.txt_mono.Location = New System.Drawing.Point(78, 67)
        Me.txt_mono.Name = "txt_mono"
        Me.txt_mono.Size = New System.Drawing.Size(149, 26)
        Me.txt_mono.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 18)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Mo No:."
        '
        'txt_gst
        '
        Me.txt_gst.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_gst.Location = New System.Drawing.Point(78, 29)
        Me.txt_gst.Name = "txt_gst"
        Me.txt_gst.Size = New System.Drawing.Size(150, 26)
        Me.txt_gst.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 18)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Gstin:."
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FloralWhite
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 208)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(478, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "SAS .ini File Configuration And Sas MySql Server Configuration"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(497, 232)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SAS .ini File Configuration And Sas MySql Server Configuration"
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Button2 As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents btn_connect_sql As Button
    Friend WithEvents txt_password As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents btn_db_ini_file As Button
    Friend WithEvents txt_user_name As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txt_db_name As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txt_server_name As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents btn_chk_online_server As Button
    Friend WithEvents txtpass As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txt_mono As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txt_gst As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents txt_port As TextBox
    Friend WithEvents Button1 As Button
End Class
