' Stands in for Windows Script Host's shell object (ProgId WScript.Shell) with only what EbookLib2020's
' CreateShortcut calls: SpecialFolders(name) and CreateShortcut(path). A shortcut's Save writes its target,
' working folder and description to the file at that path as plain text.
<ProgId("WScript.Shell")>
Public Class WshShell
    ' The user's folder of that name (Desktop), made if missing as Windows always has one.
    Public ReadOnly Property SpecialFolders(name As String) As String
        Get
            Dim folder = Environment.GetFolderPath(CType([Enum].Parse(GetType(Environment.SpecialFolder), name), Environment.SpecialFolder))
            Directory.CreateDirectory(folder)
            Return folder
        End Get
    End Property

    Public Function CreateShortcut(path As String) As WshShortcut
        Return New WshShortcut With {.FullName = path}
    End Function
End Class

Public Class WshShortcut
    Public Property FullName As String
    Public Property TargetPath As String
    Public Property WorkingDirectory As String
    Public Property Description As String

    Public Sub Save()
        File.WriteAllLines(FullName, {"TargetPath=" & TargetPath, "WorkingDirectory=" & WorkingDirectory, "Description=" & Description})
    End Sub
End Class
