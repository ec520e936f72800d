Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Answers each modal window that opens while a test runs, as a person would: a message box is
''' read and accepted, a file dialog gets FileName typed in (or is cancelled while it is
''' Nothing), a folder dialog gets FolderName chosen, and the result window is read and closed.
''' What each window showed goes into Seen.
''' </summary>
Friend Class DialogAnswerer
    Implements IDisposable

    Private WithEvents tmrLook As New Timer With {.Interval = 50}
    Private ReadOnly myAnswering As New List(Of Form)
    Friend ReadOnly Seen As New List(Of String)
    Friend FileName As String = ""
    Friend FolderName As String = ""

    Friend Sub New()
        tmrLook.Start()
    End Sub

    ''' <remarks>
    ''' A window can open while another is being answered, such as Mono's box over a file dialog
    ''' that cannot find its last folder. Mono does not tick a timer again while its Tick runs, so
    ''' the window is answered after the tick, and the timer goes on ticking in the new window's
    ''' loop; the windows still being answered are passed over.
    ''' </remarks>
    Private Sub tmrLook_Tick(sender As Object, e As EventArgs) Handles tmrLook.Tick
        Dim myForm As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not myAnswering.Contains(f))
        If myForm Is Nothing Then Exit Sub
        myAnswering.Add(myForm)
        myForm.BeginInvoke(New Action(Sub() Answer(myForm)))
    End Sub

    Private Sub Answer(myForm As Form)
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
        ElseIf TypeOf myOwner Is FileDialog AndAlso FileName Is Nothing Then
            myForm.CancelButton.PerformClick()
        ElseIf TypeOf myOwner Is FileDialog Then
            Seen.Add("file")
            ' The file's folder is typed in first: the dialog goes there, wherever it started.
            For Each strText As String In {IO.Path.GetDirectoryName(FileName), FileName}
                For Each myCombo As ComboBox In myForm.Controls.OfType(Of ComboBox)()
                    If myCombo.GetType() Is GetType(ComboBox) AndAlso myCombo.DropDownStyle = ComboBoxStyle.DropDown Then myCombo.Text = strText
                Next
                myForm.AcceptButton.PerformClick()
            Next
        Else
            Seen.Add(myForm.Text & ": " & CStr(myForm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(myForm)))
            myForm.Controls.OfType(Of Button)().First().PerformClick()
        End If
        myAnswering.Remove(myForm)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrLook.Dispose()
    End Sub

End Class
