Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Answers each modal window that opens while a test runs, as a person would: a message box is
''' read and accepted, a file dialog gets FileName typed in, a folder dialog gets FolderName
''' chosen, and the result window is read and closed. What each window showed goes into Seen.
''' </summary>
Friend Class DialogAnswerer
    Implements IDisposable

    Private WithEvents tmrLook As New Timer With {.Interval = 50}
    Friend ReadOnly Seen As New List(Of String)
    Friend FileName As String = ""
    Friend FolderName As String = ""

    Friend Sub New()
        tmrLook.Start()
    End Sub

    Private Sub tmrLook_Tick(sender As Object, e As EventArgs) Handles tmrLook.Tick
        Dim myForm As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If myForm Is Nothing Then Exit Sub
        tmrLook.Stop()
        Dim myLog = TryCast(myForm, NumRen.frmLOG)
        ' Mono's message box and common dialogs are forms of its own; their text and their
        ' dialog object are reached through its fields.
        Dim myOwner = myForm.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(myForm)
        If myLog IsNot Nothing Then
            Seen.Add(myLog.tbxResult.Text & vbLf & myLog.tbxLOG.Text)
            myLog.btnClose.PerformClick()
        ElseIf TypeOf myOwner Is FolderBrowserDialog Then
            Seen.Add("folder")
            CType(myOwner, FolderBrowserDialog).SelectedPath = FolderName
            myForm.AcceptButton.PerformClick()
        ElseIf TypeOf myOwner Is FileDialog Then
            Seen.Add("file")
            For Each myCombo As ComboBox In myForm.Controls.OfType(Of ComboBox)()
                If myCombo.GetType() Is GetType(ComboBox) AndAlso myCombo.DropDownStyle = ComboBoxStyle.DropDown Then myCombo.Text = FileName
            Next
            myForm.AcceptButton.PerformClick()
        Else
            Seen.Add(myForm.Text & ": " & CStr(myForm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(myForm)))
            myForm.Controls.OfType(Of Button)().First().PerformClick()
        End If
        tmrLook.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrLook.Dispose()
    End Sub

End Class
