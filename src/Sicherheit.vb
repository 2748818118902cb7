Imports System.ComponentModel
Imports System.Security.Principal

Module Sicherheit

    ''' <summary>
    ''' Whether the current user holds the Administrator role.
    ''' </summary>
    Public Function IsAdmin() As Boolean

        Return New WindowsPrincipal(WindowsIdentity.GetCurrent()).IsInRole(WindowsBuiltInRole.Administrator)

    End Function

    ''' <summary>
    ''' Asks the system to start this program again with raised rights. Nothing is started when the
    ''' system offers no "runas" verb for it, since a copy without the rights would ask again, or
    ''' when the user declines.
    ''' </summary>
    Public Sub RestartElevated()

        Dim Startinfo As New ProcessStartInfo(Application.ExecutablePath)

        If Not Startinfo.Verbs.Contains("runas") Then Exit Sub

        Startinfo.Verb = "runas"
        Startinfo.UseShellExecute = True

        Try

            Process.Start(Startinfo)

        Catch ex As Win32Exception

        End Try

    End Sub

End Module
