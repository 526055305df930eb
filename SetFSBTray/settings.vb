' Runs the settings form of a tray FSB tool. It keeps preset FSB values, a CPU multiplier, a clock
' generator name and tray-menu flags in a five-line settings.txt in the program's settings folder,
' and mirrors them onto this form's controls and onto the Tray form's menu. settings_Load fills
' the form from that file, Saveonly writes it back and updates the tray menu, and EDOCsub flips
' the enable flag stored at the end of the first line. Other handlers keep a startup shortcut, a
' shutdown script entry in the machine Group Policy scripts.ini, and a scheduled task created
' through schtasks.exe. The methods share the form-level fields, so the reader, writer and scratch
' strings hold whatever the last method left in them.
Imports System.IO
Imports IWshRuntimeLibrary

Public Class settings
    ''' <summary>
    ''' One reader and one writer are reused by the methods that touch files, rather than each
    ''' method opening its own. Saveonly's error path closes oWrite if a failure left it open.
    ''' </summary>
    Dim oWrite As StreamWriter, oRead As StreamReader
    ''' <summary>
    ''' fsb normally holds the first settings line, laid out as High,Medium,Low,stock,reset,E-or-D.
    ''' checkgpo stores the whole scripts.ini text in it, and btnGenGPO uses it for single
    ''' characters, so its content depends on which method ran last. sSystemRoot and MainDrive are
    ''' set in settings_Load.
    ''' </summary>
    Dim oset, fsb, stock, chkvalue As String, EDOC, ClockGen, cpumult, sSystemRoot As String, ret As Long, MainDrive As String
    ''' <summary>
    ''' lowlanchk is the fourth settings line: 1 hides the low-LAN tray item and 0 shows it. checks
    ''' is the fifth line: ten E/D letters for hibernate, high, logoff, low, medium, restart,
    ''' settings, shutdown, sleep and stock, in that order. sep1 and sep2 count the hidden items of
    ''' the two tray groups.
    ''' </summary>
    Dim lowlanchk As Integer, stockfsb, checks As String, sep1, sep2 As Integer
    ''' <summary>
    ''' ANSI kernel32 call that writes the system directory into a preallocated string buffer of
    ''' nSize characters and returns the path length. settings_Load passes a buffer of 255 spaces.
    ''' </summary>
    Private Declare Function GetSystemDirectory Lib "kernel32" Alias "GetSystemDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
    ''' <summary>
    ''' Keeps a shortcut to setfsbtray.exe in the all-users Startup folder in step with
    ''' chkTraystart. It creates the shortcut when the box is checked and the file is absent,
    ''' deletes it when the box is unchecked and the file is present, and otherwise leaves it alone.
    ''' MainDrive must already be set by settings_Load; otherwise the path starts without a drive.
    ''' </summary>
    Public Sub SetFSBShortcut()
        If chkTraystart.Checked = True Then
            If My.Computer.FileSystem.FileExists(MainDrive + "\ProgramData\Microsoft\Windows\Start Menu\Programs\Startup\SetFSBTray.lnk") = False Then
                Dim sh As New WshShell
                Dim [short] As WshShortcut
                ' CreateShortcut only builds the shortcut in memory; nothing reaches disk until
                ' Save is called below.
                [short] = sh.CreateShortcut(MainDrive + "\ProgramData\Microsoft\Windows\Start Menu\Programs\Startup\SetFSBTray.lnk")
                With [short]
                    ' Target and icon point at setfsbtray.exe in the current program folder, so
                    ' moving the folder leaves the shortcut pointing at the old path until it is
                    ' recreated.
                    .TargetPath = Application.StartupPath + "\setfsbtray.exe"
                    ' WindowStyle 1 opens the target in a normal window, and the icon is taken
                    ' from index 0 of the executable.
                    .WindowStyle = 1
                    .IconLocation = Application.StartupPath + "\setfsbtray.exe, 0"
                    .Arguments = ""
                    .Save()
                End With
                sh = Nothing
                [short] = Nothing
            End If
        Else
            If My.Computer.FileSystem.FileExists(MainDrive + "\ProgramData\Microsoft\Windows\Start Menu\Programs\Startup\SetFSBTray.lnk") = True Then
                ' Unchecking with no shortcut present does nothing.
                My.Computer.FileSystem.DeleteFile(MainDrive + "\ProgramData\Microsoft\Windows\Start Menu\Programs\Startup\SetFSBTray.lnk")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the form's current values to settings.txt and sets tray menu visibility to match.
    ''' With an existing file it keeps that file's E/D enable character; with no file it writes E
    ''' and then unlocks the rest of the form, so the first save is what turns on the panel, the
    ''' menu items and the task button. A runtime error jumps to ex and is reported there instead of
    ''' reaching the caller.
    ''' </summary>
    Public Sub Saveonly()
        'Save button clicked at any time
        On Error GoTo ex
        ' The shortcut is updated before the clock generator is validated, so it changes even when
        ' the save is then refused.
        SetFSBShortcut()
        If My.Computer.FileSystem.FileExists(Application.StartupPath + "\settings\settings.txt") = True Then
            'Settings exist
            If CBclockgen.Items.Contains(CBclockgen.Text) = False Then
                ' Only a name present in the list loaded from clockgens.txt is accepted. The GoTo
                ' reaches ex with Err.Number still 0, so no second message appears.
                MsgBox("Invalid Clock Generator")
                GoTo ex
            End If
            'Read file and save to textbox
            oRead = File.OpenText(Application.StartupPath + "\settings\settings.txt")
            ' Only the first line is read, and only to take its enable character. The multiplier,
            ' clock generator and flag lines are all rebuilt from the form.
            fsb = oRead.ReadLine
            oRead.Close()

            stock = NumUDfsb.Value
            ' In "240,230,220,200,0,E" character 19 is the trailing E, the enable flag that this
            ' branch keeps across saves.
            EDOC = Mid(fsb, 19, 1)
            'Checkbox checked
            If chkreset.Checked = True Then
                ' chkvalue holds "1" or "0" here and becomes the reset field, character 17 of the
                ' first line.
                chkvalue = 1
            Else
                chkvalue = 0
            End If
            'Activate hidden buttons
            'http://msdn.microsoft.com/en-us/library/aa969381.aspx

            'Checkboxes
            checks = ""
            'seperators
            sep1 = 0
            sep2 = 0
            ' Each box appends one letter in a fixed order that settings_Load reads back by
            ' position, so reordering these blocks would shift every flag. Hidden hibernate,
            ' logoff, restart, shutdown and sleep count into sep1; hidden high, low, medium and
            ' stock count into sep2; the settings item counts into neither.
            If cbhibernate.Checked = True Then
                checks = "E"
                Tray.HibernateToolStripMenuItem.Visible = True
            Else
                checks = "D"
                Tray.HibernateToolStripMenuItem.Visible = False
                sep1 = sep1 + 1
            End If


            If cbhigh.Checked = True Then
                checks = checks + "E"
                Tray.HighToolStripMenuItem.Visible = True
            Else
                checks = checks + "D"
                Tray.HighToolStripMenuItem.Visible = False
                sep2 = sep2 + 1
            End If


            If cblogoff.Checked = True Then
                checks = checks + "E"
                Tray.LogoffToolStripMenuItem.Visible = True
            Else
                checks = checks + "D"
                Tray.LogoffToolStripMenuItem.Visible = False
                sep1 = sep1 + 1
            End If


            If cblow.Checked = True Then
                checks = checks + "E"
                Tray.LowToolStripMenuItem.Visible = True
            Else
                checks = checks + "D"
                Tray.LowToolStripMenuItem.Visible = False
                sep2 = sep2 + 1
            End If


            If cbmedium.Checked = True Then
                checks = checks + "E"
                Tray.MediumToolStripMenuItem.Visible = True
            Else
                checks = checks + "D"
                Tray.MediumToolStripMenuItem.Visible = False
                sep2 = sep2 + 1
            End If


            If cbrestart.Checked = True Then
                checks = checks + "E"
                Tray.RestartToolStripMenuItem.Visible = True
            Else
                checks = checks + "D"
                Tray.RestartToolStripMenuItem.Visible = False
                sep1 = sep1 + 1
            End If


            If cbSettings.Checked = True Then
                checks = checks + "E"
                Tray.SettingsToolStripMenuItem.Visible = True
            Else
                checks = checks + "D"
                Tray.SettingsToolStripMenuItem.Visible = False
            End If

            If cbshutdown.Checked = True Then
                checks = checks + "E"
                Tray.ShutdownToolStripMenuItem.Visible = True
            Else
                checks = checks + "D"
                Tray.ShutdownToolStripMenuItem.Visible = False
                sep1 = sep1 + 1
            End If


            If cbsleep.Checked = True Then
                checks = checks + "E"
                Tray.SleepToolStripMenuItem.Visible = True
            Else
                checks = checks + "D"
                Tray.SleepToolStripMenuItem.Visible = False
                sep1 = sep1 + 1
            End If


            If cbStock.Checked = True Then
                checks = checks + "E"
                Tray.StockToolStripMenuItem.Visible = True
            Else
                checks = checks + "D"
                Tray.StockToolStripMenuItem.Visible = False
                sep2 = sep2 + 1
            End If

            ' With presets 240, 230 and 220, stock 200 and reset off, this gives
            ' "240,230,220,200,0,E". settings_Load and EDOCsub read the line at fixed offsets 1,
            ' 5, 9, 13, 17 and 19. These line up only when each of the four numbers has exactly
            ' three digits.
            oset = High.Text + "," + Medium.Text + "," + Low.Text + "," + stock + "," + chkvalue + "," + EDOC
            'Write Textbox to file.
            oWrite = File.CreateText(Application.StartupPath + "\settings\settings.txt")

            oWrite.WriteLine(oset)
            ' Str puts a leading space before a non-negative number, e.g. " 12". Readers pass the
            ' line through Val, which ignores the space.
            oWrite.WriteLine(Str(NumUDmult.Value))
            oWrite.WriteLine(CBclockgen.Text)


            ' Only this clock generator name allows the low-LAN option. For any other name the box
            ' is cleared and locked, and the fourth line becomes 1.
            If CBclockgen.Text = "ICS9LPR310BGLF" Then

                cbDlowlan.Enabled = True
                If cbDlowlan.Checked = False Then
                    lowlanchk = 1
                    Tray.LowLanToolStripMenuItem.Enabled = False
                    Tray.LowLanToolStripMenuItem.Visible = False
                    ' A hidden low-LAN item is the fifth member of the second group, so hiding
                    ' high, low, medium, stock and low-LAN gives sep2 = 5.
                    sep2 = sep2 + 1
                Else
                    lowlanchk = 0
                    Tray.LowLanToolStripMenuItem.Enabled = True
                    Tray.LowLanToolStripMenuItem.Visible = True
                End If
            Else

                ' For other generators the low-LAN item is forced hidden without counting toward
                ' sep2.
                cbDlowlan.Enabled = False
                cbDlowlan.Checked = False
                Tray.LowLanToolStripMenuItem.Enabled = False
                Tray.LowLanToolStripMenuItem.Visible = False
                lowlanchk = 1
            End If
            'This is just a wil disable the spearator if their is not enough items to justify a seperator
            If sep1 = 5 Then
                Tray.ToolStripSeparator1.Visible = False
            Else
                Tray.ToolStripSeparator1.Visible = True
            End If

            If sep2 = 5 Then
                Tray.ToolStripSeparator2.Visible = False
            Else
                Tray.ToolStripSeparator2.Visible = True
            End If

            ' The low-LAN and flag lines are written last, after the branch above has settled
            ' lowlanchk. This keeps the file order: FSB line, multiplier, clock generator,
            ' low-LAN, flags.
            oWrite.WriteLine(lowlanchk)
            oWrite.WriteLine(checks)
            oWrite.Close()

        Else
            'Settings do not exist
            If CBclockgen.Items.Contains(CBclockgen.Text) = False Then
                MsgBox("Invalid Clock Generator")
                GoTo ex
            End If
            ' On a first save there is no file to take an enable flag from, so the line ends in E
            ' and overclocking starts enabled.
            stock = NumUDfsb.Value
            'Checkbox checked
            If chkreset.Checked = True Then
                chkvalue = 1
            Else
                chkvalue = 0
            End If
            oset = High.Text + "," + Medium.Text + "," + Low.Text + "," + stock + "," + chkvalue + ",E"
            'Write Textbox to file.

            oWrite = File.CreateText(Application.StartupPath + "\settings\settings.txt")
            oWrite.WriteLine(oset)
            oWrite.WriteLine(Str(NumUDmult.Value))
            oWrite.WriteLine(CBclockgen.Text)

            'Deactivate hidden buttons
            If CBclockgen.Text = "ICS9LPR310BGLF" Then
                cbDlowlan.Enabled = True
            Else
                cbDlowlan.Enabled = False
                cbDlowlan.Checked = False
                Tray.LowLanToolStripMenuItem.Enabled = False
                Tray.LowLanToolStripMenuItem.Visible = False
            End If
            ' Here the low-LAN count is taken before the flag boxes. It adds to sep2 whenever the
            ' box is unchecked, including when the clock generator does not allow the option.
            sep1 = 0
            sep2 = 0
            If cbDlowlan.Checked = False Then
                lowlanchk = 1
                Tray.LowLanToolStripMenuItem.Visible = False
                Tray.LowLanToolStripMenuItem.Enabled = False
                sep2 = sep2 + 1
            Else
                lowlanchk = 0
                Tray.LowLanToolStripMenuItem.Visible = True
                Tray.LowLanToolStripMenuItem.Enabled = True
            End If

            checks = ""
            If cbhibernate.Checked = True Then
                checks = "E"
                Tray.HibernateToolStripMenuItem.Visible = True
                Tray.HibernateToolStripMenuItem.Enabled = True
            Else
                checks = "D"
                Tray.HibernateToolStripMenuItem.Visible = False
                sep1 = sep1 + 1
            End If

            If cbhigh.Checked = True Then
                checks = checks + "E"
                Tray.HighToolStripMenuItem.Visible = True
                Tray.HighToolStripMenuItem.Enabled = True
            Else
                checks = checks + "D"
                Tray.HighToolStripMenuItem.Visible = False
                sep2 = sep2 + 1
            End If

            If cblogoff.Checked = True Then
                checks = checks + "E"
                Tray.LogoffToolStripMenuItem.Visible = True
                Tray.LogoffToolStripMenuItem.Enabled = True
            Else
                checks = checks + "D"
                Tray.LogoffToolStripMenuItem.Visible = False
                sep1 = sep1 + 1
            End If

            If cblow.Checked = True Then
                checks = checks + "E"
                Tray.LowToolStripMenuItem.Visible = True
                Tray.LowToolStripMenuItem.Enabled = True
            Else
                checks = checks + "D"
                Tray.LowToolStripMenuItem.Visible = False
                sep2 = sep2 + 1
            End If

            If cbmedium.Checked = True Then
                checks = checks + "E"
                Tray.MediumToolStripMenuItem.Visible = True
                Tray.MediumToolStripMenuItem.Enabled = True
            Else
                checks = checks + "D"
                Tray.MediumToolStripMenuItem.Visible = False
                sep2 = sep2 + 1
            End If

            If cbrestart.Checked = True Then
                checks = checks + "E"
                Tray.RestartToolStripMenuItem.Visible = True
                Tray.RestartToolStripMenuItem.Enabled = True
            Else
                checks = checks + "D"
                Tray.RestartToolStripMenuItem.Visible = False
                sep1 = sep1 + 1
            End If

            If cbSettings.Checked = True Then
                checks = checks + "E"
                Tray.SettingsToolStripMenuItem.Visible = True
                Tray.SettingsToolStripMenuItem.Enabled = True
            Else
                checks = checks + "D"
                Tray.SettingsToolStripMenuItem.Visible = False
            End If

            If cbshutdown.Checked = True Then
                checks = checks + "E"
                Tray.ShutdownToolStripMenuItem.Visible = True
                Tray.ShutdownToolStripMenuItem.Enabled = True
            Else
                checks = checks + "D"
                Tray.ShutdownToolStripMenuItem.Visible = False
                sep1 = sep1 + 1
            End If

            If cbsleep.Checked = True Then
                checks = checks + "E"
                Tray.SleepToolStripMenuItem.Visible = True
                Tray.SleepToolStripMenuItem.Enabled = True
            Else
                checks = checks + "D"
                Tray.SleepToolStripMenuItem.Visible = False
                sep1 = sep1 + 1
            End If

            If cbStock.Checked = True Then
                checks = checks + "E"
                Tray.StockToolStripMenuItem.Visible = True
                Tray.StockToolStripMenuItem.Enabled = True
            Else
                checks = checks + "D"
                Tray.StockToolStripMenuItem.Visible = False
                sep2 = sep2 + 1
            End If
            oWrite.WriteLine(lowlanchk)
            oWrite.WriteLine(checks)
            oWrite.Close()

            If CBclockgen.Text <> "ICS9LPR310BGLF" Then
                cbDlowlan.Enabled = False
                cbDlowlan.Checked = False
                Tray.LowLanToolStripMenuItem.Enabled = False
                Tray.LowLanToolStripMenuItem.Visible = False
                lowlanchk = 1
            End If

            ' The panel, the save and delete menu items and the task button are unlocked only once
            ' a settings file has been written. The GP button also needs gpedit.msc in the system
            ' directory.
            pnltrayset.Enabled = True
            SaveToolStripMenuItem.Enabled = True
            SaveAndExitToolStripMenuItem.Enabled = True
            DeleteSettingsToolStripMenuItem.Enabled = True
            If My.Computer.FileSystem.FileExists(sSystemRoot + "\gpedit.msc") Then btnGenGPO.Enabled = True Else btnGenGPO.Enabled = False
            btngenxml.Enabled = True
            If sep1 = 5 Then
                Tray.ToolStripSeparator1.Visible = False
            Else
                Tray.ToolStripSeparator1.Visible = True
            End If

            If sep2 = 5 Then
                Tray.ToolStripSeparator2.Visible = False
            Else
                Tray.ToolStripSeparator2.Visible = True
            End If
        End If
' Reached on success, on the invalid clock generator jump and on any runtime error; only the error
' case has a nonzero Err.Number.
ex:
        ' A failed save is reported, and a file that it left open is closed.
        If Err.Number <> 0 Then
            If oWrite IsNot Nothing Then oWrite.Close()
            MsgBox("Save error.  " + Err.Description)
        End If
    End Sub
    ''' <summary>
    ''' Toggles overclocking by flipping character 19 of the first settings line between E and D and
    ''' writing the file back. Disabling locks the settings tab and hides the FSB tray items;
    ''' enabling reloads the form from the file and shows them. A missing file, or a first field
    ''' that does not read as a number above 0, ends at ex, which offers the blank first-run form.
    ''' The Overclock menu item calls it.
    ''' </summary>
    Sub EDOCsub()

        If My.Computer.FileSystem.FileExists(Application.StartupPath + "\settings\settings.txt") = True Then

            oRead = File.OpenText(Application.StartupPath + "\settings\settings.txt")
            fsb = oRead.ReadLine()
            cpumult = oRead.ReadLine()
            ClockGen = oRead.ReadLine()
            lowlanchk = oRead.ReadLine()
            checks = oRead.ReadLine()
            oRead.Close()
            ' Val("240,230,...") reads 240. Text that does not start with digits gives 0 and the
            ' file is deleted as unreadable. The empty Then branch means only the failing case
            ' acts.
            If Val(Mid(fsb, 1, 3)) > 0 Then
            Else
                My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\settings\settings.txt")
                MsgBox("Read error.  Settings deleted.")
                ' The jump lands on the ex label inside the Else block, so a bad file and a
                ' missing file end at the same prompt.
                GoTo ex
            End If
            ' All five lines are rewritten, so the tray flags line is kept.
            oWrite = File.CreateText(Application.StartupPath + "\settings\settings.txt")
            If Mid(fsb, 19, 1) = "E" Then
                ' Keeps the first 18 characters and replaces the flag: "240,230,220,200,0,E"
                ' becomes "240,230,220,200,0,D". Anything after character 19 is not written back.
                oWrite.WriteLine(Mid(fsb, 1, 18) + "D")
                oWrite.WriteLine(cpumult)
                oWrite.WriteLine(ClockGen)
                oWrite.WriteLine(lowlanchk)
                oWrite.WriteLine(checks)
                ' Disabling hides the four FSB items, the low-LAN item and the first separator,
                ' whatever the flags line says.
                TabS.Enabled = False
                Tray.HighToolStripMenuItem.Enabled = False
                Tray.HighToolStripMenuItem.Visible = False
                Tray.MediumToolStripMenuItem.Enabled = False
                Tray.MediumToolStripMenuItem.Visible = False
                Tray.LowToolStripMenuItem.Enabled = False
                Tray.LowToolStripMenuItem.Visible = False
                Tray.StockToolStripMenuItem.Enabled = False
                Tray.StockToolStripMenuItem.Visible = False
                Tray.ToolStripSeparator1.Visible = False
                Tray.LowLanToolStripMenuItem.Enabled = False
                Tray.LowLanToolStripMenuItem.Visible = False
                OverclockToolStripMenuItem.Text = "Enable Overclocking"
                SaveToolStripMenuItem.Enabled = False
                SaveAndExitToolStripMenuItem.Enabled = False
            Else
                SaveToolStripMenuItem.Enabled = True
                SaveAndExitToolStripMenuItem.Enabled = True
                OverclockToolStripMenuItem.Text = "Disable Overclocking"
                oWrite.WriteLine(Mid(fsb, 1, 18) + "E")
                oWrite.WriteLine(cpumult)
                oWrite.WriteLine(ClockGen)
                oWrite.WriteLine(lowlanchk)
                oWrite.WriteLine(checks)
                CBclockgen.Text = ClockGen
                ' When the value changes, this assignment fires NumUDfsb_valuechanged, which
                ' resets slider ranges and positions to defaults. The lines below then overwrite
                ' them with the saved presets, so this assignment must stay ahead of them.
                NumUDfsb.Value = Mid(fsb, 13, 3)
                ' A changed multiplier fires NumUDmult_ValueChanged, which refreshes the CPU
                ' labels; they are also set explicitly below.
                NumUDmult.Value = Val(cpumult)
                If Val(Mid(fsb, 17, 1)) = 1 Then
                    chkreset.Checked = True
                Else
                    chkreset.Checked = False
                End If
                ' As in settings_Load the range is stock - 30 to stock + 100, e.g. stock 200 gives
                ' 170..300; assigning a saved preset outside that range throws.
                sbhigh.Minimum = Mid(fsb, 13, 3) - 30
                sbhigh.Maximum = Mid(fsb, 13, 3) + 100
                High.Text = Mid(fsb, 1, 3)
                sbhigh.Value = CInt(Mid(fsb, 1, 3))
                ' CPU label = preset FSB times multiplier, e.g. 240 × 12 = 2880.
                cpuhigh.Text = sbhigh.Value * Val(NumUDmult.Value)
                sbmedium.Minimum = Mid(fsb, 13, 3) - 30
                sbmedium.Maximum = Mid(fsb, 13, 3) + 100
                Medium.Text = Mid(fsb, 5, 3)
                sbmedium.Value = CInt(Mid(fsb, 5, 3))
                cpumed.Text = sbmedium.Value * Val(NumUDmult.Value)
                sblow.Minimum = Mid(fsb, 13, 3) - 30
                sblow.Maximum = Mid(fsb, 13, 3) + 100
                Low.Text = Mid(fsb, 9, 3)
                sblow.Value = CInt(Mid(fsb, 9, 3))
                cpulow.Text = sblow.Value * Val(NumUDmult.Value)
                TabS.Enabled = True
                ' Enabling shows the four FSB items and the first separator regardless of the
                ' stored flag letters.
                Tray.HighToolStripMenuItem.Enabled = True
                Tray.HighToolStripMenuItem.Visible = True
                Tray.MediumToolStripMenuItem.Enabled = True
                Tray.MediumToolStripMenuItem.Visible = True
                Tray.LowToolStripMenuItem.Enabled = True
                Tray.LowToolStripMenuItem.Visible = True
                Tray.StockToolStripMenuItem.Enabled = True
                Tray.StockToolStripMenuItem.Visible = True
                Tray.ToolStripSeparator1.Visible = True
                ' The low-LAN item is shown only for this clock generator with a stored 0;
                ' otherwise it stays hidden.
                If ClockGen = "ICS9LPR310BGLF" Then
                    If lowlanchk = 1 Then
                        cbDlowlan.Enabled = True
                        Tray.LowLanToolStripMenuItem.Enabled = False
                        Tray.LowLanToolStripMenuItem.Visible = False
                    Else
                        cbDlowlan.Enabled = True
                        Tray.LowLanToolStripMenuItem.Enabled = True
                        Tray.LowLanToolStripMenuItem.Visible = True
                    End If
                Else
                    cbDlowlan.Enabled = False
                    cbDlowlan.Checked = False
                    Tray.LowLanToolStripMenuItem.Enabled = False
                    Tray.LowLanToolStripMenuItem.Visible = False
                End If
            End If
            oWrite.Close()
        Else
