' Stand-in for ComponentOne C1.C1Zip (C1ZipFile, C1ZipEntry), which cannot be had.
' Only the members QuadeRex calls (frmProtokollUpdate): Open, Entries, FileName, Extract.
' The archive work is handed on to System.IO.Compression.

Imports System.IO
Imports System.IO.Compression

Namespace C1.C1Zip

    Public Class C1ZipFile
        Private strFileName As String
        Private lstEntries As New List(Of C1ZipEntry)

        ''' <summary>
        ''' Reads the list of entries of the archive. The file is not held open, so it can be
        ''' deleted once the entries are extracted.
        ''' </summary>
        Public Sub Open(ByVal fileName As String)
            strFileName = fileName
            lstEntries.Clear()
            Using zip As ZipArchive = ZipFile.OpenRead(fileName)
                For Each entry As ZipArchiveEntry In zip.Entries
                    lstEntries.Add(New C1ZipEntry(Me, entry.FullName))
                Next
            End Using
        End Sub

        Public ReadOnly Property Entries As IList(Of C1ZipEntry)
            Get
                Return lstEntries
            End Get
        End Property

        Friend ReadOnly Property FileName As String
            Get
                Return strFileName
            End Get
        End Property
    End Class

    Public Class C1ZipEntry
        Private aktZip As C1ZipFile
        Private strFileName As String

        Friend Sub New(ByVal zip As C1ZipFile, ByVal fileName As String)
            aktZip = zip
            strFileName = fileName
        End Sub

        ''' <summary>Name of the entry inside the archive, with its folders.</summary>
        Public ReadOnly Property FileName As String
            Get
                Return strFileName
            End Get
        End Property

        ''' <summary>Writes the entry to destFileName, replacing a file already there.</summary>
        Public Sub Extract(ByVal destFileName As String)
            Using zip As ZipArchive = ZipFile.OpenRead(aktZip.FileName)
                Dim entry As ZipArchiveEntry = zip.GetEntry(strFileName)
                Dim strOrdner As String = Path.GetDirectoryName(destFileName)
                If strOrdner <> "" AndAlso Not Directory.Exists(strOrdner) Then Directory.CreateDirectory(strOrdner)
                ' A folder entry has no name part and nothing to write.
                If entry.Name = "" Then
                    Directory.CreateDirectory(destFileName)
                Else
                    entry.ExtractToFile(destFileName, True)
                End If
            End Using
        End Sub
    End Class

End Namespace
