<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tray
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tray))
        Me.SetFSBTray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LogoffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SleepToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HibernateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShutdownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.HighToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HighToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MediumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MediumToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LowToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LowLanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LowLanToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SetFSBTray
        '
        Me.SetFSBTray.ContextMenuStrip = Me.ContextMenuStrip1
        Me.SetFSBTray.Icon = CType(resources.GetObject("SetFSBTray.Icon"), System.Drawing.Icon)
        Me.SetFSBTray.Text = "SetFSBTray"
        Me.SetFSBTray.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LogoffToolStripMenuItem, Me.SleepToolStripMenuItem, Me.HibernateToolStripMenuItem, Me.RestartToolStripMenuItem, Me.ShutdownToolStripMenuItem, Me.ToolStripSeparator1, Me.HighToolStripMenuItem, Me.MediumToolStripMenuItem, Me.LowToolStripMenuItem, Me.LowLanToolStripMenuItem, Me.StockToolStripMenuItem, Me.ToolStripSeparator2, Me.SettingsToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 302)
        '
        'LogoffToolStripMenuItem
        '
        Me.LogoffToolStripMenuItem.Image = CType(resources.GetObject("LogoffToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LogoffToolStripMenuItem.Name = "LogoffToolStripMenuItem"
        Me.LogoffToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.LogoffToolStripMenuItem.Text = "Logoff"
        '
        'SleepToolStripMenuItem
        '
        Me.SleepToolStripMenuItem.Image = My.Resources.Resources.shell32_221
        Me.SleepToolStripMenuItem.Name = "SleepToolStripMenuItem"
        Me.SleepToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SleepToolStripMenuItem.Text = "&Sleep"
        '
        'HibernateToolStripMenuItem
        '
        Me.HibernateToolStripMenuItem.Image = CType(resources.GetObject("HibernateToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HibernateToolStripMenuItem.Name = "HibernateToolStripMenuItem"
        Me.HibernateToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.HibernateToolStripMenuItem.Text = "Hibernate"
        '
        'RestartToolStripMenuItem
        '
        Me.RestartToolStripMenuItem.Image = CType(resources.GetObject("RestartToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RestartToolStripMenuItem.Name = "RestartToolStripMenuItem"
        Me.RestartToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.RestartToolStripMenuItem.Text = "Restart"
        '
        'ShutdownToolStripMenuItem
        '
        Me.ShutdownToolStripMenuItem.Image = CType(resources.GetObject("ShutdownToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ShutdownToolStripMenuItem.Name = "ShutdownToolStripMenuItem"
        Me.ShutdownToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ShutdownToolStripMenuItem.Text = "Shutdown"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(149, 6)
        '
        'HighToolStripMenuItem
        '
        Me.HighToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HighToolStripMenuItem1})
        Me.HighToolStripMenuItem.Image = CType(resources.GetObject("HighToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HighToolStripMenuItem.Name = "HighToolStripMenuItem"
        Me.HighToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.HighToolStripMenuItem.Text = "High"
        '
        'HighToolStripMenuItem1
        '
        Me.HighToolStripMenuItem1.Enabled = False
        Me.HighToolStripMenuItem1.Name = "HighToolStripMenuItem1"
        Me.HighToolStripMenuItem1.Size = New System.Drawing.Size(67, 22)
        Me.HighToolStripMenuItem1.Text = "High"
        '
        'MediumToolStripMenuItem
        '
        Me.MediumToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MediumToolStripMenuItem1})
        Me.MediumToolStripMenuItem.Image = CType(resources.GetObject("MediumToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MediumToolStripMenuItem.Name = "MediumToolStripMenuItem"
        Me.MediumToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.MediumToolStripMenuItem.Text = "Medium"
        '
        'MediumToolStripMenuItem1
        '
        Me.MediumToolStripMenuItem1.Enabled = False
        Me.MediumToolStripMenuItem1.Name = "MediumToolStripMenuItem1"
        Me.MediumToolStripMenuItem1.Size = New System.Drawing.Size(71, 22)
        Me.MediumToolStripMenuItem1.Text = "Medium"
        '
        'LowToolStripMenuItem
        '
        Me.LowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LowToolStripMenuItem1})
        Me.LowToolStripMenuItem.Image = CType(resources.GetObject("LowToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LowToolStripMenuItem.Name = "LowToolStripMenuItem"
        Me.LowToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.LowToolStripMenuItem.Text = "Low"
        '
        'LowToolStripMenuItem1
        '
        Me.LowToolStripMenuItem1.Enabled = False
        Me.LowToolStripMenuItem1.Name = "LowToolStripMenuItem1"
        Me.LowToolStripMenuItem1.Size = New System.Drawing.Size(67, 22)
        Me.LowToolStripMenuItem1.Text = "Low"
        '
        'LowLanToolStripMenuItem
        '
        Me.LowLanToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LowLanToolStripMenuItem1})
        Me.LowLanToolStripMenuItem.Enabled = False
        Me.LowLanToolStripMenuItem.Image = CType(resources.GetObject("LowLanToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LowLanToolStripMenuItem.Name = "LowLanToolStripMenuItem"
        Me.LowLanToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.LowLanToolStripMenuItem.Text = "Low (Lan)"
        Me.LowLanToolStripMenuItem.Visible = False
        '
        'LowLanToolStripMenuItem1
        '
        Me.LowLanToolStripMenuItem1.Enabled = False
        Me.LowLanToolStripMenuItem1.Name = "LowLanToolStripMenuItem1"
        Me.LowLanToolStripMenuItem1.Size = New System.Drawing.Size(80, 22)
        Me.LowLanToolStripMenuItem1.Text = "FSB:139 CPU:1668"
        '
        'StockToolStripMenuItem
        '
        Me.StockToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StockToolStripMenuItem1})
        Me.StockToolStripMenuItem.Image = CType(resources.GetObject("StockToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StockToolStripMenuItem.Name = "StockToolStripMenuItem"
        Me.StockToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.StockToolStripMenuItem.Text = "Stock"
        '
        'StockToolStripMenuItem1
        '
        Me.StockToolStripMenuItem1.Enabled = False
        Me.StockToolStripMenuItem1.Name = "StockToolStripMenuItem1"
        Me.StockToolStripMenuItem1.Size = New System.Drawing.Size(69, 22)
        Me.StockToolStripMenuItem1.Text = "Stock"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(149, 6)
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'Tray
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(159, 125)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Tray"
        Me.Opacity = 0.0R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "N10Tray"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SetFSBTray As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RestartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShutdownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HighToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MediumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HibernateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HighToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LowToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StockToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MediumToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogoffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LowLanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LowLanToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SleepToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
