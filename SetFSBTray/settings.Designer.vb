<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class settings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(settings))
        Me.Cancel = New System.Windows.Forms.Button()
        Me.Save = New System.Windows.Forms.Button()
        Me.chkreset = New System.Windows.Forms.CheckBox()
        Me.pnltrayset = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Medium = New System.Windows.Forms.TextBox()
        Me.Low = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.High = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.sbhigh = New System.Windows.Forms.HScrollBar()
        Me.sbmedium = New System.Windows.Forms.HScrollBar()
        Me.cpuhigh = New System.Windows.Forms.TextBox()
        Me.sblow = New System.Windows.Forms.HScrollBar()
        Me.cpulow = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.cpumed = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.SaveEx = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CBclockgen = New System.Windows.Forms.ComboBox()
        Me.NumUDmult = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAndExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OverclockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HowToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlrequired = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.NumUDfsb = New System.Windows.Forms.NumericUpDown()
        Me.chkTraystart = New System.Windows.Forms.CheckBox()
        Me.TabS = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.cbStock = New System.Windows.Forms.CheckBox()
        Me.cblow = New System.Windows.Forms.CheckBox()
        Me.cbmedium = New System.Windows.Forms.CheckBox()
        Me.cbhigh = New System.Windows.Forms.CheckBox()
        Me.cbDlowlan = New System.Windows.Forms.CheckBox()
        Me.cbSettings = New System.Windows.Forms.CheckBox()
        Me.cbshutdown = New System.Windows.Forms.CheckBox()
        Me.cbrestart = New System.Windows.Forms.CheckBox()
        Me.cbhibernate = New System.Windows.Forms.CheckBox()
        Me.cbsleep = New System.Windows.Forms.CheckBox()
        Me.cblogoff = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.btnOpenGPO = New System.Windows.Forms.Button()
        Me.btnopentask = New System.Windows.Forms.Button()
        Me.btnGenGPO = New System.Windows.Forms.Button()
        Me.btngenxml = New System.Windows.Forms.Button()
        Me.pnltrayset.SuspendLayout()
        CType(Me.NumUDmult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu.SuspendLayout()
        Me.pnlrequired.SuspendLayout()
        CType(Me.NumUDfsb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabS.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.Location = New System.Drawing.Point(218, 96)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(72, 25)
        Me.Cancel.TabIndex = 22
        Me.Cancel.Text = "Exit"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'Save
        '
        Me.Save.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Save.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Save.Location = New System.Drawing.Point(3, 96)
        Me.Save.Name = "Save"
        Me.Save.Size = New System.Drawing.Size(72, 25)
        Me.Save.TabIndex = 21
        Me.Save.Text = "Save"
        Me.Save.UseVisualStyleBackColor = True
        '
        'chkreset
        '
        Me.chkreset.AutoSize = True
        Me.chkreset.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkreset.Location = New System.Drawing.Point(3, 72)
        Me.chkreset.Name = "chkreset"
        Me.chkreset.Size = New System.Drawing.Size(232, 18)
        Me.chkreset.TabIndex = 41
        Me.chkreset.Text = "Make Shutdown/Restart buttons reset FSB"
        Me.chkreset.UseVisualStyleBackColor = True
        '
        'pnltrayset
        '
        Me.pnltrayset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnltrayset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnltrayset.Controls.Add(Me.Label4)
        Me.pnltrayset.Controls.Add(Me.Medium)
        Me.pnltrayset.Controls.Add(Me.Low)
        Me.pnltrayset.Controls.Add(Me.Label1)
        Me.pnltrayset.Controls.Add(Me.Label2)
        Me.pnltrayset.Controls.Add(Me.High)
        Me.pnltrayset.Controls.Add(Me.Label3)
        Me.pnltrayset.Controls.Add(Me.Label5)
        Me.pnltrayset.Controls.Add(Me.sbhigh)
        Me.pnltrayset.Controls.Add(Me.sbmedium)
        Me.pnltrayset.Controls.Add(Me.cpuhigh)
        Me.pnltrayset.Controls.Add(Me.sblow)
        Me.pnltrayset.Controls.Add(Me.cpulow)
        Me.pnltrayset.Controls.Add(Me.TextBox1)
        Me.pnltrayset.Controls.Add(Me.cpumed)
        Me.pnltrayset.Controls.Add(Me.TextBox2)
        Me.pnltrayset.Location = New System.Drawing.Point(6, 18)
        Me.pnltrayset.Name = "pnltrayset"
        Me.pnltrayset.Size = New System.Drawing.Size(299, 138)
        Me.pnltrayset.TabIndex = 45
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(49, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 14)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "FSB"
        '
        'Medium
        '
        Me.Medium.Cursor = System.Windows.Forms.Cursors.Default
        Me.Medium.Location = New System.Drawing.Point(41, 65)
        Me.Medium.MaxLength = 3
        Me.Medium.Name = "Medium"
        Me.Medium.ReadOnly = True
        Me.Medium.Size = New System.Drawing.Size(46, 20)
        Me.Medium.TabIndex = 16
        '
        'Low
        '
        Me.Low.Cursor = System.Windows.Forms.Cursors.Default
        Me.Low.Location = New System.Drawing.Point(41, 108)
        Me.Low.MaxLength = 3
        Me.Low.Name = "Low"
        Me.Low.ReadOnly = True
        Me.Low.Size = New System.Drawing.Size(46, 20)
        Me.Low.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 14)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "High"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(-3, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 14)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Medium"
        '
        'High
        '
        Me.High.Cursor = System.Windows.Forms.Cursors.Default
        Me.High.Location = New System.Drawing.Point(41, 17)
        Me.High.MaxLength = 3
        Me.High.Name = "High"
        Me.High.ReadOnly = True
        Me.High.Size = New System.Drawing.Size(46, 20)
        Me.High.TabIndex = 15
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 111)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 14)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Low"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(254, -1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 14)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "CPU"
        '
        'sbhigh
        '
        Me.sbhigh.Location = New System.Drawing.Point(90, 17)
        Me.sbhigh.Maximum = 200
        Me.sbhigh.Minimum = 133
        Me.sbhigh.Name = "sbhigh"
        Me.sbhigh.Size = New System.Drawing.Size(155, 20)
        Me.sbhigh.TabIndex = 23
        Me.sbhigh.Value = 133
        '
        'sbmedium
        '
        Me.sbmedium.Location = New System.Drawing.Point(90, 65)
        Me.sbmedium.Maximum = 200
        Me.sbmedium.Minimum = 133
        Me.sbmedium.Name = "sbmedium"
        Me.sbmedium.Size = New System.Drawing.Size(155, 20)
        Me.sbmedium.TabIndex = 24
        Me.sbmedium.Value = 133
        '
        'cpuhigh
        '
        Me.cpuhigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.cpuhigh.Location = New System.Drawing.Point(248, 20)
        Me.cpuhigh.MaxLength = 3
        Me.cpuhigh.Name = "cpuhigh"
        Me.cpuhigh.ReadOnly = True
        Me.cpuhigh.Size = New System.Drawing.Size(46, 20)
        Me.cpuhigh.TabIndex = 34
        '
        'sblow
        '
        Me.sblow.Location = New System.Drawing.Point(90, 112)
        Me.sblow.Maximum = 200
        Me.sblow.Minimum = 133
        Me.sblow.Name = "sblow"
        Me.sblow.Size = New System.Drawing.Size(155, 20)
        Me.sblow.TabIndex = 25
        Me.sblow.Value = 133
        '
        'cpulow
        '
        Me.cpulow.Cursor = System.Windows.Forms.Cursors.Default
        Me.cpulow.Location = New System.Drawing.Point(248, 111)
        Me.cpulow.MaxLength = 3
        Me.cpulow.Name = "cpulow"
        Me.cpulow.ReadOnly = True
        Me.cpulow.Size = New System.Drawing.Size(46, 20)
        Me.cpulow.TabIndex = 36
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(41, 42)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 26
        Me.TextBox1.Visible = False
        '
        'cpumed
        '
        Me.cpumed.Cursor = System.Windows.Forms.Cursors.Default
        Me.cpumed.Location = New System.Drawing.Point(248, 68)
        Me.cpumed.MaxLength = 3
        Me.cpumed.Name = "cpumed"
        Me.cpumed.ReadOnly = True
        Me.cpumed.Size = New System.Drawing.Size(46, 20)
        Me.cpumed.TabIndex = 35
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(41, 87)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2.TabIndex = 27
        Me.TextBox2.Visible = False
        '
        'SaveEx
        '
        Me.SaveEx.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SaveEx.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveEx.Location = New System.Drawing.Point(81, 96)
        Me.SaveEx.Name = "SaveEx"
        Me.SaveEx.Size = New System.Drawing.Size(72, 25)
        Me.SaveEx.TabIndex = 48
        Me.SaveEx.Text = "Save + Exit"
        Me.SaveEx.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 14)
        Me.Label10.TabIndex = 47
        Me.Label10.Text = "Clock Generator"
        '
        'CBclockgen
        '
        Me.CBclockgen.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBclockgen.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBclockgen.FormattingEnabled = True
        Me.CBclockgen.Location = New System.Drawing.Point(84, 28)
        Me.CBclockgen.MaxLength = 15
        Me.CBclockgen.Name = "CBclockgen"
        Me.CBclockgen.Size = New System.Drawing.Size(127, 22)
        Me.CBclockgen.Sorted = True
        Me.CBclockgen.TabIndex = 46
        '
        'NumUDmult
        '
        Me.NumUDmult.Location = New System.Drawing.Point(208, 4)
        Me.NumUDmult.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NumUDmult.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUDmult.Name = "NumUDmult"
        Me.NumUDmult.ReadOnly = True
        Me.NumUDmult.Size = New System.Drawing.Size(35, 20)
        Me.NumUDmult.TabIndex = 44
        Me.NumUDmult.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUDmult.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 14)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "Stock FSB"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(247, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 36)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "*Only for " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "estimating " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "cpu speed"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(154, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 14)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Multiplier"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(108, 16)
        Me.Label9.TabIndex = 47
        Me.Label9.Text = "Tray Icon Settings"
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(320, 24)
        Me.MainMenu.TabIndex = 54
        Me.MainMenu.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToolStripMenuItem, Me.SaveAndExitToolStripMenuItem, Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAndExitToolStripMenuItem
        '
        Me.SaveAndExitToolStripMenuItem.Name = "SaveAndExitToolStripMenuItem"
        Me.SaveAndExitToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.SaveAndExitToolStripMenuItem.Text = "Save and Exit"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(139, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.ExitToolStripMenuItem.Text = "&Exit"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OverclockToolStripMenuItem, Me.DeleteSettingsToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.SettingsToolStripMenuItem.Text = "&Settings"
        '
        'OverclockToolStripMenuItem
        '
        Me.OverclockToolStripMenuItem.Name = "OverclockToolStripMenuItem"
        Me.OverclockToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.OverclockToolStripMenuItem.Text = "Disable Overclocking"
        '
        'DeleteSettingsToolStripMenuItem
        '
        Me.DeleteSettingsToolStripMenuItem.Name = "DeleteSettingsToolStripMenuItem"
        Me.DeleteSettingsToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.DeleteSettingsToolStripMenuItem.Text = "Delete Settings"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HowToToolStripMenuItem, Me.ToolStripSeparator1, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'HowToToolStripMenuItem
        '
        Me.HowToToolStripMenuItem.Name = "HowToToolStripMenuItem"
        Me.HowToToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.HowToToolStripMenuItem.Text = "How To + Links"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(154, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'pnlrequired
        '
        Me.pnlrequired.Controls.Add(Me.Button1)
        Me.pnlrequired.Controls.Add(Me.NumUDfsb)
        Me.pnlrequired.Controls.Add(Me.chkTraystart)
        Me.pnlrequired.Controls.Add(Me.SaveEx)
        Me.pnlrequired.Controls.Add(Me.Label8)
        Me.pnlrequired.Controls.Add(Me.Label10)
        Me.pnlrequired.Controls.Add(Me.Label6)
        Me.pnlrequired.Controls.Add(Me.CBclockgen)
        Me.pnlrequired.Controls.Add(Me.Label7)
        Me.pnlrequired.Controls.Add(Me.Save)
        Me.pnlrequired.Controls.Add(Me.NumUDmult)
        Me.pnlrequired.Controls.Add(Me.Cancel)
        Me.pnlrequired.Controls.Add(Me.chkreset)
        Me.pnlrequired.Location = New System.Drawing.Point(7, 158)
        Me.pnlrequired.Name = "pnlrequired"
        Me.pnlrequired.Size = New System.Drawing.Size(298, 124)
        Me.pnlrequired.TabIndex = 55
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(214, 28)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(31, 22)
        Me.Button1.TabIndex = 52
        Me.Button1.Text = "+/-"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'NumUDfsb
        '
        Me.NumUDfsb.Location = New System.Drawing.Point(64, 3)
        Me.NumUDfsb.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.NumUDfsb.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumUDfsb.Name = "NumUDfsb"
        Me.NumUDfsb.ReadOnly = True
        Me.NumUDfsb.Size = New System.Drawing.Size(43, 20)
        Me.NumUDfsb.TabIndex = 51
        Me.NumUDfsb.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'chkTraystart
        '
        Me.chkTraystart.AutoSize = True
        Me.chkTraystart.Checked = True
        Me.chkTraystart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTraystart.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTraystart.Location = New System.Drawing.Point(3, 52)
        Me.chkTraystart.Name = "chkTraystart"
        Me.chkTraystart.Size = New System.Drawing.Size(158, 18)
        Me.chkTraystart.TabIndex = 49
        Me.chkTraystart.Text = "Run SetFSBTray on startup"
        Me.chkTraystart.UseVisualStyleBackColor = True
        '
        'TabS
        '
        Me.TabS.Controls.Add(Me.TabPage1)
        Me.TabS.Controls.Add(Me.TabPage3)
        Me.TabS.Controls.Add(Me.TabPage2)
        Me.TabS.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabS.ItemSize = New System.Drawing.Size(50, 14)
        Me.TabS.Location = New System.Drawing.Point(0, 22)
        Me.TabS.Name = "TabS"
        Me.TabS.SelectedIndex = 0
        Me.TabS.Size = New System.Drawing.Size(322, 308)
        Me.TabS.TabIndex = 57
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.pnlrequired)
        Me.TabPage1.Controls.Add(Me.pnltrayset)
        Me.TabPage1.Location = New System.Drawing.Point(4, 18)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(314, 286)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Tray OC"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.Button2)
        Me.TabPage3.Controls.Add(Me.Button3)
        Me.TabPage3.Controls.Add(Me.Button4)
        Me.TabPage3.Controls.Add(Me.cbStock)
        Me.TabPage3.Controls.Add(Me.cblow)
        Me.TabPage3.Controls.Add(Me.cbmedium)
        Me.TabPage3.Controls.Add(Me.cbhigh)
        Me.TabPage3.Controls.Add(Me.cbDlowlan)
        Me.TabPage3.Controls.Add(Me.cbSettings)
        Me.TabPage3.Controls.Add(Me.cbshutdown)
        Me.TabPage3.Controls.Add(Me.cbrestart)
        Me.TabPage3.Controls.Add(Me.cbhibernate)
        Me.TabPage3.Controls.Add(Me.cbsleep)
        Me.TabPage3.Controls.Add(Me.cblogoff)
        Me.TabPage3.Location = New System.Drawing.Point(4, 18)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(314, 286)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Tray S/H"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 31)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(174, 19)
        Me.Label13.TabIndex = 59
        Me.Label13.Text = "Show checked icons:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(86, 254)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 25)
        Me.Button2.TabIndex = 58
        Me.Button2.Text = "Save + Exit"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(8, 254)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(72, 25)
        Me.Button3.TabIndex = 56
        Me.Button3.Text = "Save"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(223, 254)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(72, 25)
        Me.Button4.TabIndex = 57
        Me.Button4.Text = "Exit"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'cbStock
        '
        Me.cbStock.AutoSize = True
        Me.cbStock.Checked = True
        Me.cbStock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbStock.Location = New System.Drawing.Point(184, 149)
        Me.cbStock.Name = "cbStock"
        Me.cbStock.Size = New System.Drawing.Size(53, 18)
        Me.cbStock.TabIndex = 55
        Me.cbStock.Text = "Stock"
        Me.cbStock.UseVisualStyleBackColor = True
        '
        'cblow
        '
        Me.cblow.AutoSize = True
        Me.cblow.Checked = True
        Me.cblow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cblow.Location = New System.Drawing.Point(184, 101)
        Me.cblow.Name = "cblow"
        Me.cblow.Size = New System.Drawing.Size(48, 18)
        Me.cblow.TabIndex = 54
        Me.cblow.Text = "Low"
        Me.cblow.UseVisualStyleBackColor = True
        '
        'cbmedium
        '
        Me.cbmedium.AutoSize = True
        Me.cbmedium.Checked = True
        Me.cbmedium.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbmedium.Location = New System.Drawing.Point(184, 77)
        Me.cbmedium.Name = "cbmedium"
        Me.cbmedium.Size = New System.Drawing.Size(62, 18)
        Me.cbmedium.TabIndex = 53
        Me.cbmedium.Text = "Medium"
        Me.cbmedium.UseVisualStyleBackColor = True
        '
        'cbhigh
        '
        Me.cbhigh.AutoSize = True
        Me.cbhigh.Checked = True
        Me.cbhigh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbhigh.Location = New System.Drawing.Point(184, 53)
        Me.cbhigh.Name = "cbhigh"
        Me.cbhigh.Size = New System.Drawing.Size(47, 18)
        Me.cbhigh.TabIndex = 52
        Me.cbhigh.Text = "High"
        Me.cbhigh.UseVisualStyleBackColor = True
        '
        'cbDlowlan
        '
        Me.cbDlowlan.AutoSize = True
        Me.cbDlowlan.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDlowlan.Location = New System.Drawing.Point(184, 125)
        Me.cbDlowlan.Name = "cbDlowlan"
        Me.cbDlowlan.Size = New System.Drawing.Size(77, 18)
        Me.cbDlowlan.TabIndex = 51
        Me.cbDlowlan.Text = "Low (Lan)"
        Me.cbDlowlan.UseVisualStyleBackColor = True
        '
        'cbSettings
        '
        Me.cbSettings.AutoSize = True
        Me.cbSettings.Checked = True
        Me.cbSettings.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSettings.Location = New System.Drawing.Point(37, 207)
        Me.cbSettings.Name = "cbSettings"
        Me.cbSettings.Size = New System.Drawing.Size(182, 18)
        Me.cbSettings.TabIndex = 5
        Me.cbSettings.Text = "Settings (Double Click Tray Icon)"
        Me.cbSettings.UseVisualStyleBackColor = True
        '
        'cbshutdown
        '
        Me.cbshutdown.AutoSize = True
        Me.cbshutdown.Checked = True
        Me.cbshutdown.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbshutdown.Location = New System.Drawing.Point(37, 149)
        Me.cbshutdown.Name = "cbshutdown"
        Me.cbshutdown.Size = New System.Drawing.Size(76, 18)
        Me.cbshutdown.TabIndex = 4
        Me.cbshutdown.Text = "Shutdown"
        Me.cbshutdown.UseVisualStyleBackColor = True
        '
        'cbrestart
        '
        Me.cbrestart.AutoSize = True
        Me.cbrestart.Checked = True
        Me.cbrestart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbrestart.Location = New System.Drawing.Point(37, 125)
        Me.cbrestart.Name = "cbrestart"
        Me.cbrestart.Size = New System.Drawing.Size(61, 18)
        Me.cbrestart.TabIndex = 3
        Me.cbrestart.Text = "Restart"
        Me.cbrestart.UseVisualStyleBackColor = True
        '
        'cbhibernate
        '
        Me.cbhibernate.AutoSize = True
        Me.cbhibernate.Checked = True
        Me.cbhibernate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbhibernate.Location = New System.Drawing.Point(37, 101)
        Me.cbhibernate.Name = "cbhibernate"
        Me.cbhibernate.Size = New System.Drawing.Size(72, 18)
        Me.cbhibernate.TabIndex = 2
        Me.cbhibernate.Text = "Hibernate"
        Me.cbhibernate.UseVisualStyleBackColor = True
        '
        'cbsleep
        '
        Me.cbsleep.AutoSize = True
        Me.cbsleep.Checked = True
        Me.cbsleep.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbsleep.Location = New System.Drawing.Point(37, 77)
        Me.cbsleep.Name = "cbsleep"
        Me.cbsleep.Size = New System.Drawing.Size(53, 18)
        Me.cbsleep.TabIndex = 1
        Me.cbsleep.Text = "Sleep"
        Me.cbsleep.UseVisualStyleBackColor = True
        '
        'cblogoff
        '
        Me.cblogoff.AutoSize = True
        Me.cblogoff.Checked = True
        Me.cblogoff.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cblogoff.Location = New System.Drawing.Point(37, 53)
        Me.cblogoff.Name = "cblogoff"
        Me.cblogoff.Size = New System.Drawing.Size(58, 18)
        Me.cblogoff.TabIndex = 0
        Me.cblogoff.Text = "Logoff"
        Me.cblogoff.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.RichTextBox2)
        Me.TabPage2.Controls.Add(Me.RichTextBox1)
        Me.TabPage2.Controls.Add(Me.btnOpenGPO)
        Me.TabPage2.Controls.Add(Me.btnopentask)
        Me.TabPage2.Controls.Add(Me.btnGenGPO)
        Me.TabPage2.Controls.Add(Me.btngenxml)
        Me.TabPage2.Location = New System.Drawing.Point(4, 18)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(314, 286)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Advanced"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(4, 270)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(224, 11)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "*Only works on non-home editions of Windows!"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(14, 139)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(267, 19)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Always Reset Clock on Shutdown"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(66, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(170, 19)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Overclock on Startup"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox2.Location = New System.Drawing.Point(6, 164)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(300, 73)
        Me.RichTextBox2.TabIndex = 5
        Me.RichTextBox2.Text = resources.GetString("RichTextBox2.Text")
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(6, 29)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(300, 73)
        Me.RichTextBox1.TabIndex = 4
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'btnOpenGPO
        '
        Me.btnOpenGPO.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenGPO.Location = New System.Drawing.Point(149, 242)
        Me.btnOpenGPO.Name = "btnOpenGPO"
        Me.btnOpenGPO.Size = New System.Drawing.Size(136, 25)
        Me.btnOpenGPO.TabIndex = 3
        Me.btnOpenGPO.Text = "Open Group Policy Editor"
        Me.btnOpenGPO.UseVisualStyleBackColor = True
        '
        'btnopentask
        '
        Me.btnopentask.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnopentask.Location = New System.Drawing.Point(152, 109)
        Me.btnopentask.Name = "btnopentask"
        Me.btnopentask.Size = New System.Drawing.Size(136, 25)
        Me.btnopentask.TabIndex = 2
        Me.btnopentask.Text = "Open Task Scheduler"
        Me.btnopentask.UseVisualStyleBackColor = True
        '
        'btnGenGPO
        '
        Me.btnGenGPO.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGenGPO.Location = New System.Drawing.Point(25, 243)
        Me.btnGenGPO.Name = "btnGenGPO"
        Me.btnGenGPO.Size = New System.Drawing.Size(105, 25)
        Me.btnGenGPO.TabIndex = 1
        Me.btnGenGPO.Text = "Generate GP entry"
        Me.btnGenGPO.UseVisualStyleBackColor = True
        '
        'btngenxml
        '
        Me.btngenxml.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btngenxml.Location = New System.Drawing.Point(27, 109)
        Me.btngenxml.Name = "btngenxml"
        Me.btngenxml.Size = New System.Drawing.Size(106, 25)
        Me.btngenxml.TabIndex = 0
        Me.btngenxml.Text = "Add Task"
        Me.btngenxml.UseVisualStyleBackColor = True
        '
        'settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.ClientSize = New System.Drawing.Size(320, 331)
        Me.Controls.Add(Me.MainMenu)
        Me.Controls.Add(Me.TabS)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MainMenu
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings SetFSBTray 1.1.3"
        Me.pnltrayset.ResumeLayout(False)
        Me.pnltrayset.PerformLayout()
        CType(Me.NumUDmult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.pnlrequired.ResumeLayout(False)
        Me.pnlrequired.PerformLayout()
        CType(Me.NumUDfsb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabS.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents Save As System.Windows.Forms.Button
    Friend WithEvents chkreset As System.Windows.Forms.CheckBox
    Friend WithEvents pnltrayset As System.Windows.Forms.Panel
    Friend WithEvents Medium As System.Windows.Forms.TextBox
    Friend WithEvents Low As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents High As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents sbhigh As System.Windows.Forms.HScrollBar
    Friend WithEvents sbmedium As System.Windows.Forms.HScrollBar
    Friend WithEvents sblow As System.Windows.Forms.HScrollBar
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cpumed As System.Windows.Forms.TextBox
    Friend WithEvents cpulow As System.Windows.Forms.TextBox
    Friend WithEvents cpuhigh As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAndExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OverclockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumUDmult As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CBclockgen As System.Windows.Forms.ComboBox
    Friend WithEvents SaveEx As System.Windows.Forms.Button
    Friend WithEvents pnlrequired As System.Windows.Forms.Panel
    Friend WithEvents HowToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chkTraystart As System.Windows.Forms.CheckBox
    Friend WithEvents TabS As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents btnOpenGPO As System.Windows.Forms.Button
    Friend WithEvents btnopentask As System.Windows.Forms.Button
    Friend WithEvents btnGenGPO As System.Windows.Forms.Button
    Friend WithEvents btngenxml As System.Windows.Forms.Button
    Friend WithEvents NumUDfsb As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents cbshutdown As System.Windows.Forms.CheckBox
    Friend WithEvents cbrestart As System.Windows.Forms.CheckBox
    Friend WithEvents cbhibernate As System.Windows.Forms.CheckBox
    Friend WithEvents cbsleep As System.Windows.Forms.CheckBox
    Friend WithEvents cblogoff As System.Windows.Forms.CheckBox
    Friend WithEvents cbDlowlan As System.Windows.Forms.CheckBox
    Friend WithEvents cbSettings As System.Windows.Forms.CheckBox
    Friend WithEvents cbStock As System.Windows.Forms.CheckBox
    Friend WithEvents cblow As System.Windows.Forms.CheckBox
    Friend WithEvents cbmedium As System.Windows.Forms.CheckBox
    Friend WithEvents cbhigh As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class
