Imports System.Collections.ObjectModel

''' <summary>
''' Finds the files Scan Now reads: the path of every file in the folder and in all its subfolders.
''' </summary>
Module recursivesearch

    Public Function GetFiles(ByVal Folder As String) As ReadOnlyCollection(Of String)
        Return My.Computer.FileSystem.GetFiles(Folder, FileIO.SearchOption.SearchAllSubDirectories, "*")
    End Function

End Module
