Imports System.Windows.Forms
Imports NumRen
Imports Xunit

Public Class StartTests

    ''' <summary>
    ''' Runs the program's own Main: the splash screen, then the main window, which the test closes
    ''' once it has read it. Each shows the title and version built from the assembly values.
    ''' </summary>
    <Fact>
    Public Sub SplashThenMainWindowShowTitleAndVersion()
        Dim strSplash As String = Nothing, strMain As String = Nothing
        Dim intTicks As Integer
        Dim tmrLook As New Timer With {.Interval = 50}
        AddHandler tmrLook.Tick,
            Sub()
                intTicks += 1
                For Each myForm As Form In Application.OpenForms
                    If TypeOf myForm Is SplashScreen1 AndAlso myForm.Visible Then
                        With CType(myForm, SplashScreen1)
                            strSplash = .ApplicationTitle.Text & "|" & .Version.Text
                        End With
                    ElseIf TypeOf myForm Is frmNumRen AndAlso myForm.Visible Then
                        strMain = myForm.Text
                        myForm.Close()
                        Exit For
                    End If
                Next
                ' A start that never shows the main window ends after ten seconds.
                If intTicks > 200 Then Application.Exit()
            End Sub
        tmrLook.Start()

        NumRen.My.MyApplication.Main(New String() {})
        tmrLook.Dispose()

        Assert.Equal("Numeric Renamer" & vbCrLf & "NumRen|Version 1.0.0.0", strSplash)
        Assert.Equal("Numeric Renamer NumRen ver.1.0.0.0", strMain)
    End Sub

End Class
