<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share. The runner runs from the tests' output folder, which is so the program's
''' folder; ./test lays out the stand-in drive /T, whose system folder the program must start in.
''' </summary>
Module TestBed
    Public ReadOnly AppFolder As String = Application.StartupPath
    Public Const SystemFolder As String = "/T/Windows/System32"
    Public ReadOnly SettingsFile As String = AppFolder & "/settings/settings.txt"
    Public Const Shortcut As String = "/T/ProgramData/Microsoft/Windows/Start Menu/Programs/Startup/SetFSBTray.lnk"

    ''' <summary>
    ''' Starts the program's default Tray afresh, as the program does, on the given settings.txt
    ''' lines (none: no settings file), with nothing left from another test: no stand-in records,
    ''' scheduled task, Group Policy scripts or Startup shortcut.
    ''' </summary>
    Public Function StartTray(ParamArray settingsLines As String()) As SetFSBTray.Tray
        Environment.CurrentDirectory = SystemFolder
        SetFSBTray.My.MyProject.Forms.Tray = Nothing
        SetFSBTray.My.MyProject.Forms.settings = Nothing
        For Each record As String In Directory.GetFiles(SystemFolder, "*.log").Concat(Directory.GetFiles(AppFolder, "*.log"))
            File.Delete(record)
        Next
        File.Delete(SettingsFile)
        File.Delete(Shortcut)
        For Each folder As String In {SystemFolder & "/tasks", SystemFolder & "/GroupPolicy"}
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Next
        If settingsLines.Length > 0 Then File.WriteAllText(SettingsFile, String.Join(vbCrLf, settingsLines) & vbCrLf)
        Dim tray As SetFSBTray.Tray = SetFSBTray.My.MyProject.Forms.Tray
        tray.Show()
        Return tray
    End Function

    ''' <summary>
    ''' The lines that the stand-in named recorded in the folder, once it has run; the program
    ''' starts most of them without waiting.
    ''' </summary>
    Public Function Recorded(ByVal folder As String, ByVal name As String, Optional ByVal lines As Integer = 1) As String()
        Dim log As String = Path.Combine(folder, name & ".log")
        Dim until As Date = Now.AddSeconds(20)
        Do While Now < until AndAlso (Not File.Exists(log) OrElse File.ReadAllLines(log).Length < lines)
            Threading.Thread.Sleep(100)
        Loop
        Threading.Thread.Sleep(300)
        Return If(File.Exists(log), File.ReadAllLines(log), New String() {})
    End Function
End Module
