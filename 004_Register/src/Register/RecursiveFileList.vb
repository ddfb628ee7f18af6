Imports da

Namespace Register
Public Class RecursiveFileList
    Public ReturnFiles As New ArrayList()
    Public Sub ProcessDirectory(parentDir As String, pattern As String)
        ' Process the list of files found in the directory.
        Dim fileNames As String() = System.IO.Directory.GetFiles(parentDir, pattern)

        For Each fileName As String In fileNames
            ReturnFiles.Add(fileName)
        Next

        ' Recurse into subdirectories of this directory.
        Dim subdirectoryEntries As String() = System.IO.Directory.GetDirectories(parentDir)
        For Each subdirectory As String In subdirectoryEntries
            ProcessDirectory(subdirectory, pattern)
        Next
    End Sub
    Sub New(Optional dir As String = "", Optional pattern As String = "")
        If dir <> LocalizedStrings.B() Then
            ProcessDirectory(dir, pattern)
        End If
    End Sub
End Class
End Namespace
