' Extracts a zip archive into a directory with SharpZipLib, reading entries one after another from
' a ZipInputStream. Each entry name goes through GetEntryPath, which resolves it to a full path
' and throws an IOException if that path leaves the extract directory. Directories are created as
' they are met, and a file's missing parent folder is created before its bytes are copied out in
' 4096-byte chunks.
Imports ICSharpCode.SharpZipLib.Zip
Imports System
Imports System.IO


Public Class ClsUnzip
    Public Shared unzip As New ClsUnzip
    Public Sub ExtractArchive(ByVal zipFilename As String, ByVal ExtractDir As String)

        Dim zis As ZipInputStream
        Dim ze As ZipEntry
        Dim fos As FileStream

        zis = New ZipInputStream(New FileStream(zipFilename, FileMode.Open, FileAccess.Read))
        Try
            ze = zis.GetNextEntry()
            ' The target folder is created only after the first header has been read, so an
            ' unreadable archive fails before anything is made on disk.
            Directory.CreateDirectory(ExtractDir)

            While Not ze Is Nothing

                Dim entryPath As String = GetEntryPath(ExtractDir, ze.Name)

                If ze.IsDirectory Then

                    Directory.CreateDirectory(entryPath)

                Else

                    If Not Directory.Exists(Path.GetDirectoryName(entryPath)) Then
                        Directory.CreateDirectory(Path.GetDirectoryName(entryPath))
                    End If
                    fos = New FileStream(entryPath, FileMode.Create, FileAccess.Write)

                    Dim b(4096) As Byte
                    ' Read returns 0 at the end of the current entry's data, which ends this copy
                    ' loop before the next header is read.
                    Dim len As Integer = zis.Read(b, 0, 4096)
                    While len > 0
                        fos.Write(b, 0, len)
                        len = zis.Read(b, 0, 4096)
                    End While
                    fos.Close()

                End If
                ' A failure reading the next header is passed on to the caller; files already written
                ' stay in place.
                ze = zis.GetNextEntry()

            End While
        Finally
            If Not zis Is Nothing Then zis.Close()
            If Not fos Is Nothing Then fos.Close()
        End Try

    End Sub

    Private Shared Function GetEntryPath(ByVal ExtractDir As String, ByVal entryName As String) As String
        Dim baseDir As String = Path.GetFullPath(ExtractDir).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
        ' With ExtractDir "C:\out", the entry "a\..\..\x.txt" resolves to "C:\x.txt", which fails
        ' both checks below and throws.
        Dim fullPath As String = Path.GetFullPath(ExtractDir + "\" + entryName)
        Dim trimmedPath As String = fullPath.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
        ' The equality test lets an entry that resolves to the base folder itself pass, and the
        ' trailing separator keeps "C:\outer" from matching base "C:\out".
        If Not String.Equals(trimmedPath, baseDir, StringComparison.OrdinalIgnoreCase) AndAlso
           Not fullPath.StartsWith(baseDir + Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase) Then
            Throw New IOException("Zip entry '" + entryName + "' lies outside the extract directory.")
        End If
        Return fullPath
    End Function
End Class
