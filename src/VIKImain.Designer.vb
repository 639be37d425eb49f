<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VIKImain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VIKImain))
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.audioleve1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pb1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.audioleve2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pb2 = New System.Windows.Forms.ToolStripProgressBar()
        Me.username = New System.Windows.Forms.ToolStripStatusLabel()
        Me.experience = New System.Windows.Forms.ToolStripStatusLabel()
        Me.logntimes = New System.Windows.Forms.ToolStripStatusLabel()
        Me.usergread = New System.Windows.Forms.ToolStripStatusLabel()
        Me.L1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SREngines = New System.Windows.Forms.ListBox()
        Me.fileback = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.swfmenu = New AxShockwaveFlashObjects.AxShockwaveFlash()
        Me.StatusStrip.SuspendLayout()
        CType(Me.swfmenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel, Me.audioleve1, Me.pb1, Me.audioleve2, Me.pb2, Me.username, Me.experience, Me.logntimes, Me.usergread, Me.L1})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 447)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(823, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(31, 17)
        Me.ToolStripStatusLabel.Text = "状态"
        '
        'audioleve1
        '
        Me.audioleve1.Name = "audioleve1"
        Me.audioleve1.Size = New System.Drawing.Size(58, 17)
        Me.audioleve1.Text = "语音电平:"
        '
        'pb1
        '
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(100, 16)
        '
        'audioleve2
        '
        Me.audioleve2.Name = "audioleve2"
        Me.audioleve2.Size = New System.Drawing.Size(55, 17)
        Me.audioleve2.Text = "数据进度"
        '
        'pb2
        '
        Me.pb2.Name = "pb2"
        Me.pb2.Size = New System.Drawing.Size(100, 16)
        '
        'username
        '
        Me.username.Name = "username"
        Me.username.Size = New System.Drawing.Size(0, 17)
        '
        'experience
        '
        Me.experience.Name = "experience"
        Me.experience.Size = New System.Drawing.Size(0, 17)
        '
        'logntimes
        '
        Me.logntimes.Name = "logntimes"
        Me.logntimes.Size = New System.Drawing.Size(0, 17)
        '
        'usergread
        '
        Me.usergread.Name = "usergread"
        Me.usergread.Size = New System.Drawing.Size(0, 17)
        '
        'L1
        '
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(123, 17)
        Me.L1.Text = "www.lorvorio.example"
        '
        'SREngines
        '
        Me.SREngines.FormattingEnabled = True
        Me.SREngines.ItemHeight = 12
        Me.SREngines.Location = New System.Drawing.Point(12, 177)
        Me.SREngines.Name = "SREngines"
        Me.SREngines.Size = New System.Drawing.Size(85, 28)
        Me.SREngines.TabIndex = 14
        Me.SREngines.Visible = False
        '
        'fileback
        '
        Me.fileback.FormattingEnabled = True
        Me.fileback.Hidden = True
        Me.fileback.Location = New System.Drawing.Point(223, 264)
        Me.fileback.Name = "fileback"
        Me.fileback.Pattern = "*.jpg"
        Me.fileback.Size = New System.Drawing.Size(97, 28)
        Me.fileback.TabIndex = 38
        Me.fileback.Visible = False
        '
        'swfmenu
        '
        Me.swfmenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.swfmenu.Enabled = True
        Me.swfmenu.Location = New System.Drawing.Point(0, 0)
        Me.swfmenu.Name = "swfmenu"
        Me.swfmenu.OcxState = CType(resources.GetObject("swfmenu.OcxState"), System.Windows.Forms.AxHost.State)
        Me.swfmenu.Size = New System.Drawing.Size(823, 469)
        Me.swfmenu.TabIndex = 16
        '
        'VIKImain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(823, 469)
        Me.Controls.Add(Me.fileback)
        Me.Controls.Add(Me.SREngines)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.swfmenu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "VIKImain"
        Me.Text = "VIKI智能口语系统"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        CType(Me.swfmenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents SREngines As System.Windows.Forms.ListBox
    Friend WithEvents pb1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents audioleve2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pb2 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents audioleve1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents L1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents swfmenu As AxShockwaveFlashObjects.AxShockwaveFlash
    Friend WithEvents username As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents experience As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents logntimes As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents usergread As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents fileback As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
End Class
