' Stand-in for update.exe, which MainForm starts on exit after an update was downloaded:
'   update.exe "<folder>" update.7z
' extracts the archive in that folder into the folder, replacing files of the same name.
Module Update
    Function Main(ByVal args() As String) As Integer
        Try
            Dim folder As String = args(0)
            Using archive As IArchive = ArchiveFactory.Open(Path.Combine(folder, args(1)))
                For Each entry As IArchiveEntry In archive.Entries
                    If Not entry.IsDirectory Then
                        entry.WriteToDirectory(folder, New ExtractionOptions With {.ExtractFullPath = True, .Overwrite = True})
                        Console.WriteLine(entry.Key)
                    End If
                Next
            End Using
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
            Return 1
        End Try
    End Function
End Module
