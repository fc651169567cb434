<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Qr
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
        Me.Pic_Qr = New System.Windows.Forms.PictureBox()
        Me.lbl_Link = New System.Windows.Forms.Label()
        CType(Me.Pic_Qr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pic_Qr
        '
        Me.Pic_Qr.BackColor = System.Drawing.Color.White
        Me.Pic_Qr.Location = New System.Drawing.Point(10, 10)
        Me.Pic_Qr.Name = "Pic_Qr"
        Me.Pic_Qr.Size = New System.Drawing.Size(300, 300)
        Me.Pic_Qr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_Qr.TabIndex = 0
        Me.Pic_Qr.TabStop = False
        '
        'lbl_Link
        '
        Me.lbl_Link.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_Link.Location = New System.Drawing.Point(10, 315)
        Me.lbl_Link.Name = "lbl_Link"
        Me.lbl_Link.Size = New System.Drawing.Size(300, 40)
        Me.lbl_Link.TabIndex = 1
        Me.lbl_Link.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form_Qr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(320, 360)
        Me.Controls.Add(Me.lbl_Link)
        Me.Controls.Add(Me.Pic_Qr)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Qr"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Download Application"
        CType(Me.Pic_Qr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Pic_Qr As PictureBox
    Friend WithEvents lbl_Link As Label
End Class
