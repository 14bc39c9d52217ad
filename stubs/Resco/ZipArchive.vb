' Stand-in for Resco.IO.Zip.ZipArchive: opens a zip file and extracts entries through System.IO.Compression.
Imports System.IO
Imports System.IO.Compression

Namespace Resco.IO.Zip

    Public Enum ZipArchiveMode
        Open
        OpenExisting
    End Enum

    Public Class ZipArchive
        Implements IDisposable

        Private ReadOnly stream As FileStream
        Private ReadOnly archive As Global.System.IO.Compression.ZipArchive

        ''' <summary>Opens an existing archive for reading; share is the sharing granted to others.</summary>
        Public Sub New(path As String, mode As ZipArchiveMode, share As FileShare)
            stream = New FileStream(path, FileMode.Open, FileAccess.Read, share)
            archive = New Global.System.IO.Compression.ZipArchive(stream, Global.System.IO.Compression.ZipArchiveMode.Read)
        End Sub

        ''' <summary>The names of all entries in archive order; a folder name ends with "/".</summary>
        Public Function GetAllEntries() As List(Of String)
            Return archive.Entries.Select(Function(e) e.FullName).ToList()
        End Function

        ''' <summary>Extracts the entry (a folder entry with all it holds) below folder, keeping its path.</summary>
        Public Sub Extract(entry As String, folder As String, password As String)
            Dim root As String = Path.GetFullPath(folder)
            For Each e In archive.Entries
                If e.FullName <> entry AndAlso Not (entry.EndsWith("/") AndAlso e.FullName.StartsWith(entry)) Then Continue For
                Dim target As String = Path.GetFullPath(Path.Combine(root, e.FullName.Replace("/"c, Path.DirectorySeparatorChar)))
                If e.FullName.EndsWith("/") Then
                    Directory.CreateDirectory(target)
                Else
                    Directory.CreateDirectory(Path.GetDirectoryName(target))
                    e.ExtractToFile(target, True)
                End If
            Next
        End Sub

        Public Sub Close()
            archive.Dispose()
            stream.Dispose()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

End Namespace
