' Stand-in for C1.C1Zip (ComponentOne Zip): reads zip archives through System.IO.Compression.
Imports System.IO.Compression

Namespace C1.C1Zip

    Public Class C1ZipFile
        Private _entries As C1ZipEntryCollection

        ' Fails when the file is missing or not a zip archive.
        Public Sub Open(ByVal fileName As String)
            Using ZipFile.OpenRead(fileName)
            End Using
            _entries = New C1ZipEntryCollection(fileName)
        End Sub

        Public ReadOnly Property Entries As C1ZipEntryCollection
            Get
                Return _entries
            End Get
        End Property
    End Class

    Public Class C1ZipEntryCollection
        Private ReadOnly _fileName As String

        Friend Sub New(ByVal fileName As String)
            _fileName = fileName
        End Sub

        ' Writes the named entry to destFileName, replacing an existing file.
        Public Sub Extract(ByVal entryName As String, ByVal destFileName As String)
            Using zip As ZipArchive = ZipFile.OpenRead(_fileName)
                Dim entry As ZipArchiveEntry = zip.GetEntry(entryName)
                If entry Is Nothing Then Throw New ArgumentException("No entry '" & entryName & "' in " & _fileName & ".")
                entry.ExtractToFile(destFileName, True)
            End Using
        End Sub
    End Class

End Namespace
