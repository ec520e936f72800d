' A form that gathers a source folder, a destination folder, extension filters and naming parts,
' then on Start passes them to a clsLorlaRex instance and reports the returned result. That
' instance's Started, DoneSingleFile and Finished events drive the progress bar, using a file
' count taken just before the run. Before the run the source must exist, and the destination is
' created, or emptied when asked. Afterwards the instance's CurrentLog goes to a log file, a log
' window, or both. Settings are saved to and restored from XML through a DataSet with an AppInfo
' table and a FieldData table.
Imports LorlaRex

Public Class frmNumRen
    Private blnSaved As Boolean = True
    ''' <summary>
    ''' This is 0 while the first resize entry is selected, and otherwise the integer shown in
    ''' cbxResize. It is handed to ResizeLimit at each start.
    ''' </summary>
    Private intSizeLimit As Integer = 0
    ''' <summary>
    ''' Holds one of the fixed mode names chosen in cbxInterpolationMode_SelectedIndexChanged, and
    ''' is handed to InterpolationMode at each start.
    ''' </summary>
    Private strInterpolationMode As String = "Default"

    ''' <summary>
    ''' WithEvents lets the Handles clauses below bind to this field. Because btnStart assigns a
    ''' fresh instance on every click, the progress handlers follow the newest instance.
    ''' </summary>
    Private WithEvents clsMyFH As clsLorlaRex

    ''' <summary>
    ''' This is the denominator for the progress percentage. It is filled from NumberOfFilesIn
    ''' before each run.
    ''' </summary>
    Private intFilesCount As Integer
    ''' <summary>
    ''' Counts DoneSingleFile events. It is reset to 0 on both Started and Finished, so each run
    ''' counts from zero.
    ''' </summary>
    Private intFinishedCount As Integer

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' Each click uses a new instance, and assigning it to the WithEvents field moves the event
        ' bindings to it.
        clsMyFH = New clsLorlaRex
        Dim result As Boolean, strResult As String, ex As Exception
        Dim strJudge As String = ""
        Dim blnEraseEmptyFolder As Boolean

        Dim fl_log As IO.TextWriter, strLogMSG As String
        ' The source folder is checked first, so a bad source aborts before anything in the
        ' destination is erased or created.
        If Not IO.Directory.Exists(tbxBasePath.Text) Then
            MessageBox.Show("操作対象元のフォルダーが不適切です", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        ' An existing destination keeps its contents unless ForceEmpty is checked.
        If IO.Directory.Exists(tbxTargetPath.Text) Then
            If cbxForceEmpty.Checked Then
                clsMyFH.EraseAllFilesAndFolders(tbxTargetPath.Text)
            End If
        Else
            ' CreateDirectory also builds missing parent folders. An invalid or inaccessible path
            ' throws, and the run is abandoned with a message.
            Try
                IO.Directory.CreateDirectory(tbxTargetPath.Text)
            Catch ex
                MessageBox.Show("コピー先フォルダーが不適切です", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If


        ' The checked types are joined into one string of dotted upper-case extensions. For
        ' example, BMP and JPG checked gives ".BMP.JPG.JPEG", and nothing checked gives an empty
        ' string.
        If cbxExtBMP.Checked Then strJudge &= ".BMP"
        If cbxExtGIF.Checked Then strJudge &= ".GIF"
        If cbxExtJPG.Checked Then strJudge &= ".JPG.JPEG"
        If cbxExtPNG.Checked Then strJudge &= ".PNG"
        If cbxExtTiff.Checked Then strJudge &= ".TIFF"

        ' The checkbox means "copy empty folders", while the argument means "erase empty folders",
        ' so the value is inverted.
        blnEraseEmptyFolder = Not cbxEmptyFolderCopy.Checked

        Try
            ' Both properties are set before counting and running, so the run uses the current
            ' combo box choices.
            clsMyFH.ResizeLimit = Me.intSizeLimit
            clsMyFH.InterpolationMode = strInterpolationMode
            ' The count must be known before the run starts, because GrowProgressBar divides by it
            ' as each file finishes.
            intFilesCount = clsMyFH.NumberOfFilesIn(tbxBasePath.Text)

            Cursor = Cursors.WaitCursor
            ' CInt on tbxColNum throws for empty or non-numeric text. The outer Catch turns that
            ' into the "conditions are wrong" message.
            result = clsMyFH.NumericRenameCopy(tbxBasePath.Text, tbxTargetPath.Text, tbxExt.Text, strJudge, tbxLeader.Text, tbxFollower.Text, cbxCopyOthers.Checked, CInt(tbxColNum.Text), 0, cbxResetNum.Checked, blnEraseEmptyFolder)
            Cursor = Cursors.Default
            If result Then
                strResult = "正常に終了しました"
            Else
                strResult = "実行中にエラーがありました"
            End If

            ' The log file is written whether the run returned True or False.
            If cbxLogFile.Checked Then
                Try
                    ' StreamWriter with a path creates the file or overwrites an existing one, so
                    ' each run replaces the previous log.
                    ' Using closes the file even when a write fails.
                    fl_log = New IO.StreamWriter(tbxLogFileName.Text)
                    Using fl_log
                        For Each strLogMSG In clsMyFH.CurrentLog
                            fl_log.WriteLine(strLogMSG)
                        Next
                    End Using
                Catch ex
                    MessageBox.Show("ログファイルが書き込めませんでした" & vbCrLf & ex.Message, "LOG-ERROR", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If

            ' Each log entry is appended to the window's text box followed by a CrLf, and
            ' ShowDialog blocks until the window is closed.
            If cbxShowLogWindow.Checked Then
                Dim fsub As New frmLOG
                fsub.tbxResult.Text = strResult
                For Each strLogMSG In clsMyFH.CurrentLog
                    fsub.tbxLOG.Text &= strLogMSG & vbCrLf
                Next
                fsub.ShowDialog()
            Else
                If result Then
                    MessageBox.Show(strResult, "SUCCESS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show(strResult, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Catch ex
            ' An exception thrown between setting the wait cursor and restoring it would otherwise
            ' leave the wait cursor showing.
            Cursor = Cursors.Default
            MessageBox.Show("条件設定に誤りがあります" & vbCrLf & ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

    End Sub

    Private Sub InitProgressBar() Handles clsMyFH.Started
        ProgressBar1.Visible = True
        intFinishedCount = 0
        ProgressBar1.Value = 0
    End Sub

    Private Sub GrowProgressBar() Handles clsMyFH.DoneSingleFile
        intFinishedCount += 1
        ' VB's "/" divides as Double, and CInt rounds half to even. For example, 1 of 8 files
        ' gives 12.5, which becomes 12, and 3 of 7 gives 42.86, which becomes 43. Max100 keeps the
        ' bar in range if more files report done than were counted.
        ProgressBar1.Value = Max100(CInt(intFinishedCount / intFilesCount * 100))
    End Sub

    Private Sub ClearProgressBar() Handles clsMyFH.Finished
        intFinishedCount = 0
        ProgressBar1.Value = 0
        ProgressBar1.Visible = False
    End Sub

    ''' <summary>
    ''' Only the upper end is capped; values below 100 pass through unchanged.
    ''' </summary>
    Private Function Max100(ByVal intNum As Integer) As Integer
        If intNum >= 100 Then Return 100
        Return intNum
    End Function
    ''' <summary>
    ''' Cancelling the dialog leaves the current path text as it was.
    ''' </summary>
    Private Sub btnPathSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPathSelect.Click
        Dim fsd As New FolderBrowserDialog
        If fsd.ShowDialog() <> DialogResult.OK Then Exit Sub
        tbxBasePath.Text = fsd.SelectedPath
    End Sub

    Private Sub btnPathSelect2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPathSelect2.Click
        Dim fsd As New FolderBrowserDialog
        If fsd.ShowDialog() <> DialogResult.OK Then Exit Sub
        tbxTargetPath.Text = fsd.SelectedPath
    End Sub

    ''' <summary>
    ''' Trims the text and makes sure it starts with a dot. For example, " jpg " becomes ".jpg", and
    ''' empty text becomes ".". Assigning Text also raises TextChanged, which refreshes the preview
    ''' again.
    ''' </summary>
    Private Sub tbxExt_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxExt.LostFocus
        Dim strTemp As String
        strTemp = Trim(tbxExt.Text)
        If Not strTemp.StartsWith(".") Then
            tbxExt.Text = "." & strTemp
            ImageStringSet()
        Else
            tbxExt.Text = strTemp
            ImageStringSet()
        End If
    End Sub

    ''' <summary>
    ''' Accepts integers 1 to 10, and resets any other non-empty value to "2" with a message. Empty
    ''' text is left alone so the box can be cleared while typing. Since CInt rounds, "3.6" is
    ''' rewritten as "4". Writing Text here raises this handler again, but the second pass sees a
    ''' valid value and stops.
    ''' </summary>
    Private Sub tbxColNum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxColNum.TextChanged
        Dim intNum As Integer
        If IsNumeric(tbxColNum.Text) Then
            intNum = CInt(tbxColNum.Text)
            If (intNum < 1) Or (intNum > 10) Then
                MessageBox.Show("数値は1～10の整数です" & vbCrLf & "2に設定しました", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                tbxColNum.Text = "2"
                ImageStringSet()
            Else
                tbxColNum.Text = CStr(intNum)
                ImageStringSet()
            End If
        Else
            If Len(tbxColNum.Text) > 0 Then
                MessageBox.Show("数値は1～10の整数です" & vbCrLf & "2に設定しました", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                tbxColNum.Text = "2"
                ImageStringSet()
            End If
        End If
    End Sub

    Private Sub ImageStringSet()
        ' Builds a sample name from the leader, one "0" per digit column, the follower and the
        ' extension. For example, "img_", 3, "" and ".jpg" give "img_000.jpg". Val gives 0 for
        ' empty text, so no zeros are shown.
        lblImage.Text = tbxLeader.Text & New String("0"c, CInt(Val(tbxColNum.Text))) & tbxFollower.Text & tbxExt.Text
    End Sub

    ''' <summary>
    ''' Exceptions from ImageStringSet are ignored.
    ''' </summary>
    Private Sub tbxExt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxExt.TextChanged
        Try
            ImageStringSet()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Any change to the leader or follower, or leaving the column box, rebuilds the preview.
    ''' </summary>
    Private Sub ImageString_Rebuild(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxLeader.TextChanged, tbxColNum.LostFocus, tbxFollower.TextChanged
        ImageStringSet()
    End Sub

    Private Sub cbxLogFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxLogFile.CheckedChanged
        ' Checking the box opens the file picker at once. A cancelled picker leaves the box
        ' checked with an empty name. Unchecking clears the name, so a saved settings file stores
        ' it empty.
        If cbxLogFile.Checked Then
            tbxLogFileName.Visible = True
            btnLogFile.Visible = True
            SetLogFileName()
        Else
            tbxLogFileName.Visible = False
            btnLogFile.Visible = False
            tbxLogFileName.Text = ""
        End If
    End Sub

    Private Sub btnLogFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogFile.Click
        SetLogFileName()
    End Sub

    ''' <summary>
    ''' CheckFileExists is False so a new log file name can be typed, while CheckPathExists still
    ''' requires its folder to exist.
    ''' </summary>
    Private Sub SetLogFileName()
        Dim fileDia As New OpenFileDialog

        fileDia.Filter = "TXT|*.txt|LOG|*.log|ALL|*.*"
        fileDia.CheckPathExists = True
        fileDia.CheckFileExists = False
        fileDia.Multiselect = False

        If fileDia.ShowDialog() <> DialogResult.OK Then Exit Sub

        tbxLogFileName.Text = fileDia.FileName
    End Sub

    ''' <summary>
    ''' End stops the process immediately, without raising the form's closing events.
    ''' </summary>
    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        End
    End Sub

    Private Sub frmNumRen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With My.Application.Info
            ' The title bar shows the assembly description, product name and four-part version.
            Me.Text = .Description & " " & .ProductName & " ver." & .Version.Major.ToString & "." & .Version.Minor.ToString & "." & .Version.Build.ToString & "." & .Version.Revision.ToString
        End With
    End Sub

    Private Sub cbxResize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxResize.SelectedIndexChanged
        ' The first entry stands for no resizing and sets the limit to 0. Every other entry must
        ' be integer text, or CInt throws.
        If cbxResize.Text = cbxResize.Items(0).ToString Then
            lblInterpolationMode.Visible = False
            cbxInterpolationMode.Visible = False
            intSizeLimit = 0
        Else
            lblInterpolationMode.Visible = True
            cbxInterpolationMode.Visible = True
            intSizeLimit = CInt(cbxResize.Text)
        End If
    End Sub

    ''' <summary>
    ''' More specific names are tested before shorter names they contain. For example, text holding
    ''' "HighQualityBilinear" must not fall through to "Bilinear" or "High". Unmatched text falls
    ''' back to "Default".
    ''' </summary>
    Private Sub cbxInterpolationMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxInterpolationMode.SelectedIndexChanged
        If cbxInterpolationMode.Text.Contains("HighQualityBicubic") Then
            strInterpolationMode = "HighQualityBicubic"
        ElseIf cbxInterpolationMode.Text.Contains("HighQualityBilinear") Then
            strInterpolationMode = "HighQualityBilinear"
        ElseIf cbxInterpolationMode.Text.Contains("NearestNeighbor") Then
            strInterpolationMode = "NearestNeighbor"
        ElseIf cbxInterpolationMode.Text.Contains("Bicubic") Then
            strInterpolationMode = "Bicubic"
        ElseIf cbxInterpolationMode.Text.Contains("Bilinear") Then
            strInterpolationMode = "Bilinear"
        ElseIf cbxInterpolationMode.Text.Contains("High") Then
            strInterpolationMode = "High"
        ElseIf cbxInterpolationMode.Text.Contains("Low") Then
            strInterpolationMode = "Low"
        ElseIf cbxInterpolationMode.Text.Contains("Default") Then
            strInterpolationMode = "Default"
        Else
            strInterpolationMode = "Default"
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' An open-file dialog with CheckFileExists False serves as a save picker. WriteXml on a
        ' path overwrites any existing file.
        Dim fileDia As New OpenFileDialog

        fileDia.Filter = "NRNX|*.nrnx|ALL|*.*"
        fileDia.CheckPathExists = True
        fileDia.CheckFileExists = False
        fileDia.Multiselect = False

        If fileDia.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim strTarget As String = fileDia.FileName
        Dim DTS As DataSet
        Dim DR As DataRow

        ' The saved document holds two tables, AppInfo and FieldData, each with a single row.
        DTS = New DataSet
        DTS.DataSetName = "NumRenDataSet"
        DTS.Namespace = "NumericRenamerData"

        'AppInfoテーブルのセットアップ
        DTS.Tables.Add("AppInfo")
        DTS.Tables("AppInfo").Columns.Add("AppName")
        DTS.Tables("AppInfo").Columns.Add("Version")

        'AppInfoテーブルにデータを生成
        DR = DTS.Tables("AppInfo").NewRow
        DR.Item("AppName") = My.Application.Info.ProductName
        ' The full four-part version is stored, but btnLoad_Click compares only its first six
        ' characters.
        DR.Item("Version") = VersionStr()
        DTS.Tables("AppInfo").Rows.Add(DR)

        'FieldDataテーブルのセットアップ
        DTS.Tables.Add("FieldData")
        DTS.Tables("FieldData").Columns.Add("BasePath")
        DTS.Tables("FieldData").Columns.Add("TargetPath")
        DTS.Tables("FieldData").Columns.Add("ForceEmpty")
        '以下対象拡張子
        DTS.Tables("FieldData").Columns.Add("JPG")
        DTS.Tables("FieldData").Columns.Add("BMP")
        DTS.Tables("FieldData").Columns.Add("GIF")
        DTS.Tables("FieldData").Columns.Add("PNG")
        DTS.Tables("FieldData").Columns.Add("Tiff")
        DTS.Tables("FieldData").Columns.Add("EXT")

        DTS.Tables("FieldData").Columns.Add("CopyOthers")
        DTS.Tables("FieldData").Columns.Add("Resize")
        DTS.Tables("FieldData").Columns.Add("InterpolationMode")
        DTS.Tables("FieldData").Columns.Add("ColNum")
        DTS.Tables("FieldData").Columns.Add("Leader")
        DTS.Tables("FieldData").Columns.Add("Follower")
        DTS.Tables("FieldData").Columns.Add("ResetNum")
        DTS.Tables("FieldData").Columns.Add("EmptyFolderCopy")
        DTS.Tables("FieldData").Columns.Add("ShowLogWindow")
        DTS.Tables("FieldData").Columns.Add("LogFile")
        DTS.Tables("FieldData").Columns.Add("LogFileName")


        'FieldDataテーブルにデータを生成
        DR = DTS.Tables("FieldData").NewRow
        DR.Item("BasePath") = tbxBasePath.Text
        DR.Item("TargetPath") = tbxTargetPath.Text
        ' Checkbox states are stored as "True" or "False" text and read back through S2B.
        DR.Item("ForceEmpty") = cbxForceEmpty.Checked.ToString
        DR.Item("JPG") = cbxExtJPG.Checked.ToString
        DR.Item("BMP") = cbxExtBMP.Checked.ToString
        DR.Item("GIF") = cbxExtGIF.Checked.ToString
        DR.Item("PNG") = cbxExtPNG.Checked.ToString
        DR.Item("Tiff") = cbxExtTiff.Checked.ToString
        DR.Item("EXT") = tbxExt.Text

        DR.Item("CopyOthers") = cbxCopyOthers.Checked.ToString
        ' The selected combo items are stored, and btnLoad_Click restores them by setting the
        ' combo box Text.
        DR.Item("Resize") = cbxResize.SelectedItem
        DR.Item("InterpolationMode") = cbxInterpolationMode.SelectedItem
        DR.Item("ColNum") = tbxColNum.Text
        DR.Item("Leader") = tbxLeader.Text
        DR.Item("Follower") = tbxFollower.Text
        DR.Item("ResetNum") = cbxResetNum.Checked.ToString
        DR.Item("EmptyFolderCopy") = cbxEmptyFolderCopy.Checked.ToString
        DR.Item("ShowLogWindow") = cbxShowLogWindow.Checked.ToString
        DR.Item("LogFile") = cbxLogFile.Checked.ToString
        DR.Item("LogFileName") = tbxLogFileName.Text

        DTS.Tables("FieldData").Rows.Add(DR)

        ' WriteXml is called without a schema, so on reading every column comes back as text.
        DTS.WriteXml(strTarget)
        DTS.Dispose()

    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Dim fileDia As New OpenFileDialog

        fileDia.Filter = "NRNX|*.nrnx|ALL|*.*"
        fileDia.CheckPathExists = True
        ' Unlike saving, loading requires the chosen file to exist.
        fileDia.CheckFileExists = True
        fileDia.Multiselect = False

        If fileDia.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim strTarget As String = fileDia.FileName
        Dim DTS As DataSet
        DTS = New DataSet

        Dim BasePath As String = ""
        Dim TargetPath As String = ""
        Dim blnJPG As Boolean = False
        Dim blnGIF As Boolean = False
        Dim blnBMP As Boolean = False
        Dim blnPNG As Boolean = False
        Dim blnTiff As Boolean = False
        Dim blnForceEmpty As Boolean = False
        Dim blnCopyOthers As Boolean = False
        Dim strResize As String = "変更なし"
        Dim strInterpolationMode As String = "既定のモード (Default)"
        Dim strColNum As String = "2"
        Dim strLeader As String = ""
        Dim strFollower As String = ""
        Dim blnResetNum As Boolean = False
        Dim blnEmptyFolderCopy As Boolean = False
        Dim blnShowLogWindow As Boolean = False
        Dim blnLogFile As Boolean = False
        Dim strLogFileName As String = ""
        ' All values are read into locals first and applied to the controls only after every read
        ' succeeds, so a file that is not XML or lacks a table or column leaves the form unchanged.
        Try
            DTS.ReadXml(strTarget)
            ' Rows(0) throws on a missing table or empty row set, which is caught below. A
            ' different product name stops the load before any field is read.
            If DTS.Tables("AppInfo").Rows(0).Item("AppName").ToString <> My.Application.Info.ProductName Then
                MessageBox.Show("別のアプリケーションのデータです")
                Exit Sub
            End If
            If DTS.Tables("AppInfo").Rows(0).Item("Version").ToString.Substring(0, 6) <> VersionStr.Substring(0, 6) Then
                MessageBox.Show("対応できないバージョンのデータです")
                Exit Sub
            End If
            BasePath = DTS.Tables("FieldData").Rows(0).Item("BasePath").ToString
            TargetPath = DTS.Tables("FieldData").Rows(0).Item("TargetPath").ToString
            blnForceEmpty = S2B(DTS.Tables("FieldData").Rows(0).Item("ForceEmpty").ToString)
            blnJPG = S2B(DTS.Tables("FieldData").Rows(0).Item("JPG").ToString)
            blnBMP = S2B(DTS.Tables("FieldData").Rows(0).Item("BMP").ToString)
            blnGIF = S2B(DTS.Tables("FieldData").Rows(0).Item("GIF").ToString)
            blnPNG = S2B(DTS.Tables("FieldData").Rows(0).Item("PNG").ToString)
            blnTiff = S2B(DTS.Tables("FieldData").Rows(0).Item("Tiff").ToString)
            blnCopyOthers = S2B(DTS.Tables("FieldData").Rows(0).Item("CopyOthers").ToString)
            strResize = DTS.Tables("FieldData").Rows(0).Item("Resize").ToString
            strInterpolationMode = DTS.Tables("FieldData").Rows(0).Item("InterpolationMode").ToString
            strColNum = DTS.Tables("FieldData").Rows(0).Item("ColNum").ToString
            strLeader = DTS.Tables("FieldData").Rows(0).Item("Leader").ToString
            strFollower = DTS.Tables("FieldData").Rows(0).Item("Follower").ToString
            blnResetNum = S2B(DTS.Tables("FieldData").Rows(0).Item("ResetNum").ToString)
            blnEmptyFolderCopy = S2B(DTS.Tables("FieldData").Rows(0).Item("EmptyFolderCopy").ToString)
            blnShowLogWindow = S2B(DTS.Tables("FieldData").Rows(0).Item("ShowLogWindow").ToString)
            blnLogFile = S2B(DTS.Tables("FieldData").Rows(0).Item("LogFile").ToString)
            ' The log file name is taken only when logging was on when the file was saved.
            If blnLogFile Then
                strLogFileName = DTS.Tables("FieldData").Rows(0).Item("LogFileName").ToString
            Else
                strLogFileName = ""
            End If
        Catch ex As Exception
            MessageBox.Show("データの読み込みに失敗しました")
            Exit Sub
        End Try

        tbxBasePath.Text = BasePath
        tbxTargetPath.Text = TargetPath
        cbxForceEmpty.Checked = blnForceEmpty

        cbxExtJPG.Checked = blnJPG
        cbxExtBMP.Checked = blnBMP
        cbxExtGIF.Checked = blnGIF
        cbxExtPNG.Checked = blnPNG
        cbxExtTiff.Checked = blnTiff

        cbxCopyOthers.Checked = blnCopyOthers

        ' Setting Text on the combo boxes can raise their SelectedIndexChanged handlers, which
        ' update intSizeLimit and strInterpolationMode.
        cbxResize.Text = strResize
        cbxInterpolationMode.Text = strInterpolationMode
        ' This assignment runs tbxColNum_TextChanged, so an out-of-range saved value is reset to
        ' "2" with a message.
        tbxColNum.Text = strColNum
        tbxLeader.Text = strLeader
        tbxFollower.Text = strFollower
        cbxResetNum.Checked = blnResetNum
        cbxEmptyFolderCopy.Checked = blnEmptyFolderCopy

        cbxShowLogWindow.Checked = blnShowLogWindow

        ' If this turns the box from unchecked to checked, cbxLogFile_CheckedChanged opens the
        ' file picker. The next line then replaces whatever was picked with the saved name.
        cbxLogFile.Checked = blnLogFile
        tbxLogFileName.Text = strLogFileName


    End Sub

    ''' <summary>
    ''' Returns "Major.Minor.Build.Revision" without the description. It is used both when writing
    ''' AppInfo and when checking it on load.
    ''' </summary>
    Private Function VersionStr() As String
        With My.Application.Info
            VersionStr = .Version.Major.ToString & "." & .Version.Minor.ToString & "." & .Version.Build.ToString & "." & .Version.Revision.ToString
        End With
    End Function

    ''' <summary>
    ''' The comparison is trimmed and case-insensitive: "TRUE", "YES" and "YAH" give True. Anything
    ''' else, including empty text, gives False.
    ''' </summary>
    Private Function S2B(ByVal strExpression As String) As Boolean
        Dim strTemp As String = UCase(Trim(strExpression))
        If strTemp = "TRUE" Then Return True
        If strTemp = "FALSE" Then Return False
        If strTemp = "YES" Then Return True
        If strTemp = "NO" Then Return False
        If strTemp = "YAH" Then Return True
        Return False
    End Function
End Class
