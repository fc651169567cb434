<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAssist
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAssist))
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.openApplicationMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.syncCurrentYearMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.syncLastYearMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.createShortcutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.enableIntervalMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.runAtStartupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.settingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.successDetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.errorDetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.helpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.downloadApplicationMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.exitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Pic_Brand = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.salesOrdersMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cms.SuspendLayout()
        CType(Me.Pic_Brand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Soft Accounting Software"
        Me.NotifyIcon1.Visible = True
        '
        'cms
        '
        Me.cms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.openApplicationMenuItem, Me.syncCurrentYearMenuItem, Me.syncLastYearMenuItem, Me.createShortcutMenuItem, Me.enableIntervalMenuItem, Me.runAtStartupMenuItem, Me.settingsMenuItem, Me.successDetailsMenuItem, Me.errorDetailsMenuItem, Me.helpMenuItem, Me.downloadApplicationMenuItem, Me.salesOrdersMenuItem, Me.exitMenuItem})
        Me.cms.Name = "cms"
        Me.cms.ShowCheckMargin = True
        Me.cms.ShowImageMargin = False
        Me.cms.Size = New System.Drawing.Size(272, 312)
        '
        'openApplicationMenuItem
        '
        Me.openApplicationMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.openApplicationMenuItem.ForeColor = System.Drawing.SystemColors.InfoText
        Me.openApplicationMenuItem.Name = "openApplicationMenuItem"
        Me.openApplicationMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.openApplicationMenuItem.Text = "Open Application"
        '
        'syncCurrentYearMenuItem
        '
        Me.syncCurrentYearMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.syncCurrentYearMenuItem.ForeColor = System.Drawing.Color.DarkGreen
        Me.syncCurrentYearMenuItem.Name = "syncCurrentYearMenuItem"
        Me.syncCurrentYearMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.syncCurrentYearMenuItem.Text = "Start Sync Current Year"
        '
        'syncLastYearMenuItem
        '
        Me.syncLastYearMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.syncLastYearMenuItem.ForeColor = System.Drawing.Color.DarkViolet
        Me.syncLastYearMenuItem.Name = "syncLastYearMenuItem"
        Me.syncLastYearMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.syncLastYearMenuItem.Text = "Start Sync Last Year"
        '
        'createShortcutMenuItem
        '
        Me.createShortcutMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.createShortcutMenuItem.Name = "createShortcutMenuItem"
        Me.createShortcutMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.createShortcutMenuItem.Text = "Create Shortcut In Dasktop "
        '
        'enableIntervalMenuItem
        '
        Me.enableIntervalMenuItem.Name = "enableIntervalMenuItem"
        Me.enableIntervalMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.enableIntervalMenuItem.Text = "Enable Interval In180 Minutes"
        '
        'runAtStartupMenuItem
        '
        Me.runAtStartupMenuItem.Name = "runAtStartupMenuItem"
        Me.runAtStartupMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.runAtStartupMenuItem.Text = "Run At Windows Startup"
        '
        'settingsMenuItem
        '
        Me.settingsMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.settingsMenuItem.ForeColor = System.Drawing.SystemColors.Desktop
        Me.settingsMenuItem.Name = "settingsMenuItem"
        Me.settingsMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.settingsMenuItem.Text = "Settings..."
        '
        'successDetailsMenuItem
        '
        Me.successDetailsMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.successDetailsMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.successDetailsMenuItem.Name = "successDetailsMenuItem"
        Me.successDetailsMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.successDetailsMenuItem.Text = "Sucess Details . ."
        '
        'errorDetailsMenuItem
        '
        Me.errorDetailsMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.errorDetailsMenuItem.ForeColor = System.Drawing.Color.Crimson
        Me.errorDetailsMenuItem.Name = "errorDetailsMenuItem"
        Me.errorDetailsMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.errorDetailsMenuItem.Text = "Error Details . ."
        '
        'helpMenuItem
        '
        Me.helpMenuItem.Name = "helpMenuItem"
        Me.helpMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.helpMenuItem.Text = "Help Menu"
        '
        'downloadApplicationMenuItem
        '
        Me.downloadApplicationMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.downloadApplicationMenuItem.ForeColor = System.Drawing.SystemColors.Highlight
        Me.downloadApplicationMenuItem.Name = "downloadApplicationMenuItem"
        Me.downloadApplicationMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.downloadApplicationMenuItem.Text = "Download Application"
        '
        'exitMenuItem
        '
        Me.exitMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.exitMenuItem.ForeColor = System.Drawing.Color.Maroon
        Me.exitMenuItem.Name = "exitMenuItem"
        Me.exitMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.exitMenuItem.Text = "Exit"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Cornsilk
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 11.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(90, -1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(260, 203)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Select Folder Location eWay/eInvoice Json File"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pic_Brand
        '
        Me.Pic_Brand.BackColor = System.Drawing.Color.Transparent
        Me.Pic_Brand.ErrorImage = CType(resources.GetObject("Pic_Brand.ErrorImage"), System.Drawing.Image)
        Me.Pic_Brand.Image = CType(resources.GetObject("Pic_Brand.Image"), System.Drawing.Image)
        Me.Pic_Brand.Location = New System.Drawing.Point(9, 57)
        Me.Pic_Brand.Name = "Pic_Brand"
        Me.Pic_Brand.Size = New System.Drawing.Size(70, 71)
        Me.Pic_Brand.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_Brand.TabIndex = 29
        Me.Pic_Brand.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Cornsilk
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 42)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Online User Details"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'salesOrdersMenuItem
        '
        Me.salesOrdersMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.salesOrdersMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.salesOrdersMenuItem.Name = "salesOrdersMenuItem"
        Me.salesOrdersMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.salesOrdersMenuItem.Text = "Sales Orders Data From Server Apis"
        '
        'FrmAssist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.Color.Bisque
        Me.ClientSize = New System.Drawing.Size(350, 199)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Pic_Brand)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAssist"
        Me.Text = "Assistant Help"
        Me.cms.ResumeLayout(False)
        CType(Me.Pic_Brand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents NotifyIcon1 As NotifyIcon
    Friend WithEvents cms As ContextMenuStrip
    Friend WithEvents settingsMenuItem As ToolStripMenuItem
    Friend WithEvents enableIntervalMenuItem As ToolStripMenuItem
    Friend WithEvents runAtStartupMenuItem As ToolStripMenuItem
    Friend WithEvents exitMenuItem As ToolStripMenuItem
    Friend WithEvents createShortcutMenuItem As ToolStripMenuItem
    Friend WithEvents helpMenuItem As ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Private WithEvents Pic_Brand As PictureBox
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Label2 As Label
    Friend WithEvents errorDetailsMenuItem As ToolStripMenuItem
    Friend WithEvents syncLastYearMenuItem As ToolStripMenuItem
    Friend WithEvents successDetailsMenuItem As ToolStripMenuItem
    Friend WithEvents syncCurrentYearMenuItem As ToolStripMenuItem
    Friend WithEvents openApplicationMenuItem As ToolStripMenuItem
    Friend WithEvents downloadApplicationMenuItem As ToolStripMenuItem
    Friend WithEvents salesOrdersMenuItem As ToolStripMenuItem
End Class
