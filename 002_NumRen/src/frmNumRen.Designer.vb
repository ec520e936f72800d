<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNumRen
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNumRen))
        Me.btnStart = New System.Windows.Forms.Button()
        Me.tbxBasePath = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnPathSelect = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbxExt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbxColNum = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbxLeader = New System.Windows.Forms.TextBox()
        Me.lblImage = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbxResetNum = New System.Windows.Forms.CheckBox()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.cbxShowLogWindow = New System.Windows.Forms.CheckBox()
        Me.cbxLogFile = New System.Windows.Forms.CheckBox()
        Me.tbxLogFileName = New System.Windows.Forms.TextBox()
        Me.btnLogFile = New System.Windows.Forms.Button()
        Me.btnQuit = New System.Windows.Forms.Button()
        Me.btnPathSelect2 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbxTargetPath = New System.Windows.Forms.TextBox()
        Me.cbxForceEmpty = New System.Windows.Forms.CheckBox()
        Me.cbxExtJPG = New System.Windows.Forms.CheckBox()
        Me.cbxExtBMP = New System.Windows.Forms.CheckBox()
        Me.cbxExtGIF = New System.Windows.Forms.CheckBox()
        Me.cbxExtTiff = New System.Windows.Forms.CheckBox()
        Me.cbxExtPNG = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbxFollower = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.cbxEmptyFolderCopy = New System.Windows.Forms.CheckBox()
        Me.cbxCopyOthers = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbxResize = New System.Windows.Forms.ComboBox()
        Me.lblInterpolationMode = New System.Windows.Forms.Label()
        Me.cbxInterpolationMode = New System.Windows.Forms.ComboBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(362, 354)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(75, 23)
        Me.btnStart.TabIndex = 0
        Me.btnStart.Text = "実行"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'tbxBasePath
        '
        Me.tbxBasePath.Location = New System.Drawing.Point(154, 16)
        Me.tbxBasePath.Name = "tbxBasePath"
        Me.tbxBasePath.Size = New System.Drawing.Size(344, 19)
        Me.tbxBasePath.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "変更対象(元)フォルダ"
        '
        'btnPathSelect
        '
        Me.btnPathSelect.Location = New System.Drawing.Point(504, 19)
        Me.btnPathSelect.Name = "btnPathSelect"
        Me.btnPathSelect.Size = New System.Drawing.Size(25, 18)
        Me.btnPathSelect.TabIndex = 3
        Me.btnPathSelect.Text = "..."
        Me.btnPathSelect.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "変更対象拡張子"
        '
        'tbxExt
        '
        Me.tbxExt.Location = New System.Drawing.Point(429, 86)
        Me.tbxExt.Name = "tbxExt"
        Me.tbxExt.Size = New System.Drawing.Size(100, 19)
        Me.tbxExt.TabIndex = 5
        Me.tbxExt.Text = ".jpg"
        Me.tbxExt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tbxExt.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 184)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "数値桁数"
        '
        'tbxColNum
        '
        Me.tbxColNum.Location = New System.Drawing.Point(105, 181)
        Me.tbxColNum.Name = "tbxColNum"
        Me.tbxColNum.Size = New System.Drawing.Size(100, 19)
        Me.tbxColNum.TabIndex = 7
        Me.tbxColNum.Text = "2"
        Me.tbxColNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 215)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "先行文字列"
        '
        'tbxLeader
        '
        Me.tbxLeader.Location = New System.Drawing.Point(105, 212)
        Me.tbxLeader.Name = "tbxLeader"
        Me.tbxLeader.Size = New System.Drawing.Size(100, 19)
        Me.tbxLeader.TabIndex = 9
        Me.tbxLeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblImage
        '
        Me.lblImage.BackColor = System.Drawing.Color.White
        Me.lblImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblImage.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblImage.Location = New System.Drawing.Point(282, 194)
        Me.lblImage.Name = "lblImage"
        Me.lblImage.Size = New System.Drawing.Size(236, 33)
        Me.lblImage.TabIndex = 10
        Me.lblImage.Text = "00.jpg"
        Me.lblImage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(261, 172)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(143, 12)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "変更後のファイル名のスタイル"
        '
        'cbxResetNum
        '
        Me.cbxResetNum.AutoSize = True
        Me.cbxResetNum.Checked = True
        Me.cbxResetNum.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxResetNum.Location = New System.Drawing.Point(282, 239)
        Me.cbxResetNum.Name = "cbxResetNum"
        Me.cbxResetNum.Size = New System.Drawing.Size(174, 16)
        Me.cbxResetNum.TabIndex = 12
        Me.cbxResetNum.Text = "フォルダー毎に数値をリセットする"
        Me.cbxResetNum.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(586, 406)
        Me.ShapeContainer1.TabIndex = 13
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 8
        Me.LineShape2.X2 = 568
        Me.LineShape2.Y1 = 272
        Me.LineShape2.Y2 = 272
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 8
        Me.LineShape1.X2 = 568
        Me.LineShape1.Y1 = 167
        Me.LineShape1.Y2 = 167
        '
        'cbxShowLogWindow
        '
        Me.cbxShowLogWindow.AutoSize = True
        Me.cbxShowLogWindow.Location = New System.Drawing.Point(105, 309)
        Me.cbxShowLogWindow.Name = "cbxShowLogWindow"
        Me.cbxShowLogWindow.Size = New System.Drawing.Size(133, 16)
        Me.cbxShowLogWindow.TabIndex = 14
        Me.cbxShowLogWindow.Text = "結果を画面に表示する"
        Me.cbxShowLogWindow.UseVisualStyleBackColor = True
        '
        'cbxLogFile
        '
        Me.cbxLogFile.AutoSize = True
        Me.cbxLogFile.Location = New System.Drawing.Point(105, 331)
        Me.cbxLogFile.Name = "cbxLogFile"
        Me.cbxLogFile.Size = New System.Drawing.Size(143, 16)
        Me.cbxLogFile.TabIndex = 15
        Me.cbxLogFile.Text = "結果をファイルに保存する"
        Me.cbxLogFile.UseVisualStyleBackColor = True
        '
        'tbxLogFileName
        '
        Me.tbxLogFileName.Location = New System.Drawing.Point(263, 329)
        Me.tbxLogFileName.Name = "tbxLogFileName"
        Me.tbxLogFileName.Size = New System.Drawing.Size(280, 19)
        Me.tbxLogFileName.TabIndex = 16
        Me.tbxLogFileName.Visible = False
        '
        'btnLogFile
        '
        Me.btnLogFile.Location = New System.Drawing.Point(549, 331)
        Me.btnLogFile.Name = "btnLogFile"
        Me.btnLogFile.Size = New System.Drawing.Size(25, 18)
        Me.btnLogFile.TabIndex = 17
        Me.btnLogFile.Text = "..."
        Me.btnLogFile.UseVisualStyleBackColor = True
        Me.btnLogFile.Visible = False
        '
        'btnQuit
        '
        Me.btnQuit.Location = New System.Drawing.Point(468, 354)
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.Size = New System.Drawing.Size(75, 23)
        Me.btnQuit.TabIndex = 18
        Me.btnQuit.Text = "終了"
        Me.btnQuit.UseVisualStyleBackColor = True
        '
        'btnPathSelect2
        '
        Me.btnPathSelect2.Location = New System.Drawing.Point(504, 45)
        Me.btnPathSelect2.Name = "btnPathSelect2"
        Me.btnPathSelect2.Size = New System.Drawing.Size(25, 18)
        Me.btnPathSelect2.TabIndex = 21
        Me.btnPathSelect2.Text = "..."
        Me.btnPathSelect2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(135, 12)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "変更対象(コピー先)フォルダ"
        '
        'tbxTargetPath
        '
        Me.tbxTargetPath.Location = New System.Drawing.Point(154, 42)
        Me.tbxTargetPath.Name = "tbxTargetPath"
        Me.tbxTargetPath.Size = New System.Drawing.Size(344, 19)
        Me.tbxTargetPath.TabIndex = 19
        '
        'cbxForceEmpty
        '
        Me.cbxForceEmpty.AutoSize = True
        Me.cbxForceEmpty.Checked = True
        Me.cbxForceEmpty.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxForceEmpty.Location = New System.Drawing.Point(154, 67)
        Me.cbxForceEmpty.Name = "cbxForceEmpty"
        Me.cbxForceEmpty.Size = New System.Drawing.Size(202, 16)
        Me.cbxForceEmpty.TabIndex = 22
        Me.cbxForceEmpty.Text = "コピー先フォルダーを強制的に空にする"
        Me.cbxForceEmpty.UseVisualStyleBackColor = True
        '
        'cbxExtJPG
        '
        Me.cbxExtJPG.AutoSize = True
        Me.cbxExtJPG.Checked = True
        Me.cbxExtJPG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxExtJPG.Location = New System.Drawing.Point(154, 89)
        Me.cbxExtJPG.Name = "cbxExtJPG"
        Me.cbxExtJPG.Size = New System.Drawing.Size(46, 16)
        Me.cbxExtJPG.TabIndex = 23
        Me.cbxExtJPG.Text = "JPG"
        Me.cbxExtJPG.UseVisualStyleBackColor = True
        '
        'cbxExtBMP
        '
        Me.cbxExtBMP.AutoSize = True
        Me.cbxExtBMP.Location = New System.Drawing.Point(206, 89)
        Me.cbxExtBMP.Name = "cbxExtBMP"
        Me.cbxExtBMP.Size = New System.Drawing.Size(48, 16)
        Me.cbxExtBMP.TabIndex = 24
        Me.cbxExtBMP.Text = "BMP"
        Me.cbxExtBMP.UseVisualStyleBackColor = True
        '
        'cbxExtGIF
        '
        Me.cbxExtGIF.AutoSize = True
        Me.cbxExtGIF.Location = New System.Drawing.Point(260, 89)
        Me.cbxExtGIF.Name = "cbxExtGIF"
        Me.cbxExtGIF.Size = New System.Drawing.Size(42, 16)
        Me.cbxExtGIF.TabIndex = 25
        Me.cbxExtGIF.Text = "GIF"
        Me.cbxExtGIF.UseVisualStyleBackColor = True
        '
        'cbxExtTiff
        '
        Me.cbxExtTiff.AutoSize = True
        Me.cbxExtTiff.Location = New System.Drawing.Point(361, 89)
        Me.cbxExtTiff.Name = "cbxExtTiff"
        Me.cbxExtTiff.Size = New System.Drawing.Size(41, 16)
        Me.cbxExtTiff.TabIndex = 26
        Me.cbxExtTiff.Text = "TIF"
        Me.cbxExtTiff.UseVisualStyleBackColor = True
        '
        'cbxExtPNG
        '
        Me.cbxExtPNG.AutoSize = True
        Me.cbxExtPNG.Location = New System.Drawing.Point(308, 89)
        Me.cbxExtPNG.Name = "cbxExtPNG"
        Me.cbxExtPNG.Size = New System.Drawing.Size(47, 16)
        Me.cbxExtPNG.TabIndex = 27
        Me.cbxExtPNG.Text = "PNG"
        Me.cbxExtPNG.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 243)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "後続文字列"
        '
        'tbxFollower
        '
        Me.tbxFollower.Location = New System.Drawing.Point(105, 243)
        Me.tbxFollower.Name = "tbxFollower"
        Me.tbxFollower.Size = New System.Drawing.Size(100, 19)
        Me.tbxFollower.TabIndex = 29
        Me.tbxFollower.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(95, 354)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 31
        Me.btnSave.Text = "保存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(187, 354)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(75, 23)
        Me.btnLoad.TabIndex = 32
        Me.btnLoad.Text = "読み込み"
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'cbxEmptyFolderCopy
        '
        Me.cbxEmptyFolderCopy.AutoSize = True
        Me.cbxEmptyFolderCopy.Checked = True
        Me.cbxEmptyFolderCopy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxEmptyFolderCopy.Location = New System.Drawing.Point(105, 283)
        Me.cbxEmptyFolderCopy.Name = "cbxEmptyFolderCopy"
        Me.cbxEmptyFolderCopy.Size = New System.Drawing.Size(136, 16)
        Me.cbxEmptyFolderCopy.TabIndex = 33
        Me.cbxEmptyFolderCopy.Text = "空フォルダーもコピーする"
        Me.cbxEmptyFolderCopy.UseVisualStyleBackColor = True
        '
        'cbxCopyOthers
        '
        Me.cbxCopyOthers.AutoSize = True
        Me.cbxCopyOthers.Location = New System.Drawing.Point(154, 111)
        Me.cbxCopyOthers.Name = "cbxCopyOthers"
        Me.cbxCopyOthers.Size = New System.Drawing.Size(171, 16)
        Me.cbxCopyOthers.TabIndex = 36
        Me.cbxCopyOthers.Text = "上記以外のファイルもコピーする"
        Me.cbxCopyOthers.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 12)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "画像の大きさ制限"
        '
        'cbxResize
        '
        Me.cbxResize.FormattingEnabled = True
        Me.cbxResize.Items.AddRange(New Object() {"変更なし", "1024", "800", "640", "320", "2048", "3072", "4096"})
        Me.cbxResize.Location = New System.Drawing.Point(154, 136)
        Me.cbxResize.Name = "cbxResize"
        Me.cbxResize.Size = New System.Drawing.Size(84, 20)
        Me.cbxResize.TabIndex = 38
        Me.cbxResize.Text = "変更なし"
        '
        'lblInterpolationMode
        '
        Me.lblInterpolationMode.AutoSize = True
        Me.lblInterpolationMode.Location = New System.Drawing.Point(258, 136)
        Me.lblInterpolationMode.Name = "lblInterpolationMode"
        Me.lblInterpolationMode.Size = New System.Drawing.Size(84, 12)
        Me.lblInterpolationMode.TabIndex = 39
        Me.lblInterpolationMode.Text = "変換アルゴリズム"
        Me.lblInterpolationMode.Visible = False
        '
        'cbxInterpolationMode
        '
        Me.cbxInterpolationMode.FormattingEnabled = True
        Me.cbxInterpolationMode.Items.AddRange(New Object() {"既定のモード (Default)", "低品質補間 (Low)", "高品質補間 (High)", "双一次補間 (Bilinear)", "双三次補間 (Bicubic)", "最近傍補間 (NearestNeighbor)", "高品質双一次補間 (HighQualityBilinear)", "高品質双三次補間 (HighQualityBicubic)"})
        Me.cbxInterpolationMode.Location = New System.Drawing.Point(348, 136)
        Me.cbxInterpolationMode.Name = "cbxInterpolationMode"
        Me.cbxInterpolationMode.Size = New System.Drawing.Size(181, 20)
        Me.cbxInterpolationMode.TabIndex = 40
        Me.cbxInterpolationMode.Text = "既定のモード (Default)"
        Me.cbxInterpolationMode.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(95, 385)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(490, 18)
        Me.ProgressBar1.TabIndex = 41
        Me.ProgressBar1.Visible = False
        '
        'frmNumRen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(586, 406)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.cbxInterpolationMode)
        Me.Controls.Add(Me.lblInterpolationMode)
        Me.Controls.Add(Me.cbxResize)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cbxCopyOthers)
        Me.Controls.Add(Me.cbxEmptyFolderCopy)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.tbxFollower)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cbxExtPNG)
        Me.Controls.Add(Me.cbxExtTiff)
        Me.Controls.Add(Me.cbxExtGIF)
        Me.Controls.Add(Me.cbxExtBMP)
        Me.Controls.Add(Me.cbxExtJPG)
        Me.Controls.Add(Me.cbxForceEmpty)
        Me.Controls.Add(Me.btnPathSelect2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbxTargetPath)
        Me.Controls.Add(Me.btnQuit)
        Me.Controls.Add(Me.btnLogFile)
        Me.Controls.Add(Me.tbxLogFileName)
        Me.Controls.Add(Me.cbxLogFile)
        Me.Controls.Add(Me.cbxShowLogWindow)
        Me.Controls.Add(Me.cbxResetNum)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblImage)
        Me.Controls.Add(Me.tbxLeader)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbxColNum)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbxExt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnPathSelect)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbxBasePath)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmNumRen"
        Me.Text = "Numeric Renamer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents tbxBasePath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPathSelect As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbxExt As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbxColNum As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbxLeader As System.Windows.Forms.TextBox
    Friend WithEvents lblImage As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbxResetNum As System.Windows.Forms.CheckBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents cbxShowLogWindow As System.Windows.Forms.CheckBox
    Friend WithEvents cbxLogFile As System.Windows.Forms.CheckBox
    Friend WithEvents tbxLogFileName As System.Windows.Forms.TextBox
    Friend WithEvents btnLogFile As System.Windows.Forms.Button
    Friend WithEvents btnQuit As System.Windows.Forms.Button
    Friend WithEvents btnPathSelect2 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbxTargetPath As System.Windows.Forms.TextBox
    Friend WithEvents cbxForceEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents cbxExtJPG As System.Windows.Forms.CheckBox
    Friend WithEvents cbxExtBMP As System.Windows.Forms.CheckBox
    Friend WithEvents cbxExtGIF As System.Windows.Forms.CheckBox
    Friend WithEvents cbxExtTiff As System.Windows.Forms.CheckBox
    Friend WithEvents cbxExtPNG As System.Windows.Forms.CheckBox
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbxFollower As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents cbxEmptyFolderCopy As System.Windows.Forms.CheckBox
    Friend WithEvents cbxCopyOthers As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbxResize As System.Windows.Forms.ComboBox
    Friend WithEvents lblInterpolationMode As System.Windows.Forms.Label
    Friend WithEvents cbxInterpolationMode As System.Windows.Forms.ComboBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar

End Class
