Imports System.Drawing
Imports System.IO
Imports NumRen
Imports Xunit

''' <summary>
''' The main window's jobs, driven through its controls as a person would. The modal windows
''' that open are answered by a DialogAnswerer.
''' </summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' Drives the main window through its controls on real temporary folders and checks the files,
    ''' previews and messages that result. xUnit builds a fresh instance for each test, so each test
    ''' gets its own form, DialogAnswerer and folder. The constructor shows the form and fills "in"
    ''' with a JPEG, a PNG, a text file, a JPEG in a subfolder and an empty folder. It also puts a
    ''' stale file under "out" and points the two path boxes at these folders. Every modal window a
    ''' click opens is answered by the answerer, and the tests compare its Seen list with the
    ''' expected messages.
    ''' </summary>
    Private ReadOnly frm As New frmNumRen
    Private ReadOnly answerer As New DialogAnswerer
    ''' <summary>
    ''' strIn and strOut are built from strRoot, so it must stay declared above them: field
    ''' initializers run in declaration order.
    ''' </summary>
    Private ReadOnly strRoot As String = NewFolder()
    Private ReadOnly strIn As String = Path.Combine(strRoot, "in")
    Private ReadOnly strOut As String = Path.Combine(strRoot, "out")

    Public Sub New()
        frm.Show()
        MakeImage(Path.Combine(strIn, "a.jpg"), 640, 480)
        MakeImage(Path.Combine(strIn, "b.png"), 100, 50)
        MakeText(Path.Combine(strIn, "note.txt"), "note")
        MakeImage(Path.Combine(strIn, "sub", "c.jpg"), 40, 30)
        Directory.CreateDirectory(Path.Combine(strIn, "empty"))
        MakeText(Path.Combine(strOut, "old", "old.txt"), "old")
        frm.tbxBasePath.Text = strIn
        frm.tbxTargetPath.Text = strOut
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        answerer.Dispose()
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub NameStylePreviewAndDigitCount()
        frm.tbxLeader.Text = "IMG_"
        frm.tbxColNum.Text = "3"
        frm.tbxFollower.Text = "_a"
        Assert.Equal("IMG_000_a.jpg", frm.lblImage.Text)

        ' 0 and 11 lie outside 1 to 10, and x is no integer, so each is replaced by 2 and raises
        ' one error box; the next assertion therefore expects three identical entries.
        For Each strDigits As String In {"0", "11", "x"}
            frm.tbxColNum.Text = strDigits
            Assert.Equal("2", frm.tbxColNum.Text)
        Next
        Assert.Equal(Enumerable.Repeat("ERROR: 数値は1～10の整数です" & vbCrLf & "2に設定しました", 3), answerer.Seen)
        ' The preview follows the reset count: two digits, so 000 became 00.
        Assert.Equal("IMG_00_a.jpg", frm.lblImage.Text)

        ' While the digit count is cleared, the preview goes on without digits.
        frm.tbxColNum.Text = ""
        frm.tbxLeader.Text = "X"
        Assert.Equal("X_a.jpg", frm.lblImage.Text)
    End Sub

    <Fact>
    Public Sub RunCopiesRenumberedResizedFilesIntoAnEmptiedTarget()
        frm.cbxExtPNG.Checked = True
        ' With a 320 limit, a.jpg at 640x480 comes out at 320x240, while b.png at 100x50 already
        ' fits and keeps its size; both come out named .jpg.
        frm.cbxResize.SelectedItem = "320"
        frm.cbxInterpolationMode.SelectedIndex = 7
        frm.tbxLeader.Text = "N"
        frm.tbxFollower.Text = "_r"
        frm.cbxCopyOthers.Checked = True
        frm.cbxEmptyFolderCopy.Checked = False

        frm.btnStart.PerformClick()

        ' The absence of old shows the target was emptied first, and the absence of empty shows
        ' empty-folder copying was off; in sub the numbering starts again at 01.
        Assert.Equal({"N01_r.jpg", "N02_r.jpg", "note.txt"}, NamesIn(strOut))
        Assert.Equal({"N01_r.jpg"}, NamesIn(Path.Combine(strOut, "sub")))
        Assert.Equal({Path.Combine(strOut, "sub")}, Directory.GetDirectories(strOut))
        Dim mySizes = Directory.GetFiles(strOut, "*.jpg").Select(Function(f) Image.FromFile(f).Size).ToArray()
        Assert.Contains(New Size(320, 240), mySizes)
        Assert.Contains(New Size(100, 50), mySizes)
        Assert.False(frm.ProgressBar1.Visible)
        Assert.Equal({"SUCCESS: 正常に終了しました"}, answerer.Seen)
    End Sub

    <Fact>
    Public Sub RunRefusesAMissingSourceFolder()
        frm.tbxBasePath.Text = Path.Combine(strRoot, "none")

        frm.btnStart.PerformClick()

        Assert.Equal({"ERROR: 操作対象元のフォルダーが不適切です"}, answerer.Seen)
        ' The stale file survives, so the missing source is refused before the target is emptied.
        Assert.True(File.Exists(Path.Combine(strOut, "old", "old.txt")))
    End Sub

    <Fact>
    Public Sub RunShowsTheResultWindow()
        frm.cbxShowLogWindow.Checked = True

        frm.btnStart.PerformClick()

        ' The answerer joined the result box and the log box with a line feed; vbLf(0) is that
        ' character as a Char for Split.
        Dim strShown() As String = answerer.Seen.Single().Split(vbLf(0))
        Assert.Equal("正常に終了しました", strShown(0))
        Assert.Equal(2, strShown.Count(Function(s) s.StartsWith("LOG: NumericRename ")))
        Assert.Empty(Windows.Forms.Application.OpenForms.OfType(Of frmLOG)())
    End Sub

    <Fact>
    Public Sub RunWritesTheLogFile()
        ' Checking the box opens a file dialog at once, and the answerer fills it with this name,
        ' so the name must be set before the click.
        answerer.FileName = Path.Combine(strRoot, "run.log")
        frm.cbxLogFile.Checked = True
        Assert.Equal(answerer.FileName, frm.tbxLogFileName.Text)

        frm.btnStart.PerformClick()

        Dim strLines() As String = File.ReadAllLines(answerer.FileName)
        Assert.Equal(2, strLines.Length)
        Assert.All(strLines, Sub(s) Assert.Contains(""" MD5:", s))
    End Sub

    <Fact>
    Public Sub SaveAndLoadSettings()
        Dim strSettings As String = Path.Combine(strRoot, "s.nrnx")
        ' Checking cbxLogFile below opens the same file dialog, so a log name is given first; the
        ' settings name replaces it only once the snapshot is taken.
        answerer.FileName = Path.Combine(strRoot, "run.log")
        frm.cbxForceEmpty.Checked = False
        frm.cbxExtJPG.Checked = False
        frm.cbxExtBMP.Checked = True
        frm.cbxExtTiff.Checked = True
        frm.cbxCopyOthers.Checked = True
        frm.cbxResize.SelectedItem = "800"
        frm.cbxInterpolationMode.SelectedIndex = 4
        frm.tbxColNum.Text = "4"
        frm.tbxLeader.Text = "L"
        frm.tbxFollower.Text = "F"
        frm.cbxResetNum.Checked = False
        frm.cbxEmptyFolderCopy.Checked = False
        frm.cbxShowLogWindow.Checked = True
        frm.cbxLogFile.Checked = True
        Dim strBefore As String = Snapshot()
        answerer.FileName = strSettings
        frm.btnSave.PerformClick()

        frm.tbxBasePath.Text = "x"
        frm.tbxTargetPath.Text = "y"
        frm.cbxForceEmpty.Checked = True
        frm.cbxExtJPG.Checked = True
        frm.cbxExtBMP.Checked = False
        frm.cbxExtGIF.Checked = True
        frm.cbxExtPNG.Checked = True
        frm.cbxExtTiff.Checked = False
        frm.cbxCopyOthers.Checked = False
        frm.cbxResize.SelectedIndex = 0
        frm.cbxInterpolationMode.SelectedIndex = 0
        frm.tbxColNum.Text = "2"
        frm.tbxLeader.Text = ""
        frm.tbxFollower.Text = ""
        frm.cbxResetNum.Checked = True
        frm.cbxEmptyFolderCopy.Checked = True
        frm.cbxShowLogWindow.Checked = False
        frm.cbxLogFile.Checked = False
        Assert.NotEqual(strBefore, Snapshot())

        frm.btnLoad.PerformClick()
        Assert.Equal(strBefore, Snapshot())

        ' Another application's file is refused and changes nothing.
        File.WriteAllText(strSettings, File.ReadAllText(strSettings).Replace("<AppName>NumRen<", "<AppName>Other<").Replace("<Leader>L<", "<Leader>M<"))
        ' The leader is also changed to M: had the file been applied, the snapshot would differ.
        frm.btnLoad.PerformClick()
        ' The box has an empty caption, so the answerer's entry starts with the separator alone.
        Assert.Equal(": 別のアプリケーションのデータです", answerer.Seen.Last())
        Assert.Equal(strBefore, Snapshot())

        ' Cancelled dialogs and a file that is not XML change nothing either.
        answerer.FileName = Nothing
        ' With FileName Nothing the answerer cancels both dialogs, and the final snapshot shows
        ' neither the save nor the load changed anything.
        frm.btnSave.PerformClick()
        frm.btnLoad.PerformClick()
        answerer.FileName = strSettings
        File.WriteAllText(strSettings, "not xml")
        frm.btnLoad.PerformClick()
        Assert.Equal(": データの読み込みに失敗しました", answerer.Seen.Last())
        Assert.Equal(strBefore, Snapshot())
    End Sub

    ''' <summary>Every saved control's value, and the size limit that the run would use.</summary>
    Private Function Snapshot() As String
        ' tbxLogFileName is included, so a load must also bring back the log file name.
        Return String.Join("|", frm.tbxBasePath.Text, frm.tbxTargetPath.Text, frm.cbxForceEmpty.Checked, frm.cbxExtJPG.Checked,
                           frm.cbxExtBMP.Checked, frm.cbxExtGIF.Checked, frm.cbxExtPNG.Checked, frm.cbxExtTiff.Checked,
                           frm.cbxCopyOthers.Checked, frm.cbxResize.Text, frm.cbxInterpolationMode.Text, frm.tbxColNum.Text,
                           frm.tbxLeader.Text, frm.tbxFollower.Text, frm.cbxResetNum.Checked, frm.cbxEmptyFolderCopy.Checked,
                           frm.cbxShowLogWindow.Checked, frm.cbxLogFile.Checked, frm.tbxLogFileName.Text)
    End Function

    <Fact>
    Public Sub FolderPickersFillTheirBoxes()
        ' The answerer sets the folder dialog's SelectedPath to this and accepts it; in and out
        ' are swapped so that each box differs from its constructor value.
        answerer.FolderName = strOut
        frm.btnPathSelect.PerformClick()
        Assert.Equal(strOut, frm.tbxBasePath.Text)

        answerer.FolderName = strIn
        frm.btnPathSelect2.PerformClick()
        Assert.Equal(strIn, frm.tbxTargetPath.Text)
    End Sub

End Class
