' Stand-in for the Windows programs that SetFSBTray runs, none of which is on this machine: the
' clock tool setfsb.exe (a device program), and shutdown.exe, rundll32.exe, powercfg, logoff,
' schtasks.exe, gpedit.msc and taskschd.msc. One program serves them all: it is copied under each
' name and acts by the name it runs under. Each call is recorded as a line in <name>.log beside
' the copy, so that a user can read what was asked.
Module WindowsTools

    Function Main(ByVal args As String()) As Integer
        Dim self As String = System.Reflection.Assembly.GetEntryAssembly().Location
        Dim name As String = Path.GetFileName(self).ToLowerInvariant()
        Dim folder As String = Path.GetDirectoryName(self)
        Dim record As String = String.Join(" ", args)
        Dim result As Integer = 0
        Select Case name
            Case "setfsb.exe"
                ' The clock tool sets the FSB given by -s<FSB> on the clock generator -cg[<name>].
                Dim fsb As Match = Match.Empty, clockgen As Match = Match.Empty
                For Each arg As String In args
                    If Not fsb.Success Then fsb = Regex.Match(arg, "^-s(\d+)$")
                    If Not clockgen.Success Then clockgen = Regex.Match(arg, "^-cg\[(.+)\]$")
                Next
                If Not fsb.Success OrElse Not clockgen.Success Then
                    Console.Error.WriteLine("setfsb: needs -s<FSB> and -cg[<clock generator>], got: " & record)
                    record = "refused: " & record
                    result = 1
                Else
                    record = "FSB " & fsb.Groups(1).Value & " clock generator " & clockgen.Groups(1).Value
                End If
            Case "schtasks.exe"
                ' /Create /xml <file> /TN <name> keeps the task file as tasks\<name> in the system
                ' folder; /delete /TN <name> /f removes it.
                Dim task As String = Path.Combine(folder, "tasks", ValueAfter(args, "/TN"))
                If Array.Exists(args, Function(a) a.Equals("/Create", StringComparison.OrdinalIgnoreCase)) Then
                    Directory.CreateDirectory(Path.GetDirectoryName(task))
                    File.Copy(ValueAfter(args, "/xml"), task, True)
                ElseIf File.Exists(task) Then
                    File.Delete(task)
                Else
                    Console.Error.WriteLine("schtasks: no task " & task)
                    result = 1
                End If
        End Select
        ' Calls may overlap, as when a user clicks again before one ends, so a lock file keeps
        ' their lines whole.
        Dim log As String = Path.Combine(folder, name & ".log")
        Do
            Try
                File.Open(log & ".lock", FileMode.CreateNew).Dispose()
                Exit Do
            Catch ex As IOException
                Threading.Thread.Sleep(20)
            End Try
        Loop
        File.AppendAllText(log, (name & " " & record).Trim() & Environment.NewLine)
        File.Delete(log & ".lock")
        Return result
    End Function

    Private Function ValueAfter(ByVal args As String(), ByVal key As String) As String
        Dim i As Integer = Array.FindIndex(args, Function(a) a.Equals(key, StringComparison.OrdinalIgnoreCase))
        Return args(i + 1)
    End Function
End Module