ex:
            ' The reply is kept in chkvalue and compared with vbCancel.
            chkvalue = MsgBox("Settings not found or an error occured. Settings will now be shown.  Set your stock FSB and clock generator and click save.  Once save you can change the other settings.", MsgBoxStyle.OkCancel)
            pnltrayset.Enabled = False
            ' the if statement must come before next line or else the rest of sub will disable
            If chkvalue = vbCancel Then
                Exit Sub
            End If
            pnltrayset.Enabled = True
            ' Saveonly rejects any name missing from the clock generator list, so a save goes
            ' through only after a listed generator is picked.
            CBclockgen.Text = "Set me"
            NumUDmult.Value = 12
            chkreset.Checked = False
            TabS.Enabled = True
            btnGenGPO.Enabled = False
            btngenxml.Enabled = False
        End If

        ' fsb still holds the line read before the toggle. An E here means overclocking was just
        ' disabled, so the form closes; after enabling it stays open on the reloaded values. On
        ' the ex path fsb holds whatever an earlier method left in it.
        If Mid(fsb, 19, 1) = "E" Then Me.Close()


    End Sub
    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save.Click
        Saveonly()
    End Sub
    Public Sub checkgpo()
        'Checks whether the shutdown script is currently registered and updates chkreset and the GP button
        'This needs to be called every time the form is shown
        If My.Computer.FileSystem.FileExists(sSystemRoot + "\GroupPolicy\Machine\Scripts\scripts.ini") Then
            oRead = File.OpenText(sSystemRoot + "\GroupPolicy\Machine\Scripts\scripts.ini")
            fsb = oRead.ReadToEnd()
            oRead.Close()
            ' The entry counts as present when scripts.ini contains the full path of the batch
            ' file under the current program folder. While it is present the reset box is
            ' unchecked and locked. If scripts.ini is absent nothing on the form changes.
            If InStr(fsb, Application.StartupPath + "\settings\nottobeconfused.bat") > 0 Then
                chkreset.Enabled = False
                chkreset.Checked = False
                btnGenGPO.Text = "Delete GP entry"
            Else
                btnGenGPO.Text = "Generate GP entry"
                chkreset.Enabled = True
            End If

        End If
    End Sub


    ''' <summary>
    ''' Loads the form in this order: system paths, the clock generator list, task and shortcut
    ''' state, the saved settings, and finally the GP entry state. With no file, or with
    ''' overclocking disabled, the settings tab stays disabled and the slider values are not loaded.
    ''' </summary>
    Private Sub settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Fill settings
        sSystemRoot = Space(255)
        ' The API fills the space-padded buffer with the system directory, e.g.
        ' "C:\Windows\System32". MainDrive takes its first two characters, "C:", before any
        ' trimming.
        ret = GetSystemDirectory(sSystemRoot, 255)
        MainDrive = Mid(sSystemRoot, 1, 2)
        ' Every space is removed to strip the padding, then the last remaining character is cut.
        ' What is left is the directory used for gpedit.msc, tasks and GroupPolicy.
        sSystemRoot = Replace(sSystemRoot, " ", "")
        sSystemRoot = Mid(sSystemRoot, 1, Len(sSystemRoot) - 1)

        oRead = File.OpenText(Application.StartupPath + "\settings\clockgens.txt")
        Dim s As String = oRead.ReadToEnd
        ' Each CRLF-separated line of clockgens.txt becomes one combo item, so a trailing line
        ' break adds an empty item. This list also decides which names Saveonly accepts.
        Dim a As Array = Split(s, vbCrLf, , vbTextCompare)
        CBclockgen.Items.AddRange(a)
        CBclockgen.Sorted = True
        oRead.Close()

        'Check Overclock task
        If My.Computer.FileSystem.FileExists(sSystemRoot + "\tasks\overclock") Then
            btngenxml.Text = "Remove Task"
        Else
            btngenxml.Text = "Add Task"
        End If


        'Check GPedit.msc existence
        If My.Computer.FileSystem.FileExists(sSystemRoot + "\gpedit.msc") Then btnGenGPO.Enabled = True Else btnGenGPO.Enabled = False
        'Check Startup Shortcut presence
        If My.Computer.FileSystem.FileExists(MainDrive + "\ProgramData\Microsoft\Windows\Start Menu\Programs\Startup\SetFSBTray.lnk") = True Then
            chkTraystart.Checked = True
        Else
            chkTraystart.Checked = False
        End If
        'Check settings file existence
        If My.Computer.FileSystem.FileExists(Application.StartupPath + "\settings\settings.txt") Then
            'lets fill the seetings :)
            oRead = File.OpenText(Application.StartupPath + "\settings\settings.txt")
            fsb = oRead.ReadLine
            cpumult = oRead.ReadLine
            ClockGen = oRead.ReadLine
            ' The fourth line is converted to Integer. A missing line gives 0, an empty or
            ' non-numeric line raises InvalidCastException, and Load has no handler for it.
            lowlanchk = oRead.ReadLine
            checks = oRead.ReadLine
            cbDlowlan.Enabled = False
            'Set DS in case upgrading from 1.1.1 or less or file corruption
            If checks = "" Then checks = "EEEEEEEEEE"
            ' Letter n of checks sets the nth box. A flags line shorter than ten letters leaves
            ' the remaining boxes unchecked, because Mid returns "" past the end.
            If Mid(checks, 1, 1) = "E" Then cbhibernate.Checked = True Else cbhibernate.Checked = False
            If Mid(checks, 2, 1) = "E" Then cbhigh.Checked = True Else cbhigh.Checked = False
            If Mid(checks, 3, 1) = "E" Then cblogoff.Checked = True Else cblogoff.Checked = False
            If Mid(checks, 4, 1) = "E" Then cblow.Checked = True Else cblow.Checked = False
            If Mid(checks, 5, 1) = "E" Then cbmedium.Checked = True Else cbmedium.Checked = False
            If Mid(checks, 6, 1) = "E" Then cbrestart.Checked = True Else cbrestart.Checked = False
            If Mid(checks, 7, 1) = "E" Then cbSettings.Checked = True Else cbSettings.Checked = False
            If Mid(checks, 8, 1) = "E" Then cbshutdown.Checked = True Else cbshutdown.Checked = False
            If Mid(checks, 9, 1) = "E" Then cbsleep.Checked = True Else cbsleep.Checked = False
            If Mid(checks, 10, 1) = "E" Then cbStock.Checked = True Else cbStock.Checked = False

            If ClockGen = "ICS9LPR310BGLF" Then
                cbDlowlan.Enabled = True
                ' A stored 0 means the low-LAN item is shown, so the box is checked.
                If lowlanchk = 0 Then
                    cbDlowlan.Checked = True
                Else
                    cbDlowlan.Checked = False
                End If
            Else
                cbDlowlan.Enabled = False
                cbDlowlan.Checked = False
            End If
            oRead.Close()
            If Val(Mid(fsb, 17, 1)) = 1 Then
                chkreset.Checked = True
            Else
                chkreset.Checked = False
            End If
            ' Disabled settings stop here: the reset box is set, the GP state is checked and the
            ' tab is locked. The multiplier, clock generator and sliders keep the values they
            ' already had.
            If Mid(fsb, 19, 1) = "D" Then
                'Settings disabled
                OverclockToolStripMenuItem.Text = "Enable Overclock"
                checkgpo()

                TabS.Enabled = False
                Exit Sub
            Else
                'Settings enabled
                OverclockToolStripMenuItem.Text = "Disable Overclock"
            End If
            ' The multiplier is set before the FSB so the ValueChanged handlers compute CPU labels
            ' with the saved multiplier. Setting NumUDfsb then resets the sliders to defaults,
            ' which the lines below replace with the saved presets.
            NumUDmult.Value = Val(cpumult)
            CBclockgen.Text = ClockGen
            NumUDfsb.Value = Mid(fsb, 13, 3)
            If Val(Mid(fsb, 17, 1)) = 1 Then
                chkreset.Checked = True
            Else
                chkreset.Checked = False
            End If
            ' For stock 200 each slider spans 170 to 300. A saved preset outside that span makes
            ' the Value assignment throw, with no handler in Load.
            sbhigh.Minimum = Mid(fsb, 13, 3) - 30
            sbhigh.Maximum = Mid(fsb, 13, 3) + 100
            High.Text = Mid(fsb, 1, 3)
            sbhigh.Value = CInt(Mid(fsb, 1, 3))
            cpuhigh.Text = sbhigh.Value * Val(NumUDmult.Value)
            sbmedium.Minimum = Mid(fsb, 13, 3) - 30
            sbmedium.Maximum = Mid(fsb, 13, 3) + 100
            Medium.Text = Mid(fsb, 5, 3)
            sbmedium.Value = CInt(Mid(fsb, 5, 3))
            cpumed.Text = sbmedium.Value * Val(NumUDmult.Value)

            sblow.Minimum = Mid(fsb, 13, 3) - 30
            sblow.Maximum = Mid(fsb, 13, 3) + 100
            Low.Text = Mid(fsb, 9, 3)
            sblow.Value = CInt(Mid(fsb, 9, 3))
            cpulow.Text = sblow.Value * Val(NumUDmult.Value)
        Else
            OverclockToolStripMenuItem.Text = "Enable Overclock"
            TabS.Enabled = False
        End If

        ' checkgpo runs last because it may clear chkreset, overriding the reset flag just loaded.
        checkgpo()

    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub sbhigh_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles sbhigh.Scroll
        'multi-set
        High.Text = (sbhigh.Value)
        ' Label shows the slider value and the CPU label shows value times multiplier, e.g. 230 ×
        ' 12 = 2760.
        cpuhigh.Text = (sbhigh.Value * NumUDmult.Value)
    End Sub

    Private Sub sbmedium_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles sbmedium.Scroll
        'multi-set
        Medium.Text = (sbmedium.Value)
        cpumed.Text = (sbmedium.Value * NumUDmult.Value)
    End Sub

    Private Sub sblow_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles sblow.Scroll
        'multi-set
        Low.Text = (sblow.Value)
        cpulow.Text = (sblow.Value * NumUDmult.Value)
    End Sub


    Private Sub txmult_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same three products as NumUDmult_ValueChanged.
        cpuhigh.Text = (sbhigh.Value * NumUDmult.Value)
        cpumed.Text = (sbmedium.Value * NumUDmult.Value)
        cpulow.Text = (sblow.Value * NumUDmult.Value)
    End Sub

    Private Sub OverclockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverclockToolStripMenuItem.Click
        EDOCsub()
    End Sub

    Private Sub DeleteSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteSettingsToolStripMenuItem.Click
        ' Only OK deletes.
        chkvalue = MsgBox("Are you really sure you want to do that?", MsgBoxStyle.OkCancel)
        If chkvalue = vbOK Then
            My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\settings\settings.txt")
            ' Deleting hides the four FSB tray items and the first separator, then closes the
            ' form. The next load finds no file and keeps the settings tab disabled.
            Tray.HighToolStripMenuItem.Enabled = False
            Tray.HighToolStripMenuItem.Visible = False
            Tray.MediumToolStripMenuItem.Enabled = False
            Tray.MediumToolStripMenuItem.Visible = False
            Tray.LowToolStripMenuItem.Enabled = False
            Tray.LowToolStripMenuItem.Visible = False
            Tray.StockToolStripMenuItem.Enabled = False
            Tray.StockToolStripMenuItem.Visible = False
            Tray.ToolStripSeparator1.Visible = False
            MsgBox("Done!")
            Me.Close()
        End If
    End Sub

    Private Sub AutoOverclockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Saveonly()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub

    Private Sub NumUDmult_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUDmult.ValueChanged
        ' Recomputes all three CPU labels whenever the multiplier changes, so they follow the
        ' multiplier as well as the sliders.
        cpuhigh.Text = (sbhigh.Value * NumUDmult.Value)
        cpumed.Text = (sbmedium.Value * NumUDmult.Value)
        cpulow.Text = (sblow.Value * NumUDmult.Value)
    End Sub

    Private Sub SaveEx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveEx.Click
        ' Saveonly handles its own errors and returns normally, so the form closes even after a
        ' failed or refused save.
        Saveonly()
        Me.Close()
    End Sub

    Private Sub btnEOC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EDOCsub()
    End Sub

    Private Sub HowToToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HowToToolStripMenuItem.Click
        ' Opens the help page with whatever program is associated with .htm files.
        System.Diagnostics.Process.Start(Application.StartupPath + "\help\HOW TO.htm")
    End Sub

    Private Sub btnEOCexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds or removes a shutdown script entry in the machine Group Policy scripts.ini; the entry
    ''' runs a generated batch file that applies the stock FSB. The method copies scripts.ini to
    ''' temp.txt and splits its [Shutdown] and [Startup] sections into shutdown.txt and startup.txt.
    ''' It then edits the shutdown part, renumbering on removal or appending the next index on add,
    ''' and writes scripts.ini back from those two sections only. Removal also deletes matching
    ''' registry keys; adding opens gpedit.msc with instructions.
    ''' </summary>
    Private Sub btnGenGPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenGPO.Click
        Dim fso As New IWshRuntimeLibrary.FileSystemObjectClass()
        Dim myfolder As IWshRuntimeLibrary.Folder
        Dim path, temp, curline As String
        Dim nextindex As String
        Dim lines, elem As Integer
        Dim scriptissection, inshutdown, entryexists, instartup As Boolean
        Dim startup As String
        Dim slash, prefix As String

        'Setup Machine and Scripts folders if they dont exist
        If Dir(sSystemRoot + "\GroupPolicy\Machine", FileAttribute.Directory) = vbNullString Then
            myfolder = fso.CreateFolder(sSystemRoot + "\GroupPolicy\Machine")
            myfolder = fso.CreateFolder(sSystemRoot + "\GroupPolicy\Machine\Scripts")
            myfolder = Nothing
            fso = Nothing
        End If
        If Dir(sSystemRoot + "\GroupPolicy\Machine\Scripts", FileAttribute.Directory) = vbNullString Then
            myfolder = fso.CreateFolder(sSystemRoot + "\GroupPolicy\Machine\Scripts")
            myfolder = Nothing
            fso = Nothing
        End If

        'Create scripts.ini if it doesnt already exist
        If My.Computer.FileSystem.FileExists(sSystemRoot + "\GroupPolicy\Machine\Scripts\scripts.ini") = False Then
            ' A new empty scripts.ini is created and then marked hidden.
            oWrite = File.CreateText(sSystemRoot + "\GroupPolicy\Machine\Scripts\scripts.ini")
            oWrite.Close()
            SetAttr(sSystemRoot + "\GroupPolicy\Machine\Scripts\scripts.ini", FileAttribute.Hidden)
        End If

        'Begin converting
        oRead = File.OpenText(sSystemRoot + "\GroupPolicy\Machine\Scripts\scripts.ini")

        temp = oRead.ReadToEnd()
        oRead.Close()
        entryexists = False
        Dim answer As Integer
        ' answer stays 0 when no entry exists, so the vbNo test below can exit only after the user
        ' was asked.
        If InStr(temp, Application.StartupPath + "\settings\nottobeconfused.bat") > 0 Then
            answer = MsgBox("Are you sure?", MsgBoxStyle.YesNo)
            entryexists = True
        End If
        If answer = vbNo Then
            Exit Sub
        End If
        If entryexists = False Then
            ' Stock FSB is characters 13 to 15 of the first line, e.g. "200", and the clock
            ' generator is the third line. Both are offered for confirmation, and Cancel returns
            ' "", which exits.
            oRead = File.OpenText(Application.StartupPath + "\settings\settings.txt")
            stockfsb = oRead.ReadLine()
            stockfsb = Mid(stockfsb, 13, 3)
            oRead.ReadLine()
            ClockGen = oRead.ReadLine()
            oRead.Close()
            ClockGen = InputBox("Verify Clock Generator:", "GP entry creator", ClockGen)
            If ClockGen = "" Then Exit Sub
            stockfsb = InputBox("Verify Stock FSB:", "GP entry creator", stockfsb)
            If stockfsb = "" Then Exit Sub
            ' Both values go into a batch command line. A non-numeric FSB, or a clock generator
            ' holding & | < > ^ " or %, ends the operation before anything is written.
            If Not IsNumeric(stockfsb) OrElse ClockGen Like "*[&|<>^""%]*" Then Exit Sub
            'Create Notbeconfused.bat
            path = Application.StartupPath
            ' Quotes each folder name separately. "C:\Program Files\App" splits into C:, Program
            ' Files and App, and the join gives C:"\"Program Files"\"App. A closing quote is
            ' appended, Mid from 4 drops C:", and the drive is put back, giving C:\"Program
            ' Files"\"App". This relies on a two-character drive prefix.
            Dim arr As Array = Split(path, "\", , vbTextCompare)
            slash = String.Join("""\""", CType(arr, String()))
            slash = slash + """"
            slash = Mid(slash, 4)
            slash = Mid(Application.StartupPath, 1, 2) + slash
            oWrite = File.CreateText(Application.StartupPath + "\settings\nottobeconfused.bat")
            ' The batch starts the executable at realtime priority, waits for it to finish and
            ' exits, e.g. Start /realtime /wait C:\"App"\setfsb.exe -w00 -s200 -cg[name].
            oWrite.WriteLine("Start /realtime /wait " + slash + "\setfsb.exe -w00 -s" + stockfsb + " -cg[" + ClockGen + "]")
            oWrite.WriteLine("Exit")
            oWrite.Close()
        End If
        ' The work is done on a copy, so scripts.ini itself is rewritten only once, at the end.
        FileCopy(sSystemRoot + "\GroupPolicy\Machine\Scripts\scripts.ini", Application.StartupPath + "\settings\temp.txt")
        oRead = File.OpenText(Application.StartupPath + "\settings\temp.txt")
        temp = oRead.ReadToEnd()
        oRead.Close()
        'We have to find how long this is
        lines = 0
        ' The line count is the number of LF characters plus one, so the loops below read at least
        ' every line of the copy. Reads past the end return Nothing, which compares equal to "".
        For elem = 1 To Len(temp)
            fsb = Mid$(temp, elem, 1)
            If fsb = vbLf Then
                lines = lines + 1
            End If
        Next elem
        lines = lines + 1
        scriptissection = False
        Dim ShutdownWrite As New StreamWriter(Application.StartupPath + "\settings\shutdown.txt")
        oRead = File.OpenText(Application.StartupPath + "\settings\temp.txt")
        inshutdown = False
        For elem = 1 To lines
            curline = oRead.ReadLine()
            'Need to find [Shutdown] and put all lines in section to textfile and write empty lines
            If curline = "[Shutdown]" Then
                inshutdown = True
                scriptissection = True

            End If
            If curline = "[Startup]" Then
                inshutdown = False
            End If

            If inshutdown = True Then
                If curline = "" Then
                Else
                    ShutdownWrite.WriteLine(curline)
                End If

            End If
        Next elem

        oRead.Close()
        ShutdownWrite.Close()

        oRead = File.OpenText(Application.StartupPath + "\settings\temp.txt")
        Dim StartupWrite As New StreamWriter(Application.StartupPath + "\settings\startup.txt")
        instartup = False
        For elem = 1 To lines
            curline = oRead.ReadLine()
            ' Mirror of the loop above: startup.txt gets the [Startup] header and its nonblank
            ' lines until a [Shutdown] header.
            If curline = "[Startup]" Then
                instartup = True
            End If
            If curline = "[Shutdown]" Then
                instartup = False
            End If
            If instartup = True Then
                If curline = "" Then
                Else
                    StartupWrite.WriteLine(curline)
                End If

            End If
        Next elem
        StartupWrite.Close()
        oRead.Close()
        'ReadStartup
        oRead = File.OpenText(Application.StartupPath + "\settings\startup.txt")
        startup = oRead.ReadToEnd()
        oRead.Close()

        oRead = File.OpenText(Application.StartupPath + "\settings\shutdown.txt")
        temp = oRead.ReadToEnd()
        oRead.Close()
        'Lets work with shutdown
        lines = 0
        ' Each line of shutdown.txt was written with WriteLine, so this LF count equals its line
        ' count, header included.
        For elem = 1 To Len(temp)
            fsb = Mid$(temp, elem, 1)
            If fsb = vbLf Then
                lines = lines + 1
            End If
        Next elem
        Dim num, j, highest As Integer
        If entryexists = True Then
            'clean out entries
            oRead = File.OpenText(Application.StartupPath + "\settings\shutdown.txt")
            For j = 1 To lines
                curline = oRead.ReadLine
                ' The entry's index is the one or two leading digits of the line holding the batch
                ' path: "3CmdLine=..." gives 3 and "12CmdLine=..." gives 12. Setting j to lines
                ' stops the loop at the first match.
                If InStr(curline, Application.StartupPath + "\settings\nottobeconfused.bat") Then
                    If IsNumeric(Mid(curline, 1, 1)) Then
                        prefix = Mid(curline, 1, 1)
                    End If
                    If IsNumeric(Mid(curline, 1, 2)) Then
                        prefix = Mid(curline, 1, 2)
                    End If
                    j = lines
                End If
            Next
            oRead.Close()
            oRead = File.OpenText(Application.StartupPath + "\settings\shutdown.txt")
            ShutdownWrite = New System.IO.StreamWriter(Application.StartupPath + "\settings\shutdowndel.txt")
            ' The header is copied unchanged before the numbered lines are filtered.
            ShutdownWrite.WriteLine(oRead.ReadLine)
            For j = 1 To lines
                curline = oRead.ReadLine()
                ' Lines with the removed index are dropped, lower indices are kept and higher ones
                ' are lowered by one, e.g. removing 1 from entries 0, 1, 2 leaves 0, 1.
                If IsNumeric(Mid(curline, 1, 1)) Then
                    If Val(curline) < Val(prefix) Then
                        ShutdownWrite.WriteLine(curline)
                    ElseIf Val(curline) > Val(prefix) Then
                        ShutdownWrite.WriteLine(Val(curline) - 1 & Mid(curline, Len(CStr(Val(curline))) + 1))
                    End If
                End If
                ' Ends the loop once the file runs out, because lines also counted the header.
                If oRead.EndOfStream = True Then j = lines
            Next
            oRead.Close()
            ShutdownWrite.Close()
            FileCopy(Application.StartupPath + "\settings\shutdowndel.txt", Application.StartupPath + "\settings\shutdown.txt")
            My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\settings\shutdowndel.txt")
        End If
        'ReadShutDown
        num = 0
        oRead = File.OpenText(Application.StartupPath + "\settings\shutdown.txt")

        'Find the highest numbered item inthe section
        For j = 1 To lines
            curline = oRead.ReadLine
            ' Counts Parameters lines and keeps the index of the last one as highest. With
            ' 0Parameters= and 1Parameters= present, num is 2 and nextindex becomes 2; with no
            ' numbered entries highest stays 0 and nextindex is 1.
            If Mid(curline, 2, 11) = "Parameters=" Or Mid(curline, 3, 11) = "Parameters=" Then
                num = num + 1
                If IsNumeric(Mid(curline, 1, 1)) Then
                    highest = CInt(Val(Mid(curline, 1, 1)))
                End If
                If IsNumeric(Mid(curline, 1, 2)) Then
                    highest = CInt(Val(Mid(curline, 1, 2)))
                End If
            End If
        Next j
        oRead.Close()
        nextindex = highest + 1
        'Continues even if section is empty
        oRead = File.OpenText(Application.StartupPath + "\settings\shutdown.txt")
        temp = oRead.ReadToEnd
        oRead.Close()
        If entryexists = True Then

        Else
            ' If the file had a [Shutdown] header, the new pair is appended under it; otherwise a
            ' header and entry 0 are written. With entries 0 and 1 present, the added lines are
            ' "2CmdLine = " plus the batch path, then "2Parameters=".
            If scriptissection = True Then
                temp = vbNewLine + temp + nextindex + "CmdLine = " + Application.StartupPath + "\settings\nottobeconfused.bat" + vbNewLine + nextindex + "Parameters=" + vbNewLine + startup
            Else
                temp = vbNewLine + "[Shutdown]" + vbNewLine + temp + "0" + "CmdLine = " + Application.StartupPath + "\settings\nottobeconfused.bat" + vbNewLine + "0" + "Parameters=" + vbNewLine + startup
                nextindex = 0
            End If
        End If
        If entryexists = True Then
            'section is empty but the part above about [shutdown] is still working

            If num = 0 Then
                ' After removing the only entry num is 0, so the [Shutdown] header is dropped and
                ' only the startup section is written.
                temp = vbNewLine + startup
            Else
                temp = vbNewLine + temp + "" + startup
            End If
        End If
        ' The attribute is cleared first because opening a hidden file for overwrite throws
        ' UnauthorizedAccessException; the file is hidden again after writing.
        SetAttr(sSystemRoot + "\GroupPolicy\Machine\Scripts\scripts.ini", FileAttribute.Normal)
        Dim ScriptsWrite = New StreamWriter(sSystemRoot + "\GroupPolicy\Machine\Scripts\scripts.ini")
        ScriptsWrite.Write(temp)
        ScriptsWrite.Close()
        SetAttr(sSystemRoot + "\GroupPolicy\Machine\Scripts\scripts.ini", FileAttribute.Hidden)

        ' The three scratch files are deleted once scripts.ini has been written.
        My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\settings\shutdown.txt")
        My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\settings\startup.txt")
        My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\settings\temp.txt")


        path = Application.StartupPath
        path = Replace(path, "\", "\\")
        ' From here on errors are ignored, so a missing registry key does not stop the button
        ' update.
        On Error Resume Next
        If entryexists = True Then
            btnGenGPO.Text = "Generate GP entry"
            chkreset.Enabled = True
            ' Removal deletes the subkey for the removed index under both the Scripts and the
            ' State Group Policy branches in HKLM.
            My.Computer.Registry.LocalMachine.DeleteSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Group Policy\Scripts\Shutdown\0\" + prefix)
            My.Computer.Registry.LocalMachine.DeleteSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Group Policy\State\Machine\Scripts\Shutdown\0\" + prefix)
        Else
            chkreset.Enabled = False
            btnGenGPO.Text = "Delete GP entry"
            ' gpedit.msc is started from the program folder, and the message tells the user to
            ' open and confirm the last shutdown entry.
            System.Diagnostics.Process.Start(Application.StartupPath + "\gpedit.msc")
            MsgBox("GPedit.msc will now be shown.  Open ""Shutdown"" on the right, click the last entry in Shutdown and then click ""Edit"".  No actual editing is required.  Just click Ok and exit.  All Done!", MsgBoxStyle.SystemModal)
        End If
    End Sub

    ''' <summary>
    ''' Toggles a scheduled task named overclock that runs the FSB tool at logon and on session
    ''' unlock. Removing calls schtasks /delete. Adding asks for the clock generator and the FSB,
    ''' writes a task XML file, registers it with schtasks /Create and deletes the file. The caption
    ''' is switched before schtasks runs and goes back to Add Task when the user cancels.
    ''' </summary>
    Private Sub btngenxml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngenxml.Click
        Dim user As String
        ' My.User.Name gives the current Windows user, e.g. DOMAIN\name, which becomes the task
        ' principal.
        user = My.User.Name

        If My.Computer.FileSystem.FileExists(sSystemRoot + "\tasks\overclock") Then
            btngenxml.Text = "Add Task"
            ' /f skips schtasks' confirmation.
            Shell("schtasks.exe /delete /TN ""overclock"" /f", AppWinStyle.MinimizedFocus)
        Else
            btngenxml.Text = "Remove Task"
            ' The third settings line is the clock generator; the first two lines are skipped.
            oRead = File.OpenText(Application.StartupPath + "\settings\settings.txt")
            oRead.ReadLine()
            oRead.ReadLine()
            ClockGen = oRead.ReadLine()
            oRead.Close()
            ClockGen = InputBox("Verify Clock Generator:", "Overclock.xml creator", ClockGen)
            If ClockGen = "" Then
                btngenxml.Text = "Add Task"
            Else
                ' An empty reply, including Cancel, adds no task.
                fsb = InputBox("What FSB would you like used on start up?", "", Trim(Str(sbhigh.Value)))
                If fsb = "" Then
                    btngenxml.Text = "Add Task"
                    Exit Sub
                End If

                ' The XML is written to the program folder and removed once schtasks has read it.
                ' The high slider value was offered as the default FSB.
                oWrite = File.CreateText(Application.StartupPath + "\overclock.xml")
                ' write this to file
                oWrite.WriteLine("<?xml version=""1.0"" encoding=""UTF-16""?>")
                oWrite.WriteLine("<Task version=""1.2"" xmlns=""http://schemas.microsoft.com/windows/2004/02/mit/task"">")
                oWrite.WriteLine("  <RegistrationInfo>")
                oWrite.WriteLine("    <Date>2009-02-01T20:43:25.649</Date>")
                oWrite.WriteLine("    <Author>SetFSBTray</Author>")
                oWrite.WriteLine("  </RegistrationInfo>")
                ' Two triggers, logon and session unlock, so the FSB is reapplied each time the
                ' user returns.
                oWrite.WriteLine("  <Triggers>")
                oWrite.WriteLine("    <LogonTrigger>")
                oWrite.WriteLine("      <Enabled>true</Enabled>")
                oWrite.WriteLine("    </LogonTrigger>")
                oWrite.WriteLine("    <SessionStateChangeTrigger>")
                oWrite.WriteLine("      <Enabled>true</Enabled>")
                oWrite.WriteLine("      <StateChange>SessionUnlock</StateChange>")
                oWrite.WriteLine("    </SessionStateChangeTrigger>")
                oWrite.WriteLine("  </Triggers>")
                oWrite.WriteLine("  <Principals>")
                oWrite.WriteLine("    <Principal id=""Author"">")
                ' The task runs as this user with S4U logon at the highest available run level.
                ' IgnoreNew keeps a second trigger from starting another copy while one is still
                ' running.
                oWrite.WriteLine("      <UserId>" + user + "</UserId>")
                oWrite.WriteLine("      <LogonType>S4U</LogonType>")
                oWrite.WriteLine("      <RunLevel>HighestAvailable</RunLevel>")
                oWrite.WriteLine("    </Principal>")
                oWrite.WriteLine("  </Principals>")
                oWrite.WriteLine("  <Settings>")
                oWrite.WriteLine("    <IdleSettings>")
                oWrite.WriteLine("      <Duration>PT10M</Duration>")
                oWrite.WriteLine("      <WaitTimeout>PT1H</WaitTimeout>")
                oWrite.WriteLine("      <StopOnIdleEnd>false</StopOnIdleEnd>")
                oWrite.WriteLine("      <RestartOnIdle>false</RestartOnIdle>")
                oWrite.WriteLine("    </IdleSettings>")
                oWrite.WriteLine("    <MultipleInstancesPolicy>IgnoreNew</MultipleInstancesPolicy>")
                oWrite.WriteLine("    <DisallowStartIfOnBatteries>false</DisallowStartIfOnBatteries>")
                oWrite.WriteLine("    <StopIfGoingOnBatteries>false</StopIfGoingOnBatteries>")
                oWrite.WriteLine("    <AllowHardTerminate>true</AllowHardTerminate>")
                oWrite.WriteLine("    <StartWhenAvailable>false</StartWhenAvailable>")
                oWrite.WriteLine("    <RunOnlyIfNetworkAvailable>false</RunOnlyIfNetworkAvailable>")
                oWrite.WriteLine("    <AllowStartOnDemand>true</AllowStartOnDemand>")
                oWrite.WriteLine("    <Enabled>true</Enabled>")
                oWrite.WriteLine("    <Hidden>false</Hidden>")
                oWrite.WriteLine("    <RunOnlyIfIdle>false</RunOnlyIfIdle>")
                oWrite.WriteLine("    <WakeToRun>false</WakeToRun>")
                oWrite.WriteLine("    <ExecutionTimeLimit>P3D</ExecutionTimeLimit>")
                oWrite.WriteLine("    <Priority>7</Priority>")
                oWrite.WriteLine("  </Settings>")
                oWrite.WriteLine("  <Actions Context=""Author"">")
                oWrite.WriteLine("    <Exec>")
                oWrite.WriteLine("      <Command>""" + Application.StartupPath + "\setfsb.exe""</Command>")
                ' Escape turns &, <, >, quotes and apostrophes into XML entities, so typed input
                ' stays inside the Arguments element. FSB 240 gives -s240 -cg[name] -q -w00.
                oWrite.WriteLine("      <Arguments>-s" + System.Security.SecurityElement.Escape(fsb) + " -cg[" + System.Security.SecurityElement.Escape(ClockGen) + "] -q -w00</Arguments>")
                oWrite.WriteLine("    </Exec>")
                oWrite.WriteLine("  </Actions>")
                oWrite.WriteLine("</Task>")

                oWrite.Close()
                ' The third Shell argument waits for schtasks to finish, which must happen before
                ' the XML file is deleted on the next line.
                Shell("schtasks.exe /Create /xml """ + Application.StartupPath + "\overclock.xml"" /TN ""overclock""", AppWinStyle.MinimizedFocus, True)
                My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\overclock.xml")
            End If
        End If

    End Sub

    Private Sub btnopentask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnopentask.Click
        ' Opens Task Scheduler from the system directory.
        System.Diagnostics.Process.Start(sSystemRoot + "\taskschd.msc")

    End Sub

    Private Sub btnOpenGPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenGPO.Click
        ' Opens gpedit.msc from the program folder.
        System.Diagnostics.Process.Start(Application.StartupPath + "\gpedit.msc")
    End Sub

    ''' <summary>
    ''' Sets new default presets from the stock FSB. Each slider gets the range stock − 30 to stock
    ''' + 100, with presets at stock + 40, + 30 and + 20. Stock 200 gives 170..300 with 240, 230 and
    ''' 220; a stock of 100 is treated as 130, giving 100..230 with 170, 160 and 150. The handler
    ''' also unlocks the tray settings panel, and settings_Load and EDOCsub overwrite these defaults
    ''' afterwards.
    ''' </summary>
    Private Sub NumUDfsb_valuechanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUDfsb.ValueChanged

        Dim opt As Integer
        opt = CInt(NumUDfsb.Value)
        If opt = 100 Then opt = 130
        sbhigh.Minimum = opt - 30
        sbhigh.Maximum = opt + 100
        sbmedium.Minimum = opt - 30
        sbmedium.Maximum = opt + 100
        sblow.Minimum = opt - 30
        sblow.Maximum = opt + 100
        sbhigh.Value = opt + 40
        sbmedium.Value = opt + 30
        sblow.Value = opt + 20
        sbhigh.Enabled = True
        High.Text = sbhigh.Value
        cpuhigh.Text = NumUDmult.Value * sbhigh.Value
        sbmedium.Enabled = True
        Medium.Text = sbmedium.Value
        cpumed.Text = NumUDmult.Value * sbmedium.Value
        sblow.Enabled = True
        Low.Text = sblow.Value
        cpulow.Text = NumUDmult.Value * sblow.Value
        pnltrayset.Enabled = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Opens clockgens.txt with its associated program and blocks until that program exits. It
        ' then reloads the list so edits take effect, and Clear keeps the old items from being
        ' duplicated.
        System.Diagnostics.Process.Start(Application.StartupPath + "\settings\clockgens.txt").WaitForExit()
        oRead = File.OpenText(Application.StartupPath + "\settings\clockgens.txt")
        Dim s As String = oRead.ReadToEnd
        Dim a As Array = Split(s, vbCrLf, , vbTextCompare)
        CBclockgen.Items.Clear()
        CBclockgen.Items.AddRange(a)
        CBclockgen.Sorted = True
        oRead.Close()
    End Sub

    Private Sub SaveAndExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAndExitToolStripMenuItem.Click
        Saveonly()
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Saveonly()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Like SaveEx, this closes the form even after a failed or refused save.
        Saveonly()
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()

    End Sub
End Class
