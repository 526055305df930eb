''' <summary>
''' The tray menu's commands, through the program's own default Tray, on settings files written
''' here; what the program ran is read from the stand-ins' records.
''' </summary>
Public Class TrayTests
    ''' <summary>
    ''' High, medium, low and stock FSB, reset flag 1, and E at column 19 so overclocking is on.
    ''' </summary>
    Private Const Presets As String = "240,230,220,200,1,E"
    ''' <summary>
    ''' With line four 0, this is the chip for which LowLan appears.
    ''' </summary>
    Private Const ClockGen As String = "ICS9LPR310BGLF"

    <Fact>
    Public Sub StartRestoresFilesAndLabelsThePresets()
        ' Removing the clock tool and the chip list shows that start puts setfsb.exe back and
        ' copies clockgens.bup to clockgens.txt.
        File.Delete(AppFolder & "/setfsb.exe")
        File.Delete(AppFolder & "/settings/clockgens.txt")
        Dim tray = StartTray(Presets, " 12", ClockGen, "1", "EEEEEEEEEE")
        Assert.True(File.Exists(AppFolder & "/setfsb.exe"))
        Assert.Equal(File.ReadAllText(AppFolder & "/settings/clockgens.bup"), File.ReadAllText(AppFolder & "/settings/clockgens.txt"))
        ' Each label is FSB times the multiplier: 240 × 12 = 2880, down to stock 200 × 12 = 2400.
        Assert.Equal("FSB:240 CPU:2880", tray.HighToolStripMenuItem1.Text)
        Assert.Equal("FSB:230 CPU:2760", tray.MediumToolStripMenuItem1.Text)
        Assert.Equal("FSB:220 CPU:2640", tray.LowToolStripMenuItem1.Text)
        Assert.Equal("FSB:200 CPU:2400", tray.StockToolStripMenuItem1.Text)
        Assert.True(tray.HighToolStripMenuItem.Available)
        ' LowLan stays hidden because line four is 1.
        Assert.False(tray.LowLanToolStripMenuItem.Available)
    End Sub

    <Fact>
    Public Sub StartShowsTheItemsThatTheFlagsEnable()
        ' hibernate, high, logoff, low, medium, restart, settings, shutdown, sleep, stock
        Dim tray = StartTray(Presets, " 12", "CY28416", "1", "DEDDEDEDDE")
        ' Flags map by position to the items in the order listed above, and each D hides its item.
        Assert.Equal({False, True, False, False, True, False, True, False, False, True},
                     {tray.HibernateToolStripMenuItem.Available, tray.HighToolStripMenuItem.Available, tray.LogoffToolStripMenuItem.Available,
                      tray.LowToolStripMenuItem.Available, tray.MediumToolStripMenuItem.Available, tray.RestartToolStripMenuItem.Available,
                      tray.SettingsToolStripMenuItem.Available, tray.ShutdownToolStripMenuItem.Available, tray.SleepToolStripMenuItem.Available,
                      tray.StockToolStripMenuItem.Available})
        ' With this mix, separator 1 is hidden while separator 2 shows, as high, medium and stock
        ' remain.
        Assert.False(tray.ToolStripSeparator1.Available)
        Assert.True(tray.ToolStripSeparator2.Available)
    End Sub

    <Fact>
    Public Sub StartHidesTheSecondSeparatorWithAllPresetsHidden()
        ' Flags two, four, five and ten are D, so high, low, medium and stock are all hidden. That
        ' hides separator 2 while separator 1 still shows.
        Dim tray = StartTray(Presets, " 12", ClockGen, "1", "EDEDDEEEED")
        Assert.True(tray.ToolStripSeparator1.Available)
        Assert.False(tray.ToolStripSeparator2.Available)
    End Sub

    <Fact>
    Public Sub StartShowsEveryItemWithoutFlagsAndHidesThosePastAShortLine()
        ' With no flag line every item shows. A three-letter line covers hibernate, high and
        ' logoff, and items past it, such as low and stock, are hidden.
        Dim tray = StartTray(Presets, " 12", ClockGen, "1")
        Assert.True(tray.SleepToolStripMenuItem.Available AndAlso tray.StockToolStripMenuItem.Available)
        tray = StartTray(Presets, " 12", ClockGen, "1", "EEE")
        Assert.True(tray.LogoffToolStripMenuItem.Available)
        Assert.False(tray.LowToolStripMenuItem.Available OrElse tray.StockToolStripMenuItem.Available)
    End Sub

    <Fact>
    Public Sub StartWithOverclockingOffOrNoSettingsHidesThePresets()
        ' Overclocking off at column 19, or no settings file: presets, LowLan and separator 1 are
        ' hidden, while shutdown still shows.
        For Each lines As String() In {New String() {"240,230,220,200,1,D", " 12", ClockGen, "0", "EEEEEEEEEE"}, New String() {}}
            Dim tray = StartTray(lines)
            Assert.False(tray.HighToolStripMenuItem.Available OrElse tray.MediumToolStripMenuItem.Available OrElse
                         tray.LowToolStripMenuItem.Available OrElse tray.StockToolStripMenuItem.Available OrElse
                         tray.LowLanToolStripMenuItem.Available OrElse tray.ToolStripSeparator1.Available)
            Assert.True(tray.ShutdownToolStripMenuItem.Available)
        Next
    End Sub

    <Fact>
    Public Sub StartWithACorruptFirstLineDeletesTheSettings()
        ' A first line that does not parse brings one message, answered OK, and the file is
        ' deleted.
        Using dialogs As New Dialogs("OK")
            StartTray("abc,230,220,200,1,E", " 12", ClockGen, "1", "EEEEEEEEEE")
            Assert.Contains("Read error.  Settings deleted.", dialogs.Seen.Single())
        End Using
        Assert.False(File.Exists(SettingsFile))
    End Sub

    <Fact>
    Public Sub OpeningTheMenuRelabelsThePresetsFromTheFile()
        Dim tray = StartTray(Presets, " 12", ClockGen, "1", "EEEEEEEEEE")
        ' The file is rewritten behind the running tray with multiplier 10, line four 0 and no
        ' flag line. Showing the menu rereads it: 250 × 10 = 2500, 210 × 10 = 2100, and LowLan
        ' appears.
        File.WriteAllText(SettingsFile, "250,240,230,210,1,E" & vbCrLf & " 10" & vbCrLf & ClockGen & vbCrLf & "0" & vbCrLf)
        tray.ContextMenuStrip1.Show(0, 0)
        tray.ContextMenuStrip1.Close()
        Assert.Equal("FSB:250 CPU:2500", tray.HighToolStripMenuItem1.Text)
        Assert.Equal("FSB:210 CPU:2100", tray.StockToolStripMenuItem1.Text)
        Assert.True(tray.LowLanToolStripMenuItem.Available)
    End Sub

    <Fact>
    Public Sub PresetsAskTheClockToolForTheirFsb()
        Dim tray = StartTray(Presets, " 12", ClockGen, "1", "EEEEEEEEEE")
        Dim items = {tray.HighToolStripMenuItem, tray.MediumToolStripMenuItem, tray.LowToolStripMenuItem, tray.StockToolStripMenuItem}
        ' The tray does not wait for the clock tool, so each click waits for its own record line
        ' before the next. This keeps the log in click order.
        For i As Integer = 0 To 3
            items(i).PerformClick()
            Recorded(AppFolder, "setfsb.exe", i + 1)
        Next
        Assert.Equal({"240", "230", "220", "200"}.Select(Function(fsb) "setfsb.exe FSB " & fsb & " clock generator " & ClockGen),
                     Recorded(AppFolder, "setfsb.exe", 4))
    End Sub

    <Fact>
    Public Sub LowLanShowsOnlyForItsClockGeneratorAndSets139()
        ' LowLan needs both ClockGen and line four 0. ClockGen with 1, or CY28416 with 0, keeps it
        ' hidden.
        Assert.False(StartTray(Presets, " 12", ClockGen, "1", "EEEEEEEEEE").LowLanToolStripMenuItem.Available)
        Assert.False(StartTray(Presets, " 12", "CY28416", "0", "EEEEEEEEEE").LowLanToolStripMenuItem.Available)
        Dim tray = StartTray(Presets, " 12", ClockGen, "0", "EEEEEEEEEE")
        Assert.True(tray.LowLanToolStripMenuItem.Available)
        ' The item sets FSB 139 on the same chip.
        tray.LowLanToolStripMenuItem.PerformClick()
        Assert.Equal({"setfsb.exe FSB 139 clock generator " & ClockGen}, Recorded(AppFolder, "setfsb.exe"))
    End Sub

    <Fact>
    Public Sub RestartAndShutdownSetTheStockFsbFirstWhenAsked()
        Dim tray = StartTray(Presets, " 12", ClockGen, "1", "EEEEEEEEEE")
        ' Reset flag 1: restart runs the clock tool at stock FSB 200 first.
        tray.RestartToolStripMenuItem.PerformClick()
        ' The clock tool has finished before the restart is asked for.
        Assert.Equal({"setfsb.exe FSB 200 clock generator " & ClockGen}, File.ReadAllLines(AppFolder & "/setfsb.exe.log"))
        Assert.Equal({"shutdown.exe -t 00 -r"}, Recorded(SystemFolder, "shutdown.exe"))
        ' Shutdown likewise adds a second clock-tool line before its -s call.
        tray.ShutdownToolStripMenuItem.PerformClick()
        Assert.Equal(2, File.ReadAllLines(AppFolder & "/setfsb.exe.log").Length)
        Assert.Equal("shutdown.exe -t 00 -s", Recorded(SystemFolder, "shutdown.exe", 2).Last())
    End Sub

    <Fact>
    Public Sub RestartAndShutdownGoStraightWithoutTheResetFlagOrSettings()
        ' With reset flag 0, or no settings, neither command runs the clock tool. The two shutdown
        ' records are sorted because their order is not fixed.
        For Each lines As String() In {New String() {"240,230,220,200,0,E", " 12", ClockGen, "1", "EEEEEEEEEE"}, New String() {}}
            Dim tray = StartTray(lines)
            tray.RestartToolStripMenuItem.PerformClick()
            tray.ShutdownToolStripMenuItem.PerformClick()
            Assert.Equal({"shutdown.exe -t 00 -r", "shutdown.exe -t 00 -s"}, Recorded(SystemFolder, "shutdown.exe", 2).OrderBy(Function(l) l))
            Assert.False(File.Exists(AppFolder & "/setfsb.exe.log"))
        Next
    End Sub

    <Fact>
    Public Sub HibernateAndSleepSwitchHibernationAndSuspend()
        ' Hibernate turns hibernation on, then suspends.
        StartTray().HibernateToolStripMenuItem.PerformClick()
        Assert.Equal({"powercfg -h on"}, Recorded(SystemFolder, "powercfg"))
        Assert.Equal({"rundll32.exe powrprof.dll,SetSuspendState"}, Recorded(SystemFolder, "rundll32.exe"))
        ' Sleep has switched hibernation off and suspended before it returns to switch it back on.
        StartTray().SleepToolStripMenuItem.PerformClick()
        ' Read straight from the logs: off comes first and the one suspend is already recorded.
        ' Recorded then waits for the later on.
        Assert.Equal("powercfg -h off", File.ReadAllLines(SystemFolder & "/powercfg.log")(0))
        Assert.Equal({"rundll32.exe powrprof.dll,SetSuspendState"}, File.ReadAllLines(SystemFolder & "/rundll32.exe.log"))
        Assert.Equal({"powercfg -h off", "powercfg -h on"}, Recorded(SystemFolder, "powercfg", 2))
    End Sub

    <Fact>
    Public Sub LogoffLogsOff()
        StartTray().LogoffToolStripMenuItem.PerformClick()
        Assert.Equal({"logoff"}, Recorded(SystemFolder, "logoff"))
    End Sub

    ''' <summary>
    ''' Exit ends the process, so the test runs itself again in a child runner that clicks it.
    ''' </summary>
    <Fact>
    Public Sub ExitHidesTheIconAndEnds()
        ' The child writes this marker: the icon's visibility from ProcessExit, or still running
        ' if Exit returned.
        Dim marker As String = AppFolder & "/exit.txt"
        ' The variable set below for the child run selects this branch.
        If Environment.GetEnvironmentVariable("SETFSB_EXIT_CHILD") = "1" Then
            Dim tray = StartTray()
            ' ProcessExit fires as Exit ends the process, and records whether the icon was hidden
            ' first.
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() File.WriteAllText(marker, "icon visible: " & tray.SetFSBTray.Visible)
            tray.ExitToolStripMenuItem.PerformClick()
            File.WriteAllText(marker, "still running")
            Return
        End If
        ' Parent run: the child is this same test in xunit.console under mono. -noappdomain keeps
        ' the test in the runner's own process, which is the process Exit ends.
        File.Delete(marker)
        Dim child As New ProcessStartInfo("mono", String.Format("""{0}/xunit.console.exe"" ""{0}/SetFSBTray.Tests.dll"" -noappdomain -method {1}.{2}", AppFolder, GetType(TrayTests).FullName, NameOf(ExitHidesTheIconAndEnds))) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        child.EnvironmentVariables("SETFSB_EXIT_CHILD") = "1"
        Using runner As Process = Process.Start(child)
            Dim output As String = runner.StandardOutput.ReadToEnd()
            ' The child must end within 60 seconds and without the runner's Finished: summary, so
            ' by Exit rather than by the test returning.
            Assert.True(runner.WaitForExit(60000))
            Assert.DoesNotContain("Finished:", output)
        End Using
        ' The icon was hidden before the process ended.
        Assert.Equal("icon visible: False", File.ReadAllText(marker))
    End Sub

    <Fact>
    Public Sub SettingsItemAndDoubleClickOpenTheSettingsWindow()
        ' Overclocking off (D): the window offers Enable Overclock and its save items are off.
        ' With E it offers Disable Overclock with save on; with no settings, delete and save are
        ' off.
        Dim tray = StartTray("240,230,220,200,1,D", " 12", ClockGen, "1", "EEEEEEEEEE")
        tray.SettingsToolStripMenuItem.PerformClick()
        Dim window = SetFSBTray.My.MyProject.Forms.settings
        Assert.True(window.Visible)
        Assert.StartsWith("Enable Overclock", window.OverclockToolStripMenuItem.Text)
        Assert.False(window.SaveToolStripMenuItem.Enabled OrElse window.SaveAndExitToolStripMenuItem.Enabled)

        tray = StartTray(Presets, " 12", ClockGen, "1", "EEEEEEEEEE")
        ' Double-clicking the icon opens the same default window as the menu item.
        DoubleClick(tray)
        window = SetFSBTray.My.MyProject.Forms.settings
        Assert.True(window.Visible)
        Assert.StartsWith("Disable Overclock", window.OverclockToolStripMenuItem.Text)
        Assert.True(window.SaveToolStripMenuItem.Enabled AndAlso window.SaveAndExitToolStripMenuItem.Enabled)

        tray = StartTray()
        DoubleClick(tray)
        window = SetFSBTray.My.MyProject.Forms.settings
        Assert.False(window.DeleteSettingsToolStripMenuItem.Enabled OrElse window.SaveToolStripMenuItem.Enabled)
    End Sub

    ''' <summary>
    ''' NotifyIcon has no public way to raise a double-click. So its protected OnMouseDoubleClick is
    ''' invoked on the tray's icon with a left-button event of two clicks.
    ''' </summary>
    Private Shared Sub DoubleClick(ByVal tray As SetFSBTray.Tray)
        GetType(Windows.Forms.NotifyIcon).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(tray.SetFSBTray, {New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 2, 0, 0, 0)})
    End Sub
End Class
