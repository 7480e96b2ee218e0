' Stand-in for the COM ZIP component that Form1 imports as Interop.aspZip: there is no COM here, so
' this class does the component's work on the archive file through System.IO.Compression.
Public Class ZipArchiver
    Public ZipFileName As String

    Public Sub Create()
        ZipFile.Open(ZipFileName, ZipArchiveMode.Create).Dispose()
    End Sub

    Public Function Entries() As ZipEntryInfo()
        Using archive As ZipArchive = ZipFile.OpenRead(ZipFileName)
            Return archive.Entries.Select(Function(entry) New ZipEntryInfo With {.Name = entry.FullName, .Size = entry.Length, .CompressedSize = entry.CompressedLength}).ToArray()
        End Using
    End Function

    Public Sub AddFile(ByVal FileName As String)
        Dim name As String = Path.GetFileName(FileName)
        Using archive As ZipArchive = ZipFile.Open(ZipFileName, ZipArchiveMode.Update)
            If archive.GetEntry(name) IsNot Nothing Then archive.GetEntry(name).Delete()
            archive.CreateEntryFromFile(FileName, name)
        End Using
    End Sub

    Public Sub Delete(ByVal EntryName As String)
        Using archive As ZipArchive = ZipFile.Open(ZipFileName, ZipArchiveMode.Update)
            archive.GetEntry(EntryName).Delete()
        End Using
    End Sub

    Public Sub Extract(ByVal EntryName As String, ByVal Folder As String)
        Dim target As String = Path.Combine(Folder, EntryName)
        Directory.CreateDirectory(Path.GetDirectoryName(target))
        Using archive As ZipArchive = ZipFile.OpenRead(ZipFileName)
            archive.GetEntry(EntryName).ExtractToFile(target, True)
        End Using
    End Sub
End Class
