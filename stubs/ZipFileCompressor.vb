' Stand-in for ZipFileCompressor of the Visual Studio SDK assembly Microsoft.VisualStudio.Zip,
' which no package registry serves. It packs the listed files for real through System.IO.Compression.
Imports System.IO
Imports System.IO.Compression

Namespace Global.Microsoft.VisualStudio.Zip

    Public Class ZipFileCompressor

        ''' <summary>
        ''' Packs each of fileNames, relative to baseFolder, into zipFileName. With keepFolders the
        ''' entries keep their relative folders, else they hold the bare file names; with overwrite an
        ''' existing zip file is replaced, else it is an error.
        ''' </summary>
        Public Sub New(ByVal zipFileName As String, ByVal baseFolder As String, ByVal fileNames() As String, ByVal keepFolders As Boolean, ByVal overwrite As Boolean)
            Using zip As New ZipArchive(New FileStream(zipFileName, If(overwrite, FileMode.Create, FileMode.CreateNew)), ZipArchiveMode.Create)
                For Each fileName As String In fileNames
                    Dim relativeName As String = fileName.Replace("\", "/").TrimStart("/"c)
                    Dim entryName As String = If(keepFolders, relativeName, Path.GetFileName(relativeName))
                    Using source As Stream = File.OpenRead(Path.Combine(baseFolder, relativeName)), target As Stream = zip.CreateEntry(entryName).Open()
                        source.CopyTo(target)
                    End Using
                Next
            End Using
        End Sub
    End Class
End Namespace
