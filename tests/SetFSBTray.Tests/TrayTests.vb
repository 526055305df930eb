''' <summary>
''' The tray menu's jobs, through the program's own default Tray.
''' </summary>
Public Class TrayTests

    <Fact>
    Public Sub StartRestoresFilesAndLabelsThePresets()
        File.Delete(AppFolder & "/setfsb.exe")
        File.Delete(AppFolder & "/settings/clockgens.txt")
        Dim tray = StartTray("240,230,220,200,1,E", " 12", "ICS9LPR310BGLF", "1", "EEEEEEEEEE")
        Assert.True(File.Exists(AppFolder & "/setfsb.exe"))
        Assert.Equal(File.ReadAllText(AppFolder & "/settings/clockgens.bup"), File.ReadAllText(AppFolder & "/settings/clockgens.txt"))
        Assert.Equal("FSB:240 CPU:2880", tray.HighToolStripMenuItem1.Text)
        Assert.Equal("FSB:230 CPU:2760", tray.MediumToolStripMenuItem1.Text)
        Assert.Equal("FSB:220 CPU:2640", tray.LowToolStripMenuItem1.Text)
        Assert.Equal("FSB:200 CPU:2400", tray.Stocktoolstripmenuitem1.Text)
        Assert.True(tray.HighToolStripMenuItem.Available)
    End Sub
End Class
