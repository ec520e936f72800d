Imports System.Drawing
Imports System.IO
Imports LorlaRex
Imports Xunit

''' <summary>
''' The library's jobs, each on folders of its own. GetFiles returns names unsorted on Linux, so
''' where a folder holds several numbered files only the set of new names is checked.
''' </summary>
Public Class LorlaRexTests

    Private ReadOnly lr As New clsLorlaRex
    Private ReadOnly strRoot As String = NewFolder()
    Private ReadOnly strIn As String = Path.Combine(strRoot, "in")
    Private ReadOnly strOut As String = Path.Combine(strRoot, "out")

    ''' <summary>in: a.jpg, b.jpg, note.txt, sub/d.jpg and an empty folder; out already exists.</summary>
    Private Sub MakeSource()
        MakeImage(Path.Combine(strIn, "a.jpg"), 40, 30)
        MakeImage(Path.Combine(strIn, "b.jpg"), 40, 30)
        MakeText(Path.Combine(strIn, "note.txt"), "note")
        MakeImage(Path.Combine(strIn, "sub", "d.jpg"), 40, 30)
        Directory.CreateDirectory(Path.Combine(strIn, "empty"))
        Directory.CreateDirectory(strOut)
    End Sub

    <Fact>
    Public Sub NumericRenameCopy_NumbersCopiesInAMirroredTree()
        MakeSource()
        MakeText(Path.Combine(strOut, "note.txt"), "older")

        ' Start number 4, reset per folder, other files copied, empty folders erased.
        Assert.True(lr.NumericRenameCopy(strIn, strOut, ".jpg", ".JPG.JPEG.PNG", "P", "_a", True, 3, 4, True, True))

        Assert.Equal({"P005_a.jpg", "P006_a.jpg", "note+.txt", "note.txt"}, NamesIn(strOut))
        Assert.Equal("note", File.ReadAllText(Path.Combine(strOut, "note+.txt")))
        Assert.Equal({"P001_a.jpg"}, NamesIn(Path.Combine(strOut, "sub")))
        Assert.False(Directory.Exists(Path.Combine(strOut, "empty")))
        ' The log line of each copy ends with the copy's MD5.
        Dim strCopy As String = Path.Combine(strOut, "sub", "P001_a.jpg")
        Assert.Contains(lr.CurrentLog, Function(s) s.EndsWith("""" & strCopy & """ MD5:" & Md5Of(strCopy)))
        Assert.Equal(File.ReadAllBytes(Path.Combine(strIn, "sub", "d.jpg")), File.ReadAllBytes(strCopy))
    End Sub

    <Fact>
    Public Sub NumericRenameCopy_CarriesNumbersOnAndSkipsOtherFiles()
        MakeSource()

        ' A source path ending in a separator, as a drive root does, still mirrors into the target.
        Assert.True(lr.NumericRenameCopy(strIn & Path.DirectorySeparatorChar, strOut, ".jpg", ".JPG", "", "", False, 2, 0, False, False))

        Assert.Equal({"01.jpg", "02.jpg"}, NamesIn(strOut))
        Assert.Equal({"03.jpg"}, NamesIn(Path.Combine(strOut, "sub")))
        Assert.True(Directory.Exists(Path.Combine(strOut, "empty")))
    End Sub

    <Fact>
    Public Sub NumericRenameCopy_FolderLeaderTakesEachFoldersName()
        MakeSource()

        Assert.True(lr.NumericRenameCopy(strIn, strOut, ".jpg", ".JPG", "*F*x", "_a", False, 3, 0, True, False))

        Assert.Equal({"inx001_a.jpg", "inx002_a.jpg"}, NamesIn(strOut))
        Assert.Equal({"subx001_a.jpg"}, NamesIn(Path.Combine(strOut, "sub")))
    End Sub

    <Fact>
    Public Sub NumericRenameCopy_ResizesToTheLimitAsJpeg()
        MakeImage(Path.Combine(strIn, "wide.png"), 200, 100)
        MakeText(Path.Combine(strIn, "sub", "bad.png"), "not an image")
        Directory.CreateDirectory(strOut)
        lr.ResizeLimit = 100
        lr.InterpolationMode = "highqualitybicubic"

        ' The file that cannot be read as an image is logged and makes the run's result False.
        Assert.False(lr.NumericRenameCopy(strIn, strOut, ".jpg", ".PNG", "P", "", False, 1, 0))
        Assert.Contains(lr.CurrentLog, Function(s) s.StartsWith("LOG: ResizeCopy Error: "))

        Using myImage As Image = Image.FromFile(Path.Combine(strOut, "P1.jpg"))
            Assert.Equal(New Size(100, 50), myImage.Size)
            Assert.Equal(Imaging.ImageFormat.Jpeg, myImage.RawFormat)
        End Using
    End Sub

    <Fact>
    Public Sub NumericRenameCopy_CopiesASmallJpgUnchangedWhenResizing()
        MakeImage(Path.Combine(strIn, "tall.jpg"), 30, 60)
        Directory.CreateDirectory(strOut)
        lr.ResizeLimit = 100

        Assert.True(lr.NumericRenameCopy(strIn, strOut, ".jpg", ".JPG", "P", "", False, 1, 0))

        Assert.Equal(File.ReadAllBytes(Path.Combine(strIn, "tall.jpg")), File.ReadAllBytes(Path.Combine(strOut, "P1.jpg")))
    End Sub

    <Fact>
    Public Sub NumericRenameCopy_RefusesAMissingSourceAndRejectedCharacters()
        MakeSource()

        Assert.False(lr.NumericRenameCopy(Path.Combine(strRoot, "none"), strOut, ".jpg", ".JPG", "P", "", False, 2, 0))
        Assert.Contains("は存在しないフォルダーです", lr.CurrentLog.Single())
        Assert.False(lr.NumericRenameCopy(strIn, strOut, ".jpg", ".JPG", "P?", "", False, 2, 0))
        Assert.Contains("""P?"" はファイル名に不適切な文字を含んでいます", lr.CurrentLog.Single())
        Assert.False(lr.NumericRenameCopy(strIn, strOut, ".jpg", ".JPG", "P", "a;b", False, 2, 0))
        Assert.Contains("""a;b"" はファイル名に不適切な文字を含んでいます", lr.CurrentLog.Single())
        Assert.Empty(Directory.GetFileSystemEntries(strOut))
    End Sub

    ''' <summary>in: x.jpg, 01.jpg (already named like a target), note.txt and sub/y.jpg.</summary>
    Private Sub MakeRenameFolder()
        MakeImage(Path.Combine(strIn, "x.jpg"), 20, 20)
        MakeImage(Path.Combine(strIn, "01.jpg"), 20, 20)
        MakeText(Path.Combine(strIn, "note.txt"), "note")
        MakeImage(Path.Combine(strIn, "sub", "y.jpg"), 20, 20)
    End Sub

    <Fact>
    Public Sub NumericRename_RenumbersInPlaceResetOrCarriedOn()
        MakeRenameFolder()
        Dim strAtFinish() As String = Nothing
        AddHandler lr.Finished, Sub() strAtFinish = NamesIn(strIn)

        Assert.True(lr.NumericRename(strIn, ".jpg", "", 2, 0, True))
        Assert.Equal({"01.jpg", "02.jpg", "note.txt"}, NamesIn(strIn))
        Assert.Equal(NamesIn(strIn), strAtFinish)
        Assert.Equal({"01.jpg"}, NamesIn(Path.Combine(strIn, "sub")))

        ' The extension matches in any case, and the new names take the one given.
        Assert.True(lr.NumericRename(strIn, ".JPG", "R", 3, 10, False))
        Assert.Equal({"R011.JPG", "R012.JPG", "note.txt"}, NamesIn(strIn))
        Assert.Equal({"R013.JPG"}, NamesIn(Path.Combine(strIn, "sub")))
    End Sub

    <Fact>
    Public Sub NumericRename_RefusesAMissingFolderAndARejectedLeader()
        MakeRenameFolder()

        Assert.False(lr.NumericRename(Path.Combine(strIn, "none"), ".jpg", "", 2, 0))
        Assert.Contains("は存在しないフォルダーです", lr.CurrentLog.Single())
        Assert.False(lr.NumericRename(strIn, ".jpg", "a/b", 2, 0))
        Assert.Contains("はファイル名に不適切な文字を含んでいます", lr.CurrentLog.Single())
        Assert.Equal({"01.jpg", "note.txt", "x.jpg"}, NamesIn(strIn))
    End Sub

    <Fact>
    Public Sub FolderHousekeeping()
        MakeText(Path.Combine(strRoot, "a.txt"), "a")
        MakeText(Path.Combine(strRoot, "full", "b.txt"), "b")
        MakeText(Path.Combine(strRoot, "full", "deeper", "c.txt"), "c")
        Directory.CreateDirectory(Path.Combine(strRoot, "hollow", "inner"))

        Assert.Equal(3, lr.NumberOfFilesIn(strRoot))

        ' Only folders holding nothing go, the inner one before the one around it.
        lr.EraseEmptyFolder(strRoot)
        Assert.False(Directory.Exists(Path.Combine(strRoot, "hollow")))
        Assert.True(File.Exists(Path.Combine(strRoot, "full", "deeper", "c.txt")))

        ' Everything inside goes, the top folder stays.
        lr.EraseAllFilesAndFolders(strRoot)
        Assert.True(Directory.Exists(strRoot))
        Assert.Empty(Directory.GetFileSystemEntries(strRoot))
    End Sub

    <Fact>
    Public Sub RawCopy_OverwritesAndReturnsTheMd5()
        Dim strSource As String = Path.Combine(strRoot, "s.txt")
        Dim strTarget As String = Path.Combine(strRoot, "t.txt")
        MakeText(strSource, "new text")
        MakeText(strTarget, "old")

        Assert.Equal(Md5Of(strSource), lr.RawCopy(strSource, strTarget))
        Assert.Equal("new text", File.ReadAllText(strTarget))
        ' The checksum leaves the copy closed, so it can be opened for writing alone.
        File.Open(strTarget, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Dispose()

        Assert.Equal("", lr.RawCopy(Path.Combine(strRoot, "none.txt"), strTarget))
        Assert.StartsWith("LOG: RawCopy Error: ", lr.CurrentLog.Last())
    End Sub

End Class
