<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSync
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
        Me.lbl_Status = New System.Windows.Forms.Label()
        Me.btn_start_sync = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_Status
        '
        Me.lbl_Status.BackColor = System.Drawing.Color.Cornsilk
        Me.lbl_Status.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_Status.Location = New System.Drawing.Point(8, 8)
        Me.lbl_Status.Name = "lbl_Status"
        Me.lbl_Status.Size = New System.Drawing.Size(334, 60)
        Me.lbl_Status.TabIndex = 0
        Me.lbl_Status.Text = "Click Start Sync To Send The Year's Tables Online."
        Me.lbl_Status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_start_sync
        '
        Me.btn_start_sync.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_start_sync.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_start_sync.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.btn_start_sync.Location = New System.Drawing.Point(110, 76)
        Me.btn_start_sync.Name = "btn_start_sync"
        Me.btn_start_sync.Size = New System.Drawing.Size(130, 26)
        Me.btn_start_sync.TabIndex = 1
        Me.btn_start_sync.Text = "&Start Sync"
        Me.btn_start_sync.UseVisualStyleBackColor = False
        '
        'FormSync
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Bisque
        Me.ClientSize = New System.Drawing.Size(350, 110)
        Me.Controls.Add(Me.btn_start_sync)
        Me.Controls.Add(Me.lbl_Status)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSync"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sync Data To Online Server"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lbl_Status As Label
    Friend WithEvents btn_start_sync As Button
End Class
