' Stand-in for ComponentOne's C1.C1Zip, as the ledger backup (账套备份, .AIB) and restore (账套恢复) use it:
' create or open an archive, add a file, read the first entry's name, extract an entry. Built on
' System.IO.Compression; every call completes its work on the archive file before it returns.
Imports System.IO
Imports System.IO.Compression

Namespace C1.C1Zip

    ''' <summary>A zip archive on disk.</summary>
    Public Class C1ZipFile
        Private _fileName As String
        Private ReadOnly _entries As C1ZipEntryCollection

        Public Sub New()
            _entries = New C1ZipEntryCollection(Me)
        End Sub

        ''' <summary>Creates a new empty archive, replacing any file of that name.</summary>
        Public Sub Create(ByVal fileName As String)
            Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                Using New ZipArchive(fs, ZipArchiveMode.Create)
                End Using
            End Using
            _fileName = fileName
        End Sub

        ''' <summary>Opens an existing archive (fails when the file is no zip archive).</summary>
        Public Sub Open(ByVal fileName As String)
            Using ZipFile.OpenRead(fileName)
            End Using
            _fileName = fileName
        End Sub

        Public ReadOnly Property Entries As C1ZipEntryCollection
            Get
                Return _entries
            End Get
        End Property

        Friend Function OpenArchive(ByVal mode As ZipArchiveMode) As ZipArchive
            If _fileName Is Nothing Then Throw New InvalidOperationException("没有打开压缩文件。")
            Dim access As FileAccess = If(mode = ZipArchiveMode.Read, FileAccess.Read, FileAccess.ReadWrite)
            Dim fs As New FileStream(_fileName, FileMode.Open, access, FileShare.Read)
            Return New ZipArchive(fs, mode, False)
        End Function
    End Class

    ''' <summary>The entries of an archive, in the order they are stored.</summary>
    Public Class C1ZipEntryCollection
        Private ReadOnly _owner As C1ZipFile

        Friend Sub New(ByVal owner As C1ZipFile)
            _owner = owner
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As C1ZipEntry
            Get
                Using zip As ZipArchive = _owner.OpenArchive(ZipArchiveMode.Read)
                    Return New C1ZipEntry(zip.Entries(index).FullName)
                End Using
            End Get
        End Property

        ''' <summary>Stores a file under its bare file name (no folders), replacing an entry of that name.</summary>
        Public Sub Add(ByVal fileName As String)
            Dim entryName As String = fileName.Substring(fileName.LastIndexOfAny(New Char() {"/"c, "\"c}) + 1)
            Using zip As ZipArchive = _owner.OpenArchive(ZipArchiveMode.Update)
                Dim old As ZipArchiveEntry = zip.GetEntry(entryName)
                If old IsNot Nothing Then old.Delete()
                Dim entry As ZipArchiveEntry = zip.CreateEntry(entryName, CompressionLevel.Optimal)
                entry.LastWriteTime = File.GetLastWriteTime(fileName)
                ' The ledger file is open in the program itself, so it is read with sharing allowed.
                Using source As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite),
                      target As Stream = entry.Open()
                    source.CopyTo(target)
                End Using
            End Using
        End Sub

        ''' <summary>Writes the entry at index to destFileName, replacing that file.</summary>
        Public Sub Extract(ByVal index As Integer, ByVal destFileName As String)
            Using zip As ZipArchive = _owner.OpenArchive(ZipArchiveMode.Read)
                Using source As Stream = zip.Entries(index).Open(),
                      target As New FileStream(destFileName, FileMode.Create, FileAccess.Write, FileShare.ReadWrite)
                    source.CopyTo(target)
                End Using
            End Using
        End Sub
    End Class

    Public Class C1ZipEntry
        Private ReadOnly _fileName As String

        Friend Sub New(ByVal fileName As String)
            _fileName = fileName
        End Sub

        ''' <summary>The name the entry is stored under.</summary>
        Public ReadOnly Property FileName As String
            Get
                Return _fileName
            End Get
        End Property
    End Class

End Namespace
