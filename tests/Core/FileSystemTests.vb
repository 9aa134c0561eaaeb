Imports Files = Valvadex.Netstore.Core.FileSystem

Public Class FileSystemTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own uniquely named folder under the temp directory. The
    ''' constructor creates it and Dispose deletes it with everything inside, so tests never see
    ''' each other's files.
    ''' </summary>
    Private ReadOnly root As String = Path.Combine(Path.GetTempPath(), "loja-fs-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(root)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(root, True)
    End Sub

    ''' <summary>
    ''' Joins the parts under root; for example P("src", "a.txt") is the file a.txt inside root's
    ''' src folder.
    ''' </summary>
    Private Function P(ByVal ParamArray parts As String()) As String
        Return Path.Combine({root}.Concat(parts).ToArray())
    End Function

    <Fact>
    Public Sub FolderIsCopiedWithItsFilesAndMeasured()
        ' Returns True because the folder was created, its missing parent included.
        Assert.True(Files.CreateDirIfNotExists(P("src", "sub")))
        Files.WriteTextToFile(P("src", "a.txt"), "pedido 12")
        Files.WriteBinaryDataToFile(P("src", "sub", "b.bin"), {1, 2, 3})
        ' True copies subfolders too, so dst/sub/b.bin exists afterwards.
        Files.CopyDirectory(P("src"), P("dst"), True)
        Files.CopyFile(P("dst", "a.txt"), P("dst", "c.txt"))
        ' Renaming takes just the new file name and keeps the folder, so c.txt is gone afterwards.
        Files.RenameFile(P("dst", "c.txt"), "d.txt")

        ' Both argument values used here, 4 and 0, give back the whole text, accented characters
        ' included.
        Assert.Equal("pedido 12", Files.ReadTextFile(P("dst", "d.txt"), 4))
        Files.WriteTextToFile(P("acento.txt"), "ação nº 12")
        Assert.Equal("ação nº 12", Files.ReadTextFile(P("acento.txt"), 0))
        Assert.Equal({1, 2, 3}, Files.ReadBinaryFile(P("dst", "sub", "b.bin")).Select(Function(b) CInt(b)))
        Assert.False(File.Exists(P("dst", "c.txt")))
        ' With subfolders, a.txt and d.txt hold 9 bytes each plus b.bin's 3, making 21. Without
        ' subfolders only the two 9-byte files count, making 18.
        Assert.Equal(21, Files.GetDirectorySize(P("dst"), True))
        Assert.Equal(18, Files.GetDirectorySize(P("dst"), False))
    End Sub

    <Fact>
    Public Sub WritesReplaceTheWholeOldContent()
        Dim target = P("t.txt")
        File.WriteAllText(target, "abcdefghij")
        ' Each write replaces a longer old content, so no tail of the ten-letter text survives.
        Files.WriteTextToFile(target, "xyz")
        Assert.Equal("xyz", File.ReadAllText(target))
        File.WriteAllText(target, "abcdefghij")
        Files.WriteTextLineToFile(target, "xyz")
        Assert.Equal("xyz" & Environment.NewLine, File.ReadAllText(target))
        File.WriteAllText(target, "abcdefghij")
        ' Bytes 65 and 66 read back as "AB".
        Files.WriteBinaryDataToFile(target, {65, 66})
        Assert.Equal("AB", File.ReadAllText(target))
        Files.WriteBase64DataToFile(target, "AQID", FileMode.Create, FileAccess.Write)
        Assert.Equal(New Byte() {1, 2, 3}, File.ReadAllBytes(target))
        ' The text isn't valid Base64, so decoding throws.
        Assert.Throws(Of FormatException)(Sub() Files.WriteBase64DataToFile(target, "não é base64", FileMode.Create, FileAccess.Write))
        ' The file still holds 3 bytes from the previous write. Since FileMode.Create would
        ' truncate on opening, decoding happens before the file is opened.
        Assert.Equal(3, New FileInfo(target).Length)
    End Sub

    <Fact>
    Public Sub AppendingFormsAddToTheEnd()
        Dim target = P("log.txt")
        Files.WriteTextToFile(target, "a", True)
        Files.WriteTextToFile(target, "b", False)
        Files.WriteTextLineToFile(target, "c", True)
        Files.WriteTextLineToFile(target, "d", FileMode.Append)
        ' The expected text shows all four forms adding after what was already there; only the
        ' line forms add a newline.
        Assert.Equal("abc" & Environment.NewLine & "d" & Environment.NewLine, File.ReadAllText(target))
        File.WriteAllText(P("vazio.bin"), "")
        ' An empty file reads as an empty byte array.
        Assert.Empty(Files.ReadBinaryFile(P("vazio.bin")))
    End Sub

    <Fact>
    Public Sub CopyWithoutSubfoldersAndMissingSources()
        Directory.CreateDirectory(P("src", "sub"))
        File.WriteAllText(P("src", "a.txt"), "a")
        File.WriteAllText(P("src", "sub", "b.txt"), "b")
        ' False copies only the top-level files.
        Files.CopyDirectory(P("src"), P("dst"), False)
        Assert.True(File.Exists(P("dst", "a.txt")))
        Assert.False(Directory.Exists(P("dst", "sub")))
        ' Returns False because the folder already exists.
        Assert.False(Files.CreateDirIfNotExists(P("dst")))

        ' The destination is created before the missing source is detected, so dst2 exists even
        ' though the call threw.
        Assert.Throws(Of ArgumentException)(Sub() Files.CopyDirectory(P("nada"), P("dst2"), True))
        Assert.True(Directory.Exists(P("dst2")))
        Assert.Throws(Of ArgumentException)(Sub() Files.CopyFile(P("nada.txt"), P("dst", "x.txt")))
    End Sub

    <Fact>
    Public Sub AgedFilesGoAndLockedFilesAreWaitedFor()
        Dim target = P("velho.txt")
        File.WriteAllText(target, "x")
        ' With a cut-off one minute ago the new file is younger, so nothing is deleted. A cut-off
        ' one minute ahead makes it aged and deletes it.
        Assert.Equal(0, Files.DeleteAgedFiles(root, Now.AddMinutes(-1)))
        Assert.Equal(1, Files.DeleteAgedFiles(root, Now.AddMinutes(1)))
        ' Deleting a file that is already gone doesn't throw.
        Files.DeleteFileWithRetry(target, 2)

        File.WriteAllText(target, "x")
        ' FileShare.None locks out every other open until the Using ends.
        Using held As New FileStream(target, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            ' The retries run out while the lock is held, and the IOException comes through.
            Assert.Throws(Of IOException)(Sub() Files.DeleteFileWithRetry(target, 2))
            Assert.False(Files.WaitForExclusiveAccess(target, 100))
        End Using
        Assert.True(File.Exists(target))
        Files.DeleteFileWithRetry(target, 2)
        Assert.False(File.Exists(target))
        ' For a missing file the wait succeeds at once and leaves the file created.
        Assert.True(Files.WaitForExclusiveAccess(target, 100))
        Assert.True(File.Exists(target))
    End Sub

    <Fact>
    Public Sub UniqueNamesSkipFilesAlreadyThere()
        Dim first = Files.GetUniqueFileName(root, "txt")
        File.WriteAllText(first, "")
        Dim second = Files.GetUniqueFileName(root, "txt")
        Assert.NotEqual(first, second)
        Assert.False(File.Exists(second))
        ' A culture whose calendar is not the Gregorian one still gets a name.
        Dim culture = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("ar-SA")
        Try
            Dim prefixed = Path.GetFileName(Files.GetUniqueFileName(root, "nf", "xml"))
            ' The name is the prefix, the last digit of the Gregorian year, then hex digits and
            ' the extension, even though this culture's calendar counts years differently.
            Assert.Matches("^nf" & (Now.Year Mod 10) & "[0-9A-F]+\.xml$", prefixed)
        Finally
            Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

End Class
