' Stand-in for the COM ZIP component that Form1 imports as Interop.aspZip: one entry of the archive.
Public Class ZipEntryInfo
    Public Name As String
    Public Size As Long
    Public CompressedSize As Long
End Class
