' Stand-in for the Windows Script Host COM library IWshRuntimeLibrary, which is not on this
' machine. It holds only the members that settings.vb calls: WshShell.CreateShortcut with the
' shortcut's TargetPath, WindowStyle, IconLocation, Arguments and Save, and
' FileSystemObjectClass.CreateFolder. A shortcut is saved as a small text file of its fields
' at its .lnk path, not in the Windows shell-link format.
Namespace IWshRuntimeLibrary

    Public Class WshShell

        Public Function CreateShortcut(ByVal PathLink As String) As WshShortcut
            Return New WshShortcut(PathLink)
        End Function
    End Class

    Public Class WshShortcut
        Public TargetPath As String = ""
        Public Arguments As String = ""
        Public IconLocation As String = ""
        Public WindowStyle As Integer = 1
        Private ReadOnly fullName As String

        Friend Sub New(ByVal PathLink As String)
            fullName = PathLink
        End Sub

        Public Sub Save()
            File.WriteAllLines(fullName, New String() {"[Shortcut]", "TargetPath=" & TargetPath, "Arguments=" & Arguments, "IconLocation=" & IconLocation, "WindowStyle=" & WindowStyle})
        End Sub
    End Class

    Public Class FileSystemObjectClass

        Public Function CreateFolder(ByVal Path As String) As Folder
            Directory.CreateDirectory(Path)
            Return New Folder()
        End Function
    End Class

    Public Class Folder
    End Class
End Namespace
