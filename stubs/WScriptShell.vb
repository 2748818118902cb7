' Stand-in for the Windows Script Host's "WScript.Shell" COM object, which this machine lacks.
' CreateObject("WScript.Shell") makes WScriptShell through its ProgId. A shortcut's Save writes
' its values as text to the shortcut's path, where Windows writes a .lnk file.
<Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WScriptShell

    Public Function CreateShortcut(ByVal Path As String) As WshShortcut
        Return New WshShortcut(Path)
    End Function

End Class

Public Class WshShortcut

    Private ReadOnly Path As String
    Public TargetPath As String
    Public WindowStyle As Integer
    Public IconLocation As String
    Public WorkingDirectory As String
    Public Arguments As String

    Public Sub New(ByVal Path As String)
        Me.Path = Path
    End Sub

    Public Sub Save()
        IO.File.WriteAllLines(Path, {"TargetPath=" & TargetPath, "WindowStyle=" & WindowStyle, "IconLocation=" & IconLocation,
                                     "WorkingDirectory=" & WorkingDirectory, "Arguments=" & Arguments})
    End Sub

End Class
