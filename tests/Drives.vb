Imports System.IO

''' <summary>
''' The disc drive /D and the target drive /G that tests/run makes with stubs/drive.
''' </summary>
Friend Module Drives

    Public Const Disc As String = "/D"
    Public Const Target As String = "/G"

    ''' <summary>Lays the four discs' folders on the disc drive, leaving out the marker files named in missing.</summary>
    Sub LayDisc(ParamArray missing() As String)
        For Each file In {"BASE/BLADE.EXE", "BASE/CDFRAMES.DAT", "CD1/VQA1.VQA", "CD2/2.TLK", "CD3/3.TLK", "CD4/OUTTAKE4.MIX"}
            Directory.CreateDirectory(Path.GetDirectoryName(Disc & "/" & file))
            IO.File.Delete(Disc & "/" & file)
            If missing.Contains(file) Then Continue For
            IO.File.WriteAllText(Disc & "/" & file, "disc " & file)
            IO.File.SetLastWriteTime(Disc & "/" & file, New Date(1997, 6, 1, 12, 0, 0))
        Next
    End Sub

    ''' <summary>A new, empty folder on the target drive.</summary>
    Function NewTarget() As String
        Return Directory.CreateDirectory(Target & "/" & Guid.NewGuid().ToString("N")).FullName
    End Function

End Module
