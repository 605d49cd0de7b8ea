<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class AboutForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm))
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.ctmTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmiAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.trayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.tmrClose = New System.Windows.Forms.Timer(Me.components)
        Me.lnkSite = New System.Windows.Forms.LinkLabel()
        Dim ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ctmTray.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripSeparator1
        '
        ToolStripSeparator1.Name = "ToolStripMenuItem1"
        ToolStripSeparator1.Size = New System.Drawing.Size(113, 6)
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Lime
        Me.lblTitle.Location = New System.Drawing.Point(12, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(54, 19)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "title"
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Lime
        Me.lblVersion.Location = New System.Drawing.Point(13, 39)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(49, 13)
        Me.lblVersion.TabIndex = 1
        Me.lblVersion.Text = "version"
        '
        'ctmTray
        '
        Me.ctmTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiAbout, ToolStripSeparator1, Me.cmiOptions, Me.cmiExit})
        Me.ctmTray.Name = "ctmTray"
        Me.ctmTray.Size = New System.Drawing.Size(117, 76)
        '
        'cmiAbout
        '
        Me.cmiAbout.Name = "cmiAbout"
        Me.cmiAbout.Size = New System.Drawing.Size(116, 22)
        Me.cmiAbout.Text = "&About"
        '
        'cmiOptions
        '
        Me.cmiOptions.Name = "cmiOptions"
        Me.cmiOptions.Size = New System.Drawing.Size(116, 22)
        Me.cmiOptions.Text = "&Options"
        '
        'cmiExit
        '
        Me.cmiExit.Name = "cmiExit"
        Me.cmiExit.Size = New System.Drawing.Size(116, 22)
        Me.cmiExit.Text = "E&xit"
        '
        'trayIcon
        '
        Me.trayIcon.ContextMenuStrip = Me.ctmTray
        Me.trayIcon.Icon = CType(resources.GetObject("trayIcon.Icon"), System.Drawing.Icon)
        Me.trayIcon.Text = "NotifyIcon1"
        Me.trayIcon.Visible = True
        '
        'tmrClose
        '
        Me.tmrClose.Enabled = True
        Me.tmrClose.Interval = 2500
        '
        'lnkSite
        '
        Me.lnkSite.ActiveLinkColor = System.Drawing.Color.Lime
        Me.lnkSite.AutoSize = True
        Me.lnkSite.LinkColor = System.Drawing.Color.Lime
        Me.lnkSite.Location = New System.Drawing.Point(12, 240)
        Me.lnkSite.Name = "lnkSite"
        Me.lnkSite.Size = New System.Drawing.Size(67, 13)
        Me.lnkSite.TabIndex = 2
        Me.lnkSite.TabStop = True
        Me.lnkSite.Text = "LinkLabel1"
        '
        'AboutForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.lnkSite)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblTitle)
        Me.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AboutForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About"
        Me.ctmTray.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents ctmTray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmiAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents trayIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents tmrClose As System.Windows.Forms.Timer
    Friend WithEvents lnkSite As System.Windows.Forms.LinkLabel
End Class
