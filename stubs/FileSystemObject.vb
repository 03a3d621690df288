' Stand-in for the COM class Scripting.FileSystemObject, which CreateObject makes by its ProgId:
' the folder members that Main_Module.SDF calls, done with System.IO.
Imports System.Runtime.InteropServices

Namespace Global.Scripting

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject

        Public Function FolderExists(folderspec As String) As Boolean
            Return IO.Directory.Exists(folderspec)
        End Function

        Public Sub CreateFolder(path As String)
            IO.Directory.CreateDirectory(path)
        End Sub
    End Class

End Namespace
