''' <summary>
''' A log window whose close button closes it; resizing pins the button near the bottom-right corner
''' and stretches the text box with the window.
''' </summary>
Public Class frmLOG

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmLOG_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The offsets come from the outer window size, borders included; a 400x300 window puts the
        ' button at (280, 240) and sizes the box to 380x210.
        Me.btnClose.Location = New Point(Me.Width - 120, Me.Height - 60)
        Me.tbxLOG.Width = Me.Width - 20
        Me.tbxLOG.Height = Me.Height - 90
    End Sub
End Class
