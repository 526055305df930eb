''' <summary>
''' Runs a tray icon whose context menu sets the front-side bus by launching a helper executable
''' from the startup folder, and also offers restart, shut down, log off, hibernate and sleep. Each
''' handler reopens settings\settings.txt and reads it fresh. Line one packs four three-character
''' FSB presets plus flag characters, line two a CPU multiplier and line three a clock-generator
''' name for the helper's -cg[...] argument. Line four is a flag that, with one particular clock
''' generator, hides the LowLan item, and line five holds ten characters choosing which items show.
''' Load fills sSystemRoot, which the restart, shutdown, hibernate and sleep commands are built
''' from, so those rely on Load having run; the other fields are scratch space overwritten by
''' whichever handler runs next.
''' </summary>
Public Class Tray
    ''' <summary>
    ''' Holds the raw first settings line, and in the preset handlers is then overwritten with the
    ''' whole helper command line before it is shelled.
    ''' </summary>
    Dim setfsb As String
    Dim oRead As System.IO.StreamReader
    ''' <summary>
    ''' Reused for different things: a three-character FSB slice, the text of a Val result, or, in
    ''' the two settings-form openers, the entire first settings line.
    ''' </summary>
    Dim fsb As String
    Dim cpu As String
    Dim cpumult As String
    Dim clockgen As String
    ''' <summary>
    ''' ANSI GetSystemDirectory copies the system directory path into the caller's pre-sized string
    ''' buffer and returns the number of characters written.
    ''' </summary>
    Declare Function GetSystemDirectory Lib "kernel32" Alias "GetSystemDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
    Dim sSystemRoot As String
    Dim Ret As Long
    ''' <summary>
    ''' The fourth settings line is converted to a number when assigned here; a value of 1 hides the
    ''' LowLan item when the matching clock generator is configured.
    ''' </summary>
    Dim lowlancheck As Integer
    ''' <summary>
    ''' Ten characters from the fifth settings line, one per menu item in a fixed order; "E" shows
    ''' the item and anything else hides it.
    ''' </summary>
    Dim checks As String
    ''' <summary>
    ''' Counts of hidden items in the two menu groups, used by Load to hide a group's separator once
    ''' all five of its items are hidden.
    ''' </summary>
    Dim sep1 As Integer
    Dim sep2 As Integer
    Private Sub StockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockToolStripMenuItem.Click
        ' Any runtime error, such as a missing or unreadable settings file, jumps to the label at
        ' the end, so the click then does nothing and shows no message.
        On Error GoTo STOCK
        ContextMenuStrip1.Close()
        oRead = System.IO.File.OpenText(Application.StartupPath & "\settings\settings.txt") 'read ini file
        setfsb = oRead.ReadLine  'first line
        ' The multiplier line is read only to advance the reader, because the helper command needs
        ' the FSB and clock generator but not the multiplier.
        oRead.ReadLine()  'discard multplier
        clockgen = oRead.ReadLine  'clock gen
        oRead.Close()
        ' Characters 13 to 15 of line one are the stock preset; with a first line of "300 266 233
        ' 200 1 E" the slice is "200", giving "...\setfsb.exe -w00 -q -s200 -cg[name]".
        setfsb = Application.StartupPath & "\setfsb.exe -w00 -q -s" & Mid(setfsb, 13, 3) & " -cg[" & clockgen & "]"
        ' Wait is False, so the handler returns as soon as the helper has started and does not
        ' check its result.
        Shell(setfsb, AppWinStyle.NormalFocus, False)
STOCK:
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Hiding the notify icon before End takes it off the tray at once, since End stops the
        ' process without disposing the form's components.
        SetFSBTray.Visible = False
        End
    End Sub


    Private Sub LowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LowToolStripMenuItem.Click
        On Error GoTo LOW
        ContextMenuStrip1.Close()
        oRead = System.IO.File.OpenText(Application.StartupPath & "\settings\settings.txt") 'read ini file
        setfsb = oRead.ReadLine  'first line
        oRead.ReadLine()  'discard multplier
        clockgen = oRead.ReadLine  'clock gen
        oRead.Close()
        ' Characters 9 to 11 of line one hold the low preset; the command is otherwise built the
        ' same way as for the stock preset.
        setfsb = Application.StartupPath & "\setfsb.exe -w00 -q -s" & Mid(setfsb, 9, 3) & " -cg[" & clockgen & "]"
        Shell(setfsb, AppWinStyle.NormalFocus, False)
LOW:
    End Sub

    Private Sub MediumToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MediumToolStripMenuItem.Click
        On Error GoTo MED
        ContextMenuStrip1.Close()
        oRead = System.IO.File.OpenText(Application.StartupPath & "\settings\settings.txt") 'read ini file
        setfsb = oRead.ReadLine  'first line
        oRead.ReadLine()  'discard multplier
        clockgen = oRead.ReadLine  'clock gen
        oRead.Close()
        ' Characters 5 to 7 of line one hold the medium preset.
        setfsb = Application.StartupPath & "\setfsb.exe -w00 -q -s" & Mid(setfsb, 5, 3) & " -cg[" & clockgen & "]"
        Shell(setfsb, AppWinStyle.NormalFocus, False)
MED:
    End Sub

    Private Sub HighToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HighToolStripMenuItem.Click
        On Error GoTo HIGH
        ContextMenuStrip1.Close()
        oRead = System.IO.File.OpenText(Application.StartupPath & "\settings\settings.txt") 'read ini file
        setfsb = oRead.ReadLine  'first line
        oRead.ReadLine()  'discard multplier
        clockgen = oRead.ReadLine  'clock gen
        oRead.Close()
        ' Characters 1 to 3 of line one hold the high preset, the same slice Load and Opening test
        ' with Val to detect an unreadable file.
        setfsb = Application.StartupPath & "\setfsb.exe -w00 -q -s" & Mid(setfsb, 1, 3) & " -cg[" & clockgen & "]"
        Shell(setfsb, AppWinStyle.NormalFocus, False)
HIGH:
    End Sub

    Private Sub RestartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestartToolStripMenuItem.Click
        ' Without a settings file there is no stock FSB to restore, so the restart is issued
        ' directly.
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\settings\settings.txt") Then
            oRead = System.IO.File.OpenText(Application.StartupPath & "\settings\settings.txt") 'read ini file
            setfsb = oRead.ReadLine  'first line
            oRead.ReadLine()  'discard multplier
            clockgen = oRead.ReadLine  'clock gen
            oRead.Close()
            fsb = Mid(setfsb, 13, 3)
            ' The 17th character of line one is a flag; when it is 1 the stock FSB is applied
            ' before restarting, otherwise the machine restarts at the current FSB.
            If Mid(setfsb, 17, 1) = 1 Then
                ' Wait is True so the stock FSB has been written before shutdown.exe starts; -t 00
                ' then restarts with no countdown.
                Shell(Application.StartupPath & "\setfsb.exe -w00 -q -s" & fsb & " -cg[" & clockgen & "]", AppWinStyle.MinimizedFocus, True)
                Shell(sSystemRoot & "\shutdown.exe -t 00 -r", AppWinStyle.MinimizedFocus, False)
            Else
                Shell(sSystemRoot & "\shutdown.exe -t 00 -r", AppWinStyle.MinimizedFocus, False)
            End If
        Else
            Shell(sSystemRoot & "\shutdown.exe -t 00 -r", AppWinStyle.MinimizedFocus, False)
        End If
    End Sub


    Private Sub ShutdownToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShutdownToolStripMenuItem.Click
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\settings\settings.txt") Then
            oRead = System.IO.File.OpenText(Application.StartupPath & "\settings\settings.txt") 'read ini file
            setfsb = oRead.ReadLine  'first line
            oRead.ReadLine()  'discard multplier
            clockgen = oRead.ReadLine  'clock gen
            oRead.Close()
            ' Same stock slice as the restart handler, applied before a full power-off when
            ' character 17 is 1.
            fsb = Mid(setfsb, 13, 3)
            If Mid(setfsb, 17, 1) = 1 Then
                Shell(Application.StartupPath & "\setfsb.exe -w00 -q -s" & fsb & " -cg[" & clockgen & "]", AppWinStyle.MinimizedFocus, True)
                ' The -s switch powers off instead of restarting; the flow is otherwise identical
                ' to the restart handler.
                Shell(sSystemRoot & "\shutdown.exe -t 00 -s", AppWinStyle.MinimizedFocus, False)
            Else
                Shell(sSystemRoot & "\shutdown.exe -t 00 -s", AppWinStyle.MinimizedFocus, False)
            End If
        Else
            Shell(sSystemRoot & "\shutdown.exe -t 00 -s", AppWinStyle.MinimizedFocus, False)
        End If
    End Sub

    Private Sub HibernateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HibernateToolStripMenuItem.Click
        ' Hibernation is switched on, and the switch awaited, so the suspend call hibernates
        ' instead of sleeping.
        Shell("powercfg -h on", AppWinStyle.MinimizedFocus, True)
        Shell(sSystemRoot & "\rundll32.exe powrprof.dll,SetSuspendState", AppWinStyle.MinimizedFocus, False)
    End Sub


    ''' <summary>
    ''' Prepares the settings form's menu from the current file and shows it; here fsb receives the
    ''' whole first line, not an FSB slice.
    ''' </summary>
    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\settings\settings.txt") Then
            oRead = System.IO.File.OpenText(Application.StartupPath & "\settings\settings.txt") 'read ini file
            fsb = oRead.ReadLine
            ' A "D" at character 19 of line one means overclocking is switched off, so both save
            ' items are disabled and the toggle offers to enable it.
            If Mid(fsb, 19, 1) = "D" Then
                settings.OverclockToolStripMenuItem.Text = "Enable Overclocking"
                settings.SaveAndExitToolStripMenuItem.Enabled = False
                settings.SaveToolStripMenuItem.Enabled = False
            Else
                settings.OverclockToolStripMenuItem.Text = "Disable Overclocking"
                settings.SaveToolStripMenuItem.Enabled = True
                settings.SaveAndExitToolStripMenuItem.Enabled = True
            End If
            oRead.Close()
        Else
            settings.SaveAndExitToolStripMenuItem.Enabled = False
            settings.SaveToolStripMenuItem.Enabled = False
            settings.OverclockToolStripMenuItem.Text = "Enable Overclocking"
            ' With no settings file there is nothing to delete, so that item is disabled as well.
            settings.DeleteSettingsToolStripMenuItem.Enabled = False
        End If
        settings.Show()
        settings.Focus()
        ' Setting TopMost and clearing it straight away brings the form in front of other windows
        ' without leaving it pinned on top.
        settings.TopMost = True
        settings.TopMost = False
    End Sub

    ''' <summary>
    ''' Runs each time the menu is about to open, so changes saved from the settings form appear in
    ''' the labels without restarting the tray.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\settings\settings.txt") Then
            oRead = System.IO.File.OpenText(Application.StartupPath & "\settings\settings.txt") 'read ini file
            setfsb = oRead.ReadLine  'read first line
            cpumult = oRead.ReadLine  'read second line
            clockgen = oRead.ReadLine  'read 3rd line
            lowlancheck = oRead.ReadLine  'read 4th line
            oRead.Close()
            ' Overclocking switched off: every FSB preset item, the LowLan item and the first
            ' separator are hidden and disabled.
            If Mid(setfsb, 19, 1) = "D" Then
                HighToolStripMenuItem.Enabled = False
                HighToolStripMenuItem.Visible = False
                MediumToolStripMenuItem.Enabled = False
                MediumToolStripMenuItem.Visible = False
                LowToolStripMenuItem.Enabled = False
                LowToolStripMenuItem.Visible = False
                StockToolStripMenuItem.Enabled = False
                StockToolStripMenuItem.Visible = False
                ToolStripSeparator1.Visible = False
                LowLanToolStripMenuItem.Enabled = False
                LowLanToolStripMenuItem.Visible = False
            Else
                ' The Then branch is empty; Val returns 0 when the first three characters do not
                ' begin with a number, for example "abc" or an empty line, and that case deletes
                ' the file.
                If Val(Mid(setfsb, 1, 3)) > 0 Then
                Else
                    MsgBox("Read error.  Settings deleted.")
                    My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\settings\settings.txt")
                    Exit Sub
                End If
                ' The LowLan item is only offered for this one clock-generator name, and even then
                ' it is hidden when line four is 1.
                If clockgen = "ICS9LPR310BGLF" Then
                    If lowlancheck = 1 Then
                        LowLanToolStripMenuItem.Visible = False
                        LowLanToolStripMenuItem.Enabled = False
                    Else
                        LowLanToolStripMenuItem.Visible = True
                        LowLanToolStripMenuItem.Enabled = True
                    End If
                Else
                    LowLanToolStripMenuItem.Enabled = False
                    LowLanToolStripMenuItem.Visible = False
                End If
                ' Each preset label pairs the FSB with FSB times the multiplier; for "300" and a
                ' multiplier line of "9", Val gives 300 and the label reads "FSB:300 CPU:2700".
                fsb = Val(Mid(setfsb, 1, 3))   'gets fsb
                cpu = CDbl(fsb) * Val(cpumult) 'calcs cpu speed
                HighToolStripMenuItem1.Text = "FSB:" & fsb & " CPU:" & cpu
                fsb = Val(Mid(setfsb, 5, 3))   'gets fsb
                cpu = CDbl(fsb) * Val(cpumult) 'calcs cpu speed
                MediumToolStripMenuItem1.Text = "FSB:" & fsb & " CPU:" & cpu
                fsb = Val(Mid(setfsb, 9, 3))   'gets fsb
                cpu = CDbl(fsb) * Val(cpumult) 'calcs cpu speed
                LowToolStripMenuItem1.Text = "FSB:" & fsb & " CPU:" & cpu
                fsb = Val(Mid(setfsb, 13, 3))   'gets fsb
                cpu = CDbl(fsb) * Val(cpumult) 'calcs cpu speed
                StockToolStripMenuItem1.Text = "FSB:" & fsb & " CPU:" & cpu
            End If
        Else
            HighToolStripMenuItem.Enabled = False
            HighToolStripMenuItem.Visible = False
            MediumToolStripMenuItem.Enabled = False
            MediumToolStripMenuItem.Visible = False
            LowToolStripMenuItem.Enabled = False
            LowToolStripMenuItem.Visible = False
            StockToolStripMenuItem.Enabled = False
            StockToolStripMenuItem.Visible = False
            ToolStripSeparator1.Visible = False
            LowLanToolStripMenuItem.Enabled = False
            LowLanToolStripMenuItem.Visible = False
        End If
    End Sub


    Private Sub LogoffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoffToolStripMenuItem.Click
        Shell("logoff", AppWinStyle.MinimizedFocus, False)
    End Sub

    Private Sub Tray_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The helper executable is restored from the backup copy beside it when missing, so the
        ' preset commands have something to launch.
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\setfsb.exe") = False Then
            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\setfsb.bup", Application.StartupPath & "\setfsb.exe")
        End If
        ' The API writes into this 255-space buffer; the string must already have that length
        ' before the call.
        sSystemRoot = Space(255)
        Ret = GetSystemDirectory(sSystemRoot, 255)
        ' Removing the padding spaces leaves the path followed by the terminating null character,
        ' which the next line drops by cutting the final character.
        sSystemRoot = Replace(sSystemRoot, " ", "")
        sSystemRoot = Mid(sSystemRoot, 1, Len(sSystemRoot) - 1)
        ' A missing clock-generator list is restored from its backup copy; otherwise the settings
        ' form's clock-generator list is cleared.
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\settings\clockgens.txt") = False Then
            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\settings\clockgens.bup", Application.StartupPath & "\settings\clockgens.txt")
        Else
            settings.CBclockgen.Items.Clear()
        End If
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\settings\settings.txt") Then
            oRead = System.IO.File.OpenText(Application.StartupPath & "\settings\settings.txt") 'read ini file
            setfsb = oRead.ReadLine  'read first line
            cpumult = oRead.ReadLine  'read second line
            clockgen = oRead.ReadLine  'read 3rd line
            lowlancheck = oRead.ReadLine  'read 4th line
            checks = oRead.ReadLine  'read 5th line
            oRead.Close()
            ' Exit Sub leaves the remaining menu items at their designer state, so the visibility
            ' choices from line five are not applied while overclocking is off.
            If Mid(setfsb, 19, 1) = "D" Then
                HighToolStripMenuItem.Enabled = False
                HighToolStripMenuItem.Visible = False
                MediumToolStripMenuItem.Enabled = False
                MediumToolStripMenuItem.Visible = False
                LowToolStripMenuItem.Enabled = False
                LowToolStripMenuItem.Visible = False
                StockToolStripMenuItem.Enabled = False
                StockToolStripMenuItem.Visible = False
                ToolStripSeparator1.Visible = False
                LowLanToolStripMenuItem.Enabled = False
                LowLanToolStripMenuItem.Visible = False
                Exit Sub
            End If
            ' The same Val test used in Opening; a non-numeric start of line one deletes the
            ' settings file and stops further setup.
            If Val(Mid(setfsb, 1, 3)) > 0 Then
            Else
                MsgBox("Read error.  Settings deleted.")
                My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\settings\settings.txt")
                Exit Sub
            End If
            HighToolStripMenuItem.Enabled = True
            HighToolStripMenuItem.Visible = True
            MediumToolStripMenuItem.Enabled = True
            MediumToolStripMenuItem.Visible = True
            LowToolStripMenuItem.Enabled = True
            LowToolStripMenuItem.Visible = True
            StockToolStripMenuItem.Enabled = True
            StockToolStripMenuItem.Visible = True
            ToolStripSeparator1.Visible = True
            ' A fifth line that is empty or missing (ReadLine gives Nothing, which VB compares
            ' equal to "") shows all ten items.
            If checks = "" Then checks = "EEEEEEEEEE"
            ' sep1 counts hidden items among hibernate, log off, restart, shut down and sleep;
            ' sep2 counts hidden items among high, low, medium, stock and LowLan.
            sep1 = 0
            sep2 = 0
            If Mid(checks, 1, 1) = "E" Then
                HibernateToolStripMenuItem.Visible = True
            Else
                HibernateToolStripMenuItem.Visible = False
                sep1 = sep1 + 1
            End If
            If Mid(checks, 2, 1) = "E" Then
                HighToolStripMenuItem.Visible = True
            Else
                HighToolStripMenuItem.Visible = False
                sep2 = sep2 + 1
            End If
            If Mid(checks, 3, 1) = "E" Then
                LogoffToolStripMenuItem.Visible = True
            Else
                LogoffToolStripMenuItem.Visible = False
                sep1 = sep1 + 1
            End If
            If Mid(checks, 4, 1) = "E" Then
                LowToolStripMenuItem.Visible = True
            Else
                LowToolStripMenuItem.Visible = False
                sep2 = sep2 + 1
            End If
            If Mid(checks, 5, 1) = "E" Then
                MediumToolStripMenuItem.Visible = True
            Else
                MediumToolStripMenuItem.Visible = False
                sep2 = sep2 + 1
            End If
            If Mid(checks, 6, 1) = "E" Then
                RestartToolStripMenuItem.Visible = True
            Else
                RestartToolStripMenuItem.Visible = False
                sep1 = sep1 + 1
            End If
            ' Character 7 controls the settings item, which belongs to neither group, so hiding it
            ' changes neither counter.
            If Mid(checks, 7, 1) = "E" Then
                SettingsToolStripMenuItem.Visible = True
            Else
                SettingsToolStripMenuItem.Visible = False
            End If
            If Mid(checks, 8, 1) = "E" Then
                ShutdownToolStripMenuItem.Visible = True
            Else
                ShutdownToolStripMenuItem.Visible = False
                sep1 = sep1 + 1
            End If
            If Mid(checks, 9, 1) = "E" Then
                SleepToolStripMenuItem.Visible = True
            Else
                SleepToolStripMenuItem.Visible = False
                sep1 = sep1 + 1
            End If
            If Mid(checks, 10, 1) = "E" Then
                StockToolStripMenuItem.Visible = True
            Else
                StockToolStripMenuItem.Visible = False
                sep2 = sep2 + 1
            End If
            ' LowLan joins the second group's count whenever it is hidden, either because a
            ' different clock generator is set or because line four is 1.
            If clockgen = "ICS9LPR310BGLF" Then
                If lowlancheck = 1 Then
                    LowLanToolStripMenuItem.Visible = False
                    LowLanToolStripMenuItem.Enabled = False
                    sep2 = sep2 + 1
                Else
                    LowLanToolStripMenuItem.Visible = True
                    LowLanToolStripMenuItem.Enabled = True
                End If
            Else
                LowLanToolStripMenuItem.Enabled = False
                LowLanToolStripMenuItem.Visible = False
                sep2 = sep2 + 1
            End If
            ' Example: characters 2, 4, 5 and 10 not "E" plus a different clock generator make
            ' sep2 = 5, so only ToolStripSeparator2 is hidden.
            If sep1 = 5 Then ToolStripSeparator1.Visible = False
            If sep2 = 5 Then ToolStripSeparator2.Visible = False
            ' Fills the four preset labels exactly as Opening does, so they are correct before the
            ' menu first opens.
            fsb = Val(Mid(setfsb, 1, 3))   'gets fsb
            cpu = CDbl(fsb) * Val(cpumult) 'calcs cpu speed
            HighToolStripMenuItem1.Text = "FSB:" & fsb & " CPU:" & cpu
            fsb = Val(Mid(setfsb, 5, 3))   'gets fsb
            cpu = CDbl(fsb) * Val(cpumult) 'calcs cpu speed
            MediumToolStripMenuItem1.Text = "FSB:" & fsb & " CPU:" & cpu
            fsb = Val(Mid(setfsb, 9, 3))   'gets fsb
            cpu = CDbl(fsb) * Val(cpumult) 'calcs cpu speed
            LowToolStripMenuItem1.Text = "FSB:" & fsb & " CPU:" & cpu
            fsb = Val(Mid(setfsb, 13, 3))   'gets fsb
            cpu = CDbl(fsb) * Val(cpumult) 'calcs cpu speed
            StockToolStripMenuItem1.Text = "FSB:" & fsb & " CPU:" & cpu
        Else
            ' Without a settings file only the power and settings items remain available.
            HighToolStripMenuItem.Enabled = False
            HighToolStripMenuItem.Visible = False
            MediumToolStripMenuItem.Enabled = False
            MediumToolStripMenuItem.Visible = False
            LowToolStripMenuItem.Enabled = False
            LowToolStripMenuItem.Visible = False
            StockToolStripMenuItem.Enabled = False
            StockToolStripMenuItem.Visible = False
            ToolStripSeparator1.Visible = False
            LowLanToolStripMenuItem.Enabled = False
            LowLanToolStripMenuItem.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the tray icon opens the settings form with the same preparation as the
    ''' Settings menu item.
    ''' </summary>
    Private Sub SetFSBTray_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SetFSBTray.MouseDoubleClick
        'Trayicon
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\settings\settings.txt") Then
            oRead = System.IO.File.OpenText(Application.StartupPath & "\settings\settings.txt") 'read first line
            fsb = oRead.ReadLine
            If Mid(fsb, 19, 1) = "D" Then
                settings.OverclockToolStripMenuItem.Text = "Enable Overclocking"
                settings.SaveAndExitToolStripMenuItem.Enabled = False
                settings.SaveToolStripMenuItem.Enabled = False
            Else
                settings.OverclockToolStripMenuItem.Text = "Disable Overclocking"
                settings.SaveToolStripMenuItem.Enabled = True
                settings.SaveAndExitToolStripMenuItem.Enabled = True
            End If
            oRead.Close()
        Else
            settings.SaveAndExitToolStripMenuItem.Enabled = False
            settings.SaveToolStripMenuItem.Enabled = False
            settings.OverclockToolStripMenuItem.Text = "Enable Overclocking"
            settings.DeleteSettingsToolStripMenuItem.Enabled = False
        End If
        settings.Show()
        settings.Focus()
        settings.TopMost = True
        settings.TopMost = False
    End Sub

    Private Sub LowLanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LowLanToolStripMenuItem.Click
        'low lanparty
        On Error GoTo LanPartyL
        ContextMenuStrip1.Close()
        oRead = System.IO.File.OpenText(Application.StartupPath & "\settings\settings.txt") 'read ini file
        setfsb = oRead.ReadLine()  'first line
        oRead.ReadLine()  'second line
        clockgen = oRead.ReadLine  'clock gen
        oRead.Close()
        ' The LowLan item uses a fixed -s139 value rather than a slice of line one, so the first
        ' line read above does not affect the command.
        setfsb = Application.StartupPath & "\setfsb.exe -w00 -q -s139 -cg[" & clockgen & "]"
        Shell(setfsb, AppWinStyle.NormalFocus, False)
LanPartyL:
        ' Exit Sub sits after the label so that both the normal path and an error path leave from
        ' the same point.
        Exit Sub
    End Sub

    Private Sub SleepToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SleepToolStripMenuItem.Click
        ' Hibernation is switched off first so the suspend call enters sleep rather than
        ' hibernate, then switched back on; each waits for the one before it.
        Shell("powercfg -h off", AppWinStyle.MinimizedFocus, True)
        Shell(sSystemRoot & "\rundll32.exe powrprof.dll,SetSuspendState", AppWinStyle.MinimizedFocus, True)
        ' This last call does not wait, because the handler has nothing further to do after
        ' switching hibernation back on.
        Shell("powercfg -h on", AppWinStyle.MinimizedFocus, False)
    End Sub
End Class
