Imports System.Collections.ObjectModel

''' <summary>
''' Finds the files the scans read: the path of every file in the folder and in all its subfolders.
''' </summary>
Module recursivesearch

    ''' <summary>
    ''' A subfolder that cannot be read is skipped, with all below it. If the folder itself cannot
    ''' be searched, a message is shown and no file is found.
    ''' </summary>
    Public Function GetFiles(ByVal Folder As String) As ReadOnlyCollection(Of String)
        Dim Found As New List(Of String)
        Try
            AddFiles(Folder, Found)
        Catch ex As Exception
            MsgBox(Err.Description, vbOKOnly, "Scan Error")
        End Try
        Return Found.AsReadOnly()
    End Function

    Private Sub AddFiles(ByVal Folder As String, ByVal Found As List(Of String))
        Found.AddRange(My.Computer.FileSystem.GetFiles(Folder))
        For Each SubFolder As String In My.Computer.FileSystem.GetDirectories(Folder)
            Try
                AddFiles(SubFolder, Found)
            Catch ex As UnauthorizedAccessException
            End Try
        Next
    End Sub

End Module
