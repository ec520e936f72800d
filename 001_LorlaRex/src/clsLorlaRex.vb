' Renumbers files across a folder tree, either by renaming them in place or by copying them into a
' matching target tree under numbered names, optionally shrinking them or re-encoding them as JPEG
' along the way. Each public entry point checks its input, clears the shared log and seeds the
' shared counter. It then hands off to a recursive worker that handles one folder's files before
' moving into its subfolders, depth first. Every copy is checksummed through getMd5Hash_File, and
' an empty checksum is the failure signal that turns the run's result False. Progress is reported
' through events, and every outcome, including caught exceptions, is appended to a log that the
' caller reads after the run.
Imports System.Drawing
Imports System.Windows.Media.Imaging

Public Class clsLorlaRex

    ''' <summary>
    ''' Each event carries the name of the routine that raises it; Started and Finished come from
    ''' both public renumbering routines, while the per-file and per-folder events are raised only
    ''' during NumericRenameCopy.
    ''' </summary>
    Public Event Started(strRoutine As String)
    Public Event DoneSingleFile(strRoutine As String)
    Public Event DoneSingleFolder(strRoutine As String)
    Public Event Finished(strRoutine As String)

    ''' <summary>
    ''' Characters rejected in the leader and follower text: a double quote, backslash, slash,
    ''' colon, asterisk, question mark, angle brackets, pipe, comma, semicolon and single quote.
    ''' </summary>
    Private strKinsoku As String = """\/:*?<>|,;'"

    ''' <summary>
    ''' Running number shared by every level of the recursion; each public call seeds it from the
    ''' start number, and it is incremented before each use, so the first file gets the start number
    ''' plus one.
    ''' </summary>
    Private intCounter As Integer
    ''' <summary>
    ''' Cleared at the start of each public renumbering call and only appended to afterwards, so it
    ''' holds the lines of the latest run.
    ''' </summary>
    Private lstLog As New List(Of String)

    Private intLimitSize As Integer = 0
    Private blnResize As Boolean = False

    Private myInterpolationMode As System.Drawing.Drawing2D.InterpolationMode = Drawing2D.InterpolationMode.Default

    ''' <summary>
    ''' A positive value turns resizing on for NumericRenameCopy; zero or a negative value turns it
    ''' off and is stored as 0.
    ''' </summary>
    Public Property ResizeLimit() As Integer
        Get
            ResizeLimit = intLimitSize
        End Get
        Set(value As Integer)
            If value > 0 Then
                blnResize = True
                intLimitSize = value
            Else
                blnResize = False
                intLimitSize = 0
            End If
        End Set
    End Property

    Public Property InterpolationMode() As String
        Get
            InterpolationMode = myInterpolationMode.ToString
        End Get
        Set(value As String)
            ' Matching ignores case and any unrecognized name falls back to Default, so the getter
            ' can return a different string than was set, e.g. setting "HIGHQUALITYBICUBIC" reads
            ' back as "HighQualityBicubic".
            Select Case LCase(value)
                Case "default"
                    myInterpolationMode = Drawing2D.InterpolationMode.Default
                Case "low"
                    myInterpolationMode = Drawing2D.InterpolationMode.Low
                Case "high"
                    myInterpolationMode = Drawing2D.InterpolationMode.High
                Case "bilinear"
                    myInterpolationMode = Drawing2D.InterpolationMode.Bilinear
                Case "bicubic"
                    myInterpolationMode = Drawing2D.InterpolationMode.Bicubic
                Case "nearestneighbor"
                    myInterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                Case "highqualitybilinear"
                    myInterpolationMode = Drawing2D.InterpolationMode.HighQualityBilinear
                Case "highqualitybicubic"
                    myInterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                Case Else
                    myInterpolationMode = Drawing2D.InterpolationMode.Default
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Returns the live list rather than a snapshot, so a reference kept by the caller is emptied
    ''' by the next run.
    ''' </summary>
    Public ReadOnly Property CurrentLog As List(Of String)
        Get
            CurrentLog = lstLog
        End Get
    End Property

    ''' <summary>
    ''' Renumbers the files with extension strExt in strPath and then recurses into each subfolder,
    ''' returning True only if this folder and every descendant succeeded; the numbers come from the
    ''' intCounter field.
    ''' </summary>
    Private Function recNumericRename(ByRef strPath As String,
                                      ByRef strExt As String,
                                      ByRef strLeader As String,
                                      ByRef strF As String,
                                      ByRef intStartNum As Integer,
                                      ByRef ResetNumEachFolder As Boolean) As Boolean

        recNumericRename = True

        Dim strLogRoutineHead As String = "LOG: NumericRename "
        Dim strFile, strBase, strStem As String

        Try
            Dim myFiles() As String
            Dim myFileInfo As System.IO.FileInfo

            Dim strTemp As String

            myFiles = System.IO.Directory.GetFiles(strPath)

            For Each strFile In myFiles
                myFileInfo = New System.IO.FileInfo(strFile)
                ' strExt must include the dot, as FileInfo.Extension does, e.g. ".jpg"; the
                ' comparison ignores case.
                If UCase(myFileInfo.Extension) = UCase(strExt) Then
                    strStem = myFileInfo.Name
                    strBase = myFileInfo.FullName
                    strBase = strBase.Substring(0, Len(strBase) - Len(strStem))

                    strStem = strStem.Substring(0, Len(strStem) - Len(strExt))

                    ' The first pass moves each match to a free temporary name by appending at
                    ' least one "+" to its stem, e.g. "7.jpg" becomes "7+.jpg", so the numbered
                    ' names given in the second pass cannot collide with files not yet renamed.
                    Do
                        strStem &= "+"
                    Loop Until Not System.IO.File.Exists(strBase & strStem & strExt)

                    lstLog.Add(strLogRoutineHead & """" & myFileInfo.FullName & """ TO """ & strStem & strExt & """")
                    My.Computer.FileSystem.RenameFile(strFile, strStem & strExt)
                End If
            Next

            ' The folder is listed again because the first pass changed every matching name.
            myFiles = System.IO.Directory.GetFiles(strPath)
            For Each strFile In myFiles
                myFileInfo = New System.IO.FileInfo(strFile)

                If UCase(myFileInfo.Extension) = UCase(strExt) Then
                    intCounter += 1
                    ' The counter is zero-padded to the width of strF; with three zeros and a
                    ' counter of 7, leader "img" gives "img007" followed by strExt.
                    strTemp = strLeader & Format(intCounter, strF)
                    lstLog.Add(strLogRoutineHead & """" & strFile & """ TO """ & strTemp & strExt & """")
                    My.Computer.FileSystem.RenameFile(strFile, strTemp & strExt)
                End If
            Next

            ' The reset to 0 comes after this folder's files and before its subfolders, so each
            ' subfolder restarts at 1 whatever the start number was; without it, numbering
            ' continues through the tree in depth-first order.
            If ResetNumEachFolder Then intCounter = 0

        Catch ex As System.Exception
            lstLog.Add(strLogRoutineHead & ex.Message)
            recNumericRename = False
        End Try

        ' Subfolders are handled even if this folder's files failed, because they sit in a
        ' separate Try.
        Try
            Dim myDirs() As String
            Dim strDir As String
            Dim blnChild As Boolean

            myDirs = System.IO.Directory.GetDirectories(strPath)
            For Each strDir In myDirs
                blnChild = recNumericRename(strDir, strExt, strLeader, strF, intCounter, ResetNumEachFolder)
                recNumericRename = recNumericRename And blnChild
            Next

        Catch ex As Exception
            lstLog.Add("LOG: GetDirectory Error: " & ex.Message)
            recNumericRename = False
        End Try

        Exit Function

    End Function

    ''' <summary>
    ''' Returns False without touching any file when the base folder is missing or the leader
    ''' contains a rejected character; Finished is not raised on those early exits.
    ''' </summary>
    Public Function NumericRename(ByRef strBasePath As String,
                                  ByRef strExt As String,
                                  ByRef strLeader As String,
                                  ByRef intCol As Integer,
                                  ByRef intStartNum As Integer,
                                  Optional ByRef ResetNumEachFolder As Boolean = True) _
                        As Boolean

        RaiseEvent Started("NumericRename")

        intCounter = intStartNum
        lstLog.Clear()

        '[1] パスとリーダーの検証
        If Not System.IO.Directory.Exists(strBasePath) Then
            lstLog.Add("LOG: NumericRename ERROR: """ & strBasePath & """ は存在しないフォルダーです")
            Exit Function
        End If

        For i As Integer = 0 To Len(strKinsoku) - 1
            If InStr(strLeader, strKinsoku.Substring(i, 1)) > 0 Then
                lstLog.Add("LOG: NumericRename ERROR: """ & strLeader & """ はファイル名に不適切な文字を含んでいます")
                Exit Function
            End If
        Next

        Dim strF As String

        ' The format string is intCol zeros, so intCol sets the minimum number of digits in each
        ' number.
        strF = New String("0"c, intCol)


        NumericRename = recNumericRename(strBasePath, strExt, strLeader, strF, intCounter, ResetNumEachFolder)
        RaiseEvent Finished("NumericRename")

    End Function

    ''' <summary>
    ''' Copies the files of strPath whose extension appears in strAimExts into strPathTarget under
    ''' numbered names ending in strExt, and can copy the remaining files under their own names. It
    ''' then mirrors each subfolder into the target and recurses. The result is True only if every
    ''' copy in this folder and below succeeded.
    ''' </summary>
    Private Function recNumericRenameCopy(ByRef strPath As String,
                                          strPathTarget As String,
                                          ByRef strExt As String,
                                          strAimExts As String,
                                          ByRef strLeader As String,
                                          strFollower As String,
                                          ByRef strF As String,
                                          ByRef intStartNum As Integer,
                                          ByRef ResetNumEachFolder As Boolean,
                                          blnCopyOthers As Boolean) As Boolean

        recNumericRenameCopy = True

        Dim strLogRoutineHead As String = "LOG: NumericRename "
        Dim strFile, strStem, strTarget, strMd5 As String
        Dim strLeader2 As String = ""


        '********************************************************************************
        '** 給与明細処理用に年月を指定する場合、"*F*"を番号の前に追跡、"F"の後に年月指定を入れる
        Dim lstOthers As New List(Of String) '検索宇中でコピー対象外だったファイルを格納する
        ' With the "*F*" marker, the leader becomes the current folder's own name followed by the
        ' rest of the leader, e.g. folder "C:\in\Sales" with leader "*F*-" gives "Sales-"; the
        ' 1-based position from InStrRev equals the 0-based index just past the last separator.
        If strLeader.Length >= 3 AndAlso strLeader.Substring(0, 3) = "*F*" Then
            strLeader2 = strPath.Substring(InStrRev(strPath, IO.Path.DirectorySeparatorChar)) & strLeader.Substring(3)
        Else
            strLeader2 = strLeader
        End If
        '********************************************************************************

        Try
            Dim myFiles() As String
            Dim myFileInfo As System.IO.FileInfo

            myFiles = System.IO.Directory.GetFiles(strPath)

            ' Every file in the folder raises DoneSingleFile once in this loop, and each
            ' non-matching file raises it once more in the later pass, whether or not
            ' blnCopyOthers is set.
            For Each strFile In myFiles
                myFileInfo = New System.IO.FileInfo(strFile)
                ' strAimExts must hold uppercase extensions with dots, e.g. ".JPG.PNG". A file
                ' with no extension is not a target, though InStr with an empty search string
                ' returns 1.
                If myFileInfo.Extension <> "" AndAlso InStr(strAimExts, UCase(myFileInfo.Extension)) > 0 Then
                    intCounter += 1
                    ' For example, target "D:\out", leader "Sales-", counter 12 padded to "0012",
                    ' follower "_a" and strExt ".jpg" give "D:\out\Sales-0012_a.jpg".
                    strTarget = strPathTarget & IO.Path.DirectorySeparatorChar & strLeader2 & Format(intCounter, strF) & strFollower & strExt

                    ' Resizing takes precedence; without it, a .JPG source is copied byte for byte
                    ' and any other format is re-encoded as JPEG.
                    If blnResize Then
                        strMd5 = ResizeCopy(strFile, strTarget)
                    Else
                        If UCase(myFileInfo.Extension) = ".JPG" Then
                            strMd5 = RawCopy(strFile, strTarget)
                        Else
                            strMd5 = Trans2Jpg(strFile, strTarget)
                        End If
                    End If
                    ' An empty MD5 here means the copy failed, since the copy helpers return "" on
                    ' error, and the result becomes False.
                    lstLog.Add(strLogRoutineHead & """" & strFile & """ TO """ & strTarget & """ MD5:" & strMd5)
                    If strMd5 = "" Then recNumericRenameCopy = False

                Else
                    '********************************************************************************
                    ' 対象外だったファイルは、格納していく (後の処理で追加コピーを行うため)
                    '********************************************************************************
                    lstOthers.Add(strFile)
                    '********************************************************************************
                End If

                'NumericRenameCopy専用の終了通知
                RaiseEvent DoneSingleFile("NumericRenameCopy")

            Next

            ' This reset happens before the other files are copied and before the subfolders are
            ' entered, so with ResetNumEachFolder each subfolder restarts at 1.
            If ResetNumEachFolder Then intCounter = 0

            '********************************************************************************
            ' 対象外だったファイル群を、或る場合は、追加コピーする(後の処理で追加コピーを行うため)
            '********************************************************************************
            If blnCopyOthers Then
                For Each strFile In lstOthers
                    myFileInfo = New System.IO.FileInfo(strFile)

                    strStem = myFileInfo.Name
                    strStem = strStem.Substring(0, Len(strStem) - Len(myFileInfo.Extension))

                    strTarget = strPathTarget & IO.Path.DirectorySeparatorChar & strStem & myFileInfo.Extension

                    ' Unlike the renaming pass, the original name is tried first, and "+" is
                    ' appended to the stem only while the target exists, e.g. "notes.txt" and then
                    ' "notes+.txt".
                    Do While System.IO.File.Exists(strTarget)
                        strStem &= "+"
                        strTarget = strPathTarget & IO.Path.DirectorySeparatorChar & strStem & myFileInfo.Extension
                    Loop

                    strMd5 = RawCopy(strFile, strTarget)
                    lstLog.Add(strLogRoutineHead & """" & myFileInfo.FullName & """ TO """ & strStem & myFileInfo.Extension & """ MD5:" & strMd5)
                    If strMd5 = "" Then recNumericRenameCopy = False

                    'NumericRenameCopy専用の終了通知
                    RaiseEvent DoneSingleFile("NumericRenameCopy")
                Next

            Else
                ' Without copying, the skipped files still raise DoneSingleFile, so the per-file
                ' event count does not depend on blnCopyOthers.
                For i As Integer = 1 To lstOthers.Count
                    'NumericRenameCopy専用の終了通知
                    RaiseEvent DoneSingleFile("NumericRenameCopy")
                Next
            End If
            '********************************************************************************

        Catch ex As System.Exception
            lstLog.Add(strLogRoutineHead & ex.Message)
            recNumericRenameCopy = False
        End Try

        'NumericRenameCopy専用のフォルダー終了通知
        RaiseEvent DoneSingleFolder("NumericRenameCopy")

        Try
            Dim myDirs() As String
            Dim strDir As String
            Dim blnChild As Boolean

            myDirs = System.IO.Directory.GetDirectories(strPath)
            For Each strDir In myDirs
                ' The subfolder's path relative to strPath is appended to the target, e.g. strPath
                ' "C:\in\" and strDir "C:\in\A" leave "\A" and give "D:\out\A"; trimming the
                ' trailing separator keeps a separator in the relative part whether or not strPath
                ' ends with one.
                strTarget = strPathTarget & strDir.Substring(Len(strPath.TrimEnd(IO.Path.DirectorySeparatorChar)))
                If Not System.IO.Directory.Exists(strTarget) Then
                    System.IO.Directory.CreateDirectory(strTarget)
                End If

                ' The original strLeader, marker included, is passed down so that each folder puts
                ' in its own name.
                blnChild = recNumericRenameCopy(strDir, strTarget, strExt, strAimExts, strLeader, strFollower, strF, intCounter, ResetNumEachFolder, blnCopyOthers)
                recNumericRenameCopy = recNumericRenameCopy And blnChild
            Next

        Catch ex As Exception
            lstLog.Add("LOG: GetDirectory Error: " & ex.Message)
            recNumericRenameCopy = False
        End Try

        Exit Function

    End Function

    ''' <summary>
    ''' Checks the path and affixes, seeds the counter, runs the recursive copy from strBasePath
    ''' into strTargetPath, and can then remove empty folders from the target. Only subfolders of
    ''' the target are created, not strTargetPath itself. Returns False on the early validation
    ''' exits, where Finished is not raised.
    ''' </summary>
    Public Function NumericRenameCopy(ByRef strBasePath As String,
                                      strTargetPath As String,
                                      ByRef strExt As String,
                                      strAimExts As String,
                                      ByRef strLeader As String,
                                      strFollower As String,
                                      blnCopyOthers As Boolean,
                                      ByRef intCol As Integer,
                                      ByRef intStartNum As Integer,
                                      Optional ByRef ResetNumEachFolder As Boolean = True,
                                      Optional blnEraseEmptyFolder As Boolean = False) _
                        As Boolean

        RaiseEvent Started("NumericRenameCopy")

        Dim blnReturn As Boolean

        intCounter = intStartNum
        lstLog.Clear()
        blnReturn = False

        '[1] パスとリーダーの検証
        If Not System.IO.Directory.Exists(strBasePath) Then
            lstLog.Add("LOG: NumericRename ERROR: """ & strBasePath & """ は存在しないフォルダーです")
            Exit Function
        End If

        Dim strLeader2 As String = strLeader

        '********************************************************************************
        '** 給与明細処理用に年月を指定する場合、"*F*"を番号の前に追跡、"F"の後に年月指定を入れる
        If strLeader.Length >= 3 AndAlso strLeader.Substring(0, 3) = "*F*" Then
            strLeader2 = strLeader.Substring(3)
        End If
        '********************************************************************************


        For i As Integer = 0 To Len(strKinsoku) - 1
            If InStr(strLeader2, strKinsoku.Substring(i, 1)) > 0 Then
                lstLog.Add("LOG: NumericRename ERROR: """ & strLeader & """ はファイル名に不適切な文字を含んでいます")
                Exit Function
            End If
            If InStr(strFollower, strKinsoku.Substring(i, 1)) > 0 Then
                lstLog.Add("LOG: NumericRename ERROR: """ & strFollower & """ はファイル名に不適切な文字を含んでいます")
                Exit Function
            End If
        Next

        Dim strF As String

        strF = New String("0"c, intCol)

        blnReturn = recNumericRenameCopy(strBasePath, strTargetPath, strExt, strAimExts, strLeader, strFollower, strF, intCounter, ResetNumEachFolder, blnCopyOthers)

        ' Pruning runs after all copying and can delete strTargetPath itself if nothing was
        ' written to it.
        If blnEraseEmptyFolder Then EraseEmptyFolder(strTargetPath)

        RaiseEvent Finished("NumericRenameCopy")
        Return (blnReturn)

    End Function

    ''' <summary>
    ''' Deletes strFolder and every folder beneath it that ends up holding no files, working
    ''' bottom-up; errors such as a missing folder propagate to the caller.
    ''' </summary>
    Public Sub EraseEmptyFolder(strFolder As String)

        Dim strChild As String

        Dim myFiles() As String = System.IO.Directory.GetFiles(strFolder)
        Dim myDirs() As String = System.IO.Directory.GetDirectories(strFolder)

        For Each strChild In myDirs
            EraseEmptyFolder(strChild)
        Next

        ' Subfolders are listed again after the recursion because it may have deleted some of
        ' them; the earlier file list is still current, since the recursion only removes folders.
        If myFiles.Length = 0 AndAlso System.IO.Directory.GetDirectories(strFolder).Length = 0 Then
            System.IO.Directory.Delete(strFolder)
        End If

    End Sub

    ''' <summary>
    ''' Overwrites an existing target and returns the MD5 of the written copy, or "" after logging
    ''' any error, including one raised while hashing.
    ''' </summary>
    Public Function RawCopy(strSourceFile As String, strTargetFile As String) As String

        Try
            System.IO.File.Copy(strSourceFile, strTargetFile, True)
            RawCopy = getMd5Hash_File(strTargetFile)

        Catch ex As System.Exception
            lstLog.Add("LOG: RawCopy Error: " & ex.Message)
            RawCopy = ""
        End Try

    End Function


    ''' <summary>
    ''' Decodes the source with WPF imaging and writes it as a single-frame JPEG, overwriting any
    ''' existing target; returns the MD5 of the result, or "" after logging an error. The source
    ''' path must be absolute, since a Uri is built from it.
    ''' </summary>
    Public Function Trans2Jpg(strSourceFile As String, strTargetFile As String) As String

        Try
            Dim myBitMapImage As BitmapImage
            Dim myJpegBitmapEncoder As JpegBitmapEncoder
            Dim myStream As IO.FileStream

            myBitMapImage = New BitmapImage
            With myBitMapImage
                .BeginInit()
                .UriSource = New Uri(strSourceFile)
                .EndInit()
            End With

            myStream = New IO.FileStream(strTargetFile, IO.FileMode.Create)
            Try
                myJpegBitmapEncoder = New JpegBitmapEncoder()
                myJpegBitmapEncoder.Frames.Add(BitmapFrame.Create(myBitMapImage))
                myJpegBitmapEncoder.Save(myStream)
            Finally
                ' The file must be closed before hashing so the checksum covers the finished file,
                ' and is closed on failure too.
                myStream.Close()
            End Try

            Try
                myBitMapImage = Nothing
                myJpegBitmapEncoder = Nothing
                myStream = Nothing

            Catch ex As System.Exception
            End Try

            Trans2Jpg = getMd5Hash_File(strTargetFile)

        Catch ex As System.Exception
            lstLog.Add("LOG: Trans2Jpg Error: " & ex.Message)
            Trans2Jpg = ""
        End Try

    End Function

    ''' <summary>
    ''' Scales the image so that its longer side is at most ResizeLimit and saves it as JPEG;
    ''' returns the target's MD5, or "" when the source is missing or an error was logged.
    ''' </summary>
    Private Function ResizeCopy(strSource As String, strTarget As String) As String
        Dim blnDoResize As Boolean = False

        Try
            If System.IO.File.Exists(strSource) Then
                Dim myFileInfo As System.IO.FileInfo
                Dim myOldBitMap, myNewBitMap As System.Drawing.Bitmap
                Dim myNewGraphics As System.Drawing.Graphics

                Dim intNewWidth, intNewHeight As Integer

                myOldBitMap = New System.Drawing.Bitmap(strSource)

                intNewWidth = myOldBitMap.Width
                intNewHeight = myOldBitMap.Height

                ' With a limit of 1600, a 4000 x 3000 image is wider, so its height becomes
                ' CInt(3000 / 4000 * 1600) = 1200 and its width 1600; a square image takes the
                ' height branch and gets the same result.
                If intNewWidth > intNewHeight Then
                    If intNewWidth > intLimitSize Then
                        blnDoResize = True
                        intNewHeight = CInt(intNewHeight / intNewWidth * intLimitSize)
                        intNewWidth = intLimitSize
                    End If
                Else
                    If intNewHeight > intLimitSize Then
                        blnDoResize = True
                        intNewWidth = CInt(intNewWidth / intNewHeight * intLimitSize)
                        intNewHeight = intLimitSize
                    End If
                End If

                myFileInfo = New System.IO.FileInfo(strSource)
                ' A non-JPG file is always re-encoded, even when it is within the limit and so
                ' drawn at its original size.
                If Not UCase(myFileInfo.Extension) = ".JPG" Then
                    blnDoResize = True
                End If

                If blnDoResize Then
                    myNewBitMap = New System.Drawing.Bitmap(myOldBitMap, intNewWidth, intNewHeight)

                    myNewGraphics = System.Drawing.Graphics.FromImage(myNewBitMap)
                    Try
                        myNewGraphics.InterpolationMode = myInterpolationMode

                        ' The new bitmap already holds a scaled copy; this draw repaints it using
                        ' the configured interpolation mode.
                        myNewGraphics.DrawImage(myOldBitMap, 0, 0, intNewWidth, intNewHeight)

                        ' 保存
                        myNewBitMap.Save(strTarget, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Finally
                        myOldBitMap.Dispose()
                        myNewBitMap.Dispose()
                        myNewGraphics.Dispose()
                    End Try

                    myOldBitMap = Nothing
                    myNewBitMap = Nothing
                    myNewGraphics = Nothing

                    Return getMd5Hash_File(strTarget)
                Else
                    ' A JPG within the limit is copied unchanged, and the decoded bitmap is
                    ' disposed first because it is no longer needed.
                    myOldBitMap.Dispose()
                    Return RawCopy(strSource, strTarget)
                End If

            End If

            Return ("")

        Catch ex As System.Exception
            lstLog.Add("LOG: ResizeCopy Error: " & ex.Message)
            Return ("")
        End Try

    End Function


    ''' <summary>
    ''' Deletes every file and subfolder under MyDirectory but keeps the folder itself; an exception
    ''' ends the work at that level without being reported.
    ''' </summary>
    Public Sub EraseAllFilesAndFolders(MyDirectory As String)

        Dim strFile, strChild As String

        Try
            For Each strFile In System.IO.Directory.GetFiles(MyDirectory)
                System.IO.File.Delete(strFile)
            Next

            For Each strChild In System.IO.Directory.GetDirectories(MyDirectory)
                EraseAllFilesAndFolders(strChild)
                System.IO.Directory.Delete(strChild)
            Next
        Catch ex As System.Exception

        End Try
    End Sub

    ''' <summary>
    ''' Counts files recursively; an error such as a missing or unreadable folder is swallowed, and
    ''' the count gathered so far is returned.
    ''' </summary>
    Public Function NumberOfFilesIn(strDirectory As String) As Integer

        Dim strDir As String

        NumberOfFilesIn = 0

        Try
            NumberOfFilesIn += System.IO.Directory.GetFiles(strDirectory).Count
            For Each strDir In System.IO.Directory.GetDirectories(strDirectory)
                NumberOfFilesIn += NumberOfFilesIn(strDir)
            Next
        Catch ex As System.Exception

        End Try

    End Function


End Class
