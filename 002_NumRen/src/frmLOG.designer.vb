<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLOG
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
        Me.tbxResult = New System.Windows.Forms.TextBox
        Me.tbxLOG = New System.Windows.Forms.TextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'tbxResult
        '
        Me.tbxResult.Location = New System.Drawing.Point(0, 0)
        Me.tbxResult.Name = "tbxResult"
        Me.tbxResult.Size = New System.Drawing.Size(516, 19)
        Me.tbxResult.TabIndex = 0
        '
        'tbxLOG
        '
        Me.tbxLOG.Location = New System.Drawing.Point(0, 25)
        Me.tbxLOG.Multiline = True
        Me.tbxLOG.Name = "tbxLOG"
        Me.tbxLOG.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbxLOG.Size = New System.Drawing.Size(600, 470)
        Me.tbxLOG.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(500, 500)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(96, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmLOG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(612, 533)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.tbxLOG)
        Me.Controls.Add(Me.tbxResult)
        Me.Name = "frmLOG"
        Me.Text = "ログ画面"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbxResult As System.Windows.Forms.TextBox
    Friend WithEvents tbxLOG As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
