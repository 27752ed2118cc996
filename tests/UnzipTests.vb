Imports ICSharpCode.SharpZipLib.Zip

Public Class UnzipTests
    ''' <summary>
    ''' Writes a zip to a new temp file, with each entry holding its own name as text. Names ending
    ''' in a slash become folder entries with no data.
    ''' </summary>
    Private Shared Function MakeZip(ParamArray entries() As String) As String
        Dim ZipPath As String = Path.GetTempFileName()
        Using Zip As New ZipOutputStream(File.Create(ZipPath))
            For Each Name As String In entries
                Zip.PutNextEntry(New ZipEntry(Name))
                Dim Bytes() As Byte = Text.Encoding.UTF8.GetBytes("content of " & Name)
                If Not Name.EndsWith("/") Then Zip.Write(Bytes, 0, Bytes.Length)
            Next
        End Using
        Return ZipPath
    End Function

    <Fact>
    Public Sub ExtractArchive_PutsNestedEntriesUnderTheFolder_AndOverwrites()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "unzip-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        ' The existing file is longer than the new content, so the exact-match check below also
        ' proves the file is replaced, not partly overwritten.
        File.WriteAllText(Path.Combine(Folder, "a.txt"), "an older and longer file")

        ClsUnzip.unzip.ExtractArchive(MakeZip("a.txt", "empty/", "sub/dir/b.txt"), Folder)

        Assert.Equal("content of a.txt", File.ReadAllText(Path.Combine(Folder, "a.txt")))
        Assert.Equal("content of sub/dir/b.txt", File.ReadAllText(Path.Combine(Folder, "sub", "dir", "b.txt")))
        Assert.True(Directory.Exists(Path.Combine(Folder, "empty")))
    End Sub

    <Fact>
    Public Sub ExtractArchive_TruncatedInTheNextEntryHeader_Throws()
        Dim ZipPath As String = MakeZip("a.txt", "b.txt")
        Dim Bytes() As Byte = File.ReadAllBytes(ZipPath)
        ' ASCII decoding gives one character per byte, so the index found is a byte offset.
        ' Starting at 4 skips the first entry's header signature.
        Dim Second As Integer = Text.Encoding.ASCII.GetString(Bytes).IndexOf("PK" & ChrW(3) & ChrW(4), 4)
        ' Keeping only 10 bytes past the second signature cuts that local header short.
        File.WriteAllBytes(ZipPath, Bytes.Take(Second + 10).ToArray())

        Assert.ThrowsAny(Of Exception)(Sub() ClsUnzip.unzip.ExtractArchive(ZipPath, Path.Combine(Path.GetTempPath(), "unzip-" & Guid.NewGuid().ToString("N"))))
    End Sub

    <Fact>
    Public Sub ExtractArchive_EntryOutsideTheFolder_Throws()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "unzip-" & Guid.NewGuid().ToString("N"))

        ' The entry name climbs out of Folder, which is never created. Extraction must fail with
        ' IOException and write nothing beside the folder.
        Assert.Throws(Of IOException)(Sub() ClsUnzip.unzip.ExtractArchive(MakeZip("..\x"), Folder))
        Assert.False(File.Exists(Path.Combine(Path.GetTempPath(), "x")))
    End Sub
End Class
