''' <summary>
''' The settings window's commands, through the program's own default settings and Tray, opened
''' from the tray's Settings item as a user does.
''' </summary>
Public Class SettingsTests
    ''' <summary>
    ''' Chip that most tests select. It must be listed in clockgens.txt, because Save refuses an
    ''' unlisted name (see AnUnlistedClockGeneratorSavesNothing).
    ''' </summary>
    Private Const ClockGen As String = "ICS9LPR310BGLF"
    ''' <summary>
    ''' Scripts file under the system folder, which StartTray makes the working directory. StartTray
    ''' deletes the GroupPolicy folder, so each test starts with no scripts.
    ''' </summary>
    Private ReadOnly ScriptsIni As String = SystemFolder & "/GroupPolicy/Machine/Scripts/scripts.ini"
    ''' <summary>
    ''' File that schtasks keeps for a task named overclock. If it exists when the window opens,
    ''' btngenxml reads Remove Task.
    ''' </summary>
    Private ReadOnly Task As String = SystemFolder & "/tasks/overclock"

    ''' <summary>
    ''' Starts a fresh tray on the given lines and opens the window through its Settings item. With
    ''' no lines there is no settings file, which is the first-run case.
    ''' </summary>
    Private Shared Function OpenSettings(ParamArray settingsLines As String()) As SetFSBTray.settings
        Return OpenSettings(StartTray(settingsLines))
    End Function

    ''' <summary>
    ''' After the click, the default form instance is the window the tray showed, so assertions see
    ''' what a user would.
    ''' </summary>
    Private Shared Function OpenSettings(ByVal tray As SetFSBTray.Tray) As SetFSBTray.settings
        tray.SettingsToolStripMenuItem.PerformClick()
        Return SetFSBTray.My.MyProject.Forms.settings
    End Function

    ''' <summary>
    ''' settings.txt as it is on disk after a save; index 4 is the ten-letter E/D flag line.
    ''' </summary>
    Private Shared Function Saved() As String()
        Return File.ReadAllLines(SettingsFile)
    End Function

    ''' <summary>
    ''' Clicks the button as a user does, with its tab page brought to the front first.
    ''' </summary>
    Private Shared Sub Press(ByVal button As Button)
        ' PerformClick does nothing for a control that cannot be selected, and a button on a tab
        ' page that is not in front is not visible. So the enclosing page is brought to the front
        ' first; a button outside any TabPage is clicked as it is.
        Dim page As Control = button.Parent
        Do Until page Is Nothing OrElse TypeOf page Is TabPage
            page = page.Parent
        Loop
        If page IsNot Nothing Then CType(page.Parent, TabControl).SelectedTab = CType(page, TabPage)
        button.PerformClick()
    End Sub

    ''' <summary>
    ''' Setting Value raises ValueChanged but not Scroll. Invoking the protected OnScroll afterwards
    ''' runs the window's Scroll handlers with a thumb position, as dragging would.
    ''' </summary>
    Private Shared Sub Scroll(ByVal bar As ScrollBar, ByVal value As Integer)
        bar.Value = value
        GetType(ScrollBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(bar, {New ScrollEventArgs(ScrollEventType.ThumbPosition, value)})
    End Sub

    <Fact>
    Public Sub LoadRestoresTheControlsFromTheFiles()
        ' First line: high, medium and low FSB, stock FSB, reset flag and E/D at column 19. Then
        ' come the multiplier, the clock generator, line four (0 here leaves cbDlowlan checked)
        ' and the ten menu flags.
        Dim window = OpenSettings("250,230,215,200,1,E", " 11", ClockGen, "0", "DEEEEEEEED")
        ' The drop-down holds the CRLF-separated names of clockgens.txt in sorted order.
        Assert.Equal(File.ReadAllText(AppFolder & "/settings/clockgens.txt").Split({vbCrLf}, StringSplitOptions.None).OrderBy(Function(c) c), window.CBclockgen.Items.Cast(Of String)())
        ' cpuhigh is high FSB times multiplier: 250 × 11 = 2750.
        Assert.Equal({ClockGen, "200", "11", "250", "230", "215", "2750"}, {window.CBclockgen.Text, window.NumUDfsb.Value.ToString(), window.NumUDmult.Value.ToString(), window.High.Text, window.Medium.Text, window.Low.Text, window.cpuhigh.Text})
        ' The high bar runs from stock - 30 to stock + 100, so 170 to 300 for stock 200.
        Assert.Equal({170, 300, 250}, {window.sbhigh.Minimum, window.sbhigh.Maximum, window.sbhigh.Value})
        Assert.True(window.chkreset.Checked AndAlso window.cbDlowlan.Checked AndAlso window.cbhigh.Checked)
        ' The first flag D clears cbhibernate and the last D clears cbStock. There is no shortcut
        ' yet, so tray start is unchecked.
        Assert.False(window.cbhibernate.Checked OrElse window.cbStock.Checked OrElse window.chkTraystart.Checked)
        Assert.Equal("Add Task", window.btngenxml.Text)
        Assert.True(window.btnGenGPO.Enabled)

        ' Same presets with CY28416 and no flag line. A task file and a Startup shortcut exist
        ' before the window opens, so the window must pick up both.
        Dim tray = StartTray("250,230,215,200,1,E", " 11", "CY28416", "0")
        Directory.CreateDirectory(Path.GetDirectoryName(Task))
        File.WriteAllText(Task, "")
        File.WriteAllText(Shortcut, "")
        window = OpenSettings(tray)
        Assert.Equal("Remove Task", window.btngenxml.Text)
        ' With no flag line cbStock is checked, and chkTraystart follows the shortcut's presence.
        Assert.True(window.chkTraystart.Checked AndAlso window.cbStock.Checked)
        ' For CY28416 the LowLan box is disabled and unchecked even though line four is 0, while
        ' for ClockGen it was checked.
        Assert.False(window.cbDlowlan.Enabled OrElse window.cbDlowlan.Checked)
    End Sub

    <Fact>
    Public Sub StockFsbMultiplierAndScrollBarsSetThePresets()
        Dim window = OpenSettings("240,230,220,200,1,E", " 12", ClockGen, "1", "EEEEEEEEEE")
        ' Raising the stock FSB from 200 to 210 moves the bar range to 180–310. Each preset rises
        ' by the same 10: 240, 230 and 220 become 250, 240 and 230.
        window.NumUDfsb.Value = 210
        Assert.Equal({180, 310, 250, 240, 230}, {window.sbhigh.Minimum, window.sbhigh.Maximum, window.sbhigh.Value, window.sbmedium.Value, window.sblow.Value})
        ' cpuhigh = 250 × 12 = 3000.
        Assert.Equal({"250", "3000"}, {window.High.Text, window.cpuhigh.Text})
        ' A stock FSB of 100 gives the low bar 100 to 230 and presets of 170, 160 and 150.
        window.NumUDfsb.Value = 100
        Assert.Equal({100, 230, 170, 160, 150}, {window.sblow.Minimum, window.sblow.Maximum, window.sbhigh.Value, window.sbmedium.Value, window.sblow.Value})
        ' Scroll rather than Value, so the labels and CPU texts update through the Scroll
        ' handlers.
        Scroll(window.sbmedium, 175)
        Scroll(window.sblow, 120)
        ' A new multiplier recomputes every CPU text: 175 × 10 = 1750, 120 × 10 = 1200, and high
        ' 170 × 10 = 1700.
        window.NumUDmult.Value = 10
        Assert.Equal({"175", "1750", "120", "1200", "1700"}, {window.Medium.Text, window.cpumed.Text, window.Low.Text, window.cpulow.Text, window.cpuhigh.Text})
    End Sub

    <Fact>
    Public Sub FirstRunEnableThenSaveWritesTheSettingsAndUnlocks()
        ' With no settings file the tabs stay disabled until overclocking is enabled.
        Dim window = OpenSettings()
        Assert.False(window.TabS.Enabled)
        ' The enable click finds no settings file and shows one message, answered OK. After it the
        ' tabs and the tray panel unlock.
        Using dialogs As New Dialogs("OK")
            window.OverclockToolStripMenuItem.PerformClick()
            Assert.Contains("Settings not found", dialogs.Seen.Single())
        End Using
        Assert.True(window.TabS.Enabled AndAlso window.pnltrayset.Enabled)
        window.NumUDfsb.Value = 210
        window.CBclockgen.Text = ClockGen
        ' Save writes presets that follow stock 210 (250, 240, 230) and reset 0, since chkreset
        ' was left unchecked. The rest is E, multiplier 12, the chosen chip, line four 1 and all
        ' flags E.
        Press(window.Save)
        Assert.Equal({"250,240,230,210,0,E", " 12", ClockGen, "1", "EEEEEEEEEE"}, Saved())
        Assert.True(window.SaveToolStripMenuItem.Enabled AndAlso window.DeleteSettingsToolStripMenuItem.Enabled AndAlso window.btngenxml.Enabled)
        ' The tray's preset items appear at once, without reopening its menu.
        Assert.True(SetFSBTray.My.MyProject.Forms.Tray.HighToolStripMenuItem.Available)
    End Sub

    <Fact>
    Public Sub FirstRunCancelLeavesTheWindowLocked()
        Dim window = OpenSettings()
        ' Cancel on the first-run message keeps both the tabs and the tray panel locked.
        Using New Dialogs("Cancel")
            window.OverclockToolStripMenuItem.PerformClick()
        End Using
        Assert.False(window.TabS.Enabled OrElse window.pnltrayset.Enabled)
    End Sub

    <Fact>
    Public Sub LaterSaveKeepsColumn19AndAppliesTheTrayFlagsAtOnce()
        ' X at column 19 is neither E nor D; a later save carries that character through
        ' unchanged.
        Dim window = OpenSettings("240,230,220,200,1,X", " 12", ClockGen, "1", "EEEEEEEEEE")
        window.cbhibernate.Checked = False
        window.cbsleep.Checked = False
        window.cbDlowlan.Checked = True
        window.chkreset.Checked = False
        ' Button3 saves like Save. Hibernate (flag 1) and sleep (flag 9) become D, the checked
        ' cbDlowlan writes 0 on line four, and the unchecked chkreset writes 0 before the X.
        Press(window.Button3)
        Assert.Equal({"240,230,220,200,0,X", " 12", ClockGen, "0", "DEEEEEEEDE"}, Saved())
        ' Saving updates the tray's items straight away.
        Dim tray = SetFSBTray.My.MyProject.Forms.Tray
        Assert.False(tray.HibernateToolStripMenuItem.Available OrElse tray.SleepToolStripMenuItem.Available)
        Assert.True(tray.LowLanToolStripMenuItem.Available AndAlso tray.LogoffToolStripMenuItem.Available)
    End Sub

    <Fact>
    Public Sub SavingAfterAllPresetsWereHiddenShowsTheSecondSeparatorAgain()
        Dim window = OpenSettings("240,230,220,200,1,E", " 12", ClockGen, "1", "EEEEEEEEEE")
        Dim tray = SetFSBTray.My.MyProject.Forms.Tray
        ' Unchecking all four preset boxes and saving hides the tray's second separator; checking
        ' one again and saving shows it.
        For Each box In {window.cbhigh, window.cbmedium, window.cblow, window.cbStock}
            box.Checked = False
        Next
        Press(window.Save)
        Assert.False(tray.ToolStripSeparator2.Available)
        window.cbhigh.Checked = True
        Press(window.Save)
        Assert.True(tray.ToolStripSeparator2.Available)
    End Sub

    <Fact>
    Public Sub AnUnlistedClockGeneratorSavesNothing()
        Dim window = OpenSettings("240,230,220,200,1,E", " 12", ClockGen, "1", "EEEEEEEEEE")
        ' The name is not in the list, so Save shows one error and leaves the file alone.
        ' Otherwise the unchecked high box would have made flag two D.
        window.CBclockgen.Text = "NOSUCHCHIP"
        window.cbhigh.Checked = False
        Using dialogs As New Dialogs("OK")
            Press(window.Save)
            Assert.Contains("Invalid Clock Generator", dialogs.Seen.Single())
        End Using
        Assert.Equal("EEEEEEEEEE", Saved()(4))
    End Sub

    <Fact>
    Public Sub SaveAndExitSavesAndClosesTheWindow()
        ' SaveEx, Button2 and the Save and Exit item each save and hide the window. The unchecked
        ' cbStock shows the save happened, as the tenth flag turns D.
        For Each click As Action(Of SetFSBTray.settings) In {Sub(w As SetFSBTray.settings) Press(w.SaveEx), Sub(w As SetFSBTray.settings) Press(w.Button2), Sub(w As SetFSBTray.settings) w.SaveAndExitToolStripMenuItem.PerformClick()}
            Dim window = OpenSettings("240,230,220,200,1,E", " 12", ClockGen, "1", "EEEEEEEEEE")
            window.cbStock.Checked = False
            click(window)
            Assert.Equal("EEEEEEEEED", Saved()(4))
            Assert.False(window.Visible)
        Next
    End Sub

    <Fact>
    Public Sub SaveCreatesOrDeletesTheStartupShortcut()
        Dim window = OpenSettings("240,230,220,200,1,E", " 12", ClockGen, "1", "EEEEEEEEEE")
        ' Saving with tray start checked writes the Startup shortcut aimed at setfsbtray.exe in
        ' the program folder, with a backslash path. Saving with it unchecked deletes the
        ' shortcut.
        window.chkTraystart.Checked = True
        Press(window.Save)
        Assert.Contains("TargetPath=" & AppFolder & "\setfsbtray.exe", File.ReadAllLines(Shortcut))
        window.chkTraystart.Checked = False
        Press(window.Save)
        Assert.False(File.Exists(Shortcut))
    End Sub

    <Fact>
    Public Sub DisableThenEnableOverclockingFlipsColumn19()
        ' Low lies below the stock FSB, which the settings window allows down to stock - 30.
        Dim window = OpenSettings("240,230,190,200,1,E", " 12", ClockGen, "0", "EDEEEEEEEE")
        Dim tray = SetFSBTray.My.MyProject.Forms.Tray
        ' With overclocking on, the item turns it off. Only column 19 changes, to D; the presets
        ' and LowLan leave the tray, and the window closes.
        window.OverclockToolStripMenuItem.PerformClick()
        Assert.Equal({"240,230,190,200,1,D", " 12", ClockGen, "0", "EDEEEEEEEE"}, Saved())
        Assert.False(tray.HighToolStripMenuItem.Available OrElse tray.LowLanToolStripMenuItem.Available)
        Assert.False(window.Visible)

        ' Reopened from the tray, the window is locked again. Enabling writes E and reloads the
        ' saved values: cpuhigh = 240 × 12 = 2880, and Low 190 stays below stock.
        tray.SettingsToolStripMenuItem.PerformClick()
        window = SetFSBTray.My.MyProject.Forms.settings
        Assert.False(window.TabS.Enabled)
        window.OverclockToolStripMenuItem.PerformClick()
        Assert.Equal({"240,230,190,200,1,E", " 12", ClockGen, "0", "EDEEEEEEEE"}, Saved())
        Assert.True(window.TabS.Enabled AndAlso window.SaveToolStripMenuItem.Enabled)
        Assert.Equal({"240", "2880", ClockGen, "190"}, {window.High.Text, window.cpuhigh.Text, window.CBclockgen.Text, window.Low.Text})
        Assert.True(tray.HighToolStripMenuItem.Available AndAlso tray.LowLanToolStripMenuItem.Available)
    End Sub

    <Fact>
    Public Sub DeleteSettingsAsksFirst()
        Dim window = OpenSettings("240,230,220,200,1,E", " 12", ClockGen, "1", "EEEEEEEEEE")
        ' Cancel on the confirmation keeps the file.
        Using New Dialogs("Cancel")
            window.DeleteSettingsToolStripMenuItem.PerformClick()
        End Using
        Assert.True(File.Exists(SettingsFile))
        ' This time OK answers the confirmation and then the Done! message, which is the second
        ' dialog seen.
        Using dialogs As New Dialogs("OK", "OK")
            window.DeleteSettingsToolStripMenuItem.PerformClick()
            Assert.Contains("Done!", dialogs.Seen(1))
        End Using
        Assert.False(File.Exists(SettingsFile))
        ' Deleting also hides the tray's presets and closes the window.
        Assert.False(SetFSBTray.My.MyProject.Forms.Tray.HighToolStripMenuItem.Available)
        Assert.False(window.Visible)
    End Sub

    <Fact>
    Public Sub GpEntryIsAddedBesideOthersThenRemovedWithRenumbering()
        Dim tray = StartTray("240,230,220,200,1,E", " 12", ClockGen, "1", "EEEEEEEEEE")
        Directory.CreateDirectory(Path.GetDirectoryName(ScriptsIni))
        ' Two Shutdown entries and one Startup entry exist before the window opens, so the button
        ' still offers to generate.
        File.WriteAllText(ScriptsIni, String.Join(vbCrLf, "[Shutdown]", "0CmdLine=C:\first.bat", "0Parameters=", "1CmdLine=C:\second.bat", "1Parameters=", "[Startup]", "0CmdLine=C:\start.bat", "0Parameters=", ""))
        Dim window = OpenSettings(tray)
        Assert.Equal("Generate GP entry", window.btnGenGPO.Text)
        ' The dialogs come in turn: the chip typed into the first input, FSB 195 into the second,
        ' then OK on the closing message.
        Using New Dialogs("OK=" & ClockGen, "OK=195", "OK")
            Press(window.btnGenGPO)
        End Using
        Dim bat As String = AppFolder & "/settings/nottobeconfused.bat"
        ' The batch file's first line calls the clock tool with -w00, the typed FSB and the chip.
        Assert.EndsWith("\setfsb.exe -w00 -s195 -cg[" & ClockGen & "]", File.ReadAllLines(bat)(0))
        Dim ini As String() = File.ReadAllLines(ScriptsIni).Where(Function(l) l <> "").ToArray()
        ' The new entry takes the next number, 2, after the last Shutdown entry and before
        ' [Startup]. Its first = has spaces around it, unlike the others.
        Assert.Equal({"[Shutdown]", "0CmdLine=C:\first.bat", "0Parameters=", "1CmdLine=C:\second.bat", "1Parameters=",
                      "2CmdLine = " & AppFolder & "\settings\nottobeconfused.bat", "2Parameters=",
                      "[Startup]", "0CmdLine=C:\start.bat", "0Parameters="}, ini)
        ' gpedit.msc is recorded once, in the program folder.
        Assert.Equal({"gpedit.msc"}, Recorded(AppFolder, "gpedit.msc"))
        Assert.Equal("Delete GP entry", window.btnGenGPO.Text)

        ' The entry is removed from among entries 0 to 10: those below it stay, those above it,
        ' two-digit ones too, move down.
        Dim entries As Func(Of IEnumerable(Of Integer), String()) = Function(names) names.SelectMany(Function(name, index) {index & "CmdLine=C:\" & name & ".bat", index & "Parameters="}).ToArray()
        Dim others As IEnumerable(Of Integer) = Enumerable.Range(0, 11).Where(Function(i) i <> 2)
        Dim lines As String() = entries(Enumerable.Range(0, 11))
        ' Slot 4 is 2CmdLine. Putting the program's own line there, taken from ini(5), sets its
        ' entry in the middle of eleven.
        lines(4) = ini(5)
        ' Each line gets a CR before the newline that WriteAllLines adds, and the three Startup
        ' lines follow. Removal has to read lines ending that way.
        File.WriteAllLines(ScriptsIni, {"[Shutdown]"}.Concat(lines).Concat({ini(7), ini(8), ini(9)}).Select(Function(l) l & vbCr))
        ' Yes confirms the removal.
        Using New Dialogs("Yes")
            Press(window.btnGenGPO)
        End Using
        ' Entries 0 and 1 keep their numbers, 3 to 10 move down one (two-digit 10 included), and
        ' [Startup] is left as it was.
        Assert.Equal({"[Shutdown]"}.Concat(entries(others)).Concat({"[Startup]", "0CmdLine=C:\start.bat", "0Parameters="}),
                     File.ReadAllLines(ScriptsIni).Where(Function(l) l <> ""))
        Assert.Equal("Generate GP entry", window.btnGenGPO.Text)
    End Sub

    <Fact>
    Public Sub GpEntryOnASystemWithoutScriptsCreatesThemWithEntry0()
        Dim window = OpenSettings("240,230,220,200,1,E", " 12", ClockGen, "1", "EEEEEEEEEE")
        ' With no scripts.ini the program creates one whose Shutdown section holds only entry 0.
        Using New Dialogs("OK=" & ClockGen, "OK=200", "OK")
            Press(window.btnGenGPO)
        End Using
        Assert.Equal({"[Shutdown]", "0CmdLine = " & AppFolder & "\settings\nottobeconfused.bat", "0Parameters="},
                     File.ReadAllLines(ScriptsIni).Where(Function(l) l <> "").ToArray())
    End Sub

    <Fact>
    Public Sub TaskIsAddedWithTheChosenFsbThenRemoved()
        Dim window = OpenSettings("240,230,220,200,1,E", " 12", ClockGen, "1", "EEEEEEEEEE")
        ' Two inputs, chip then FSB 235, and no closing message.
        Using New Dialogs("OK=" & ClockGen, "OK=235")
            Press(window.btngenxml)
        End Using
        ' The task file kept by schtasks carries the clock tool's arguments. The overclock.xml it
        ' was made from is gone from the program folder afterwards.
        Assert.Contains("<Arguments>-s235 -cg[" & ClockGen & "] -q -w00</Arguments>", File.ReadAllText(Task))
        Assert.False(File.Exists(AppFolder & "/overclock.xml"))
        Assert.Equal("Remove Task", window.btngenxml.Text)
        Press(window.btngenxml)
        ' Waits for the second schtasks record, the delete, before checking that the file is gone.
        Recorded(SystemFolder, "schtasks.exe", 2)
        Assert.False(File.Exists(Task))
        Assert.Equal("Add Task", window.btngenxml.Text)
    End Sub

    <Fact>
    Public Sub AnEmptyClockGeneratorAddsNoTask()
        Dim window = OpenSettings("240,230,220,200,1,E", " 12", ClockGen, "1", "EEEEEEEEEE")
        ' An empty chip answer stops after the first input: no task is made and the label stays
        ' Add Task.
        Using New Dialogs("OK=")
            Press(window.btngenxml)
        End Using
        Assert.False(File.Exists(Task))
        Assert.Equal("Add Task", window.btngenxml.Text)
    End Sub

    <Fact>
    Public Sub TaskSchedulerAndGroupPolicyEditorOpen()
        Dim window = OpenSettings("240,230,220,200,1,E", " 12", ClockGen, "1", "EEEEEEEEEE")
        ' taskschd.msc is recorded in the system folder and gpedit.msc in the program folder.
        Press(window.btnopentask)
        Press(window.btnOpenGPO)
        Assert.Equal({"taskschd.msc"}, Recorded(SystemFolder, "taskschd.msc"))
        Assert.Equal({"gpedit.msc"}, Recorded(AppFolder, "gpedit.msc"))
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramAndOkClosesIt()
        Dim window = OpenSettings()
        ' About opens the default AboutBox1, and its OK hides it again.
        window.AboutToolStripMenuItem.PerformClick()
        Dim about = SetFSBTray.My.MyProject.Forms.AboutBox1
        Assert.True(about.Visible)
        Assert.StartsWith("Version ", about.LabelVersion.Text)
        about.OKButton.PerformClick()
        Assert.False(about.Visible)
    End Sub

    <Fact>
    Public Sub ExitButtonsAndFileExitCloseTheWindow()
        ' Cancel, Button4 and File > Exit each hide the window and leave the flag line on disk as
        ' it was written.
        For Each click As Action(Of SetFSBTray.settings) In {Sub(w As SetFSBTray.settings) Press(w.Cancel), Sub(w As SetFSBTray.settings) Press(w.Button4), Sub(w As SetFSBTray.settings) w.ExitToolStripMenuItem.PerformClick()}
            Dim window = OpenSettings("240,230,220,200,1,E", " 12", ClockGen, "1", "EEEEEEEEEE")
            click(window)
            Assert.False(window.Visible)
            Assert.Equal("EEEEEEEEEE", Saved()(4))
        Next
    End Sub
End Class
