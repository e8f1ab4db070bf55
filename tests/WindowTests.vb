''' <summary>
''' Each test starts the program through its own entry point with Program.Run, acts on the opened
''' main window on that window's thread, and then asserts that the run returns within ten seconds.
''' Closing the window, either directly or through the Exit button, is what lets the run end. The
''' tests check which radio button starts checked, the caption of the box the About button opens,
''' and that Exit leaves the window disposed.
''' </summary>
Public Class WindowTests

    <Fact>
    Public Sub StartOpensForm1WithRedBlueChecked()
        Dim checkedRadios As String() = Nothing
        Assert.True(Program.Run(Sub(form)
                                    checkedRadios = form.Controls.OfType(Of RadioButton)().Select(Function(r) r.Name & "=" & r.Checked).OrderBy(Function(s) s).ToArray()
                                    form.Close()
                                End Sub))
        Assert.Equal({"RadioButton_GB=False", "RadioButton_RB=True", "RadioButton_RG=False"}, checkedRadios)
    End Sub

    <Fact>
    Public Sub AboutShowsVersionBox()
        Dim captions As List(Of String) = Nothing
        Assert.True(Program.Run(Sub(form)
                                    captions = Program.Boxes(Sub() CType(form.Controls("Button_About"), Button).PerformClick())
                                    form.Close()
                                End Sub))
        Assert.Equal({"バージョン情報"}, captions)
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindowAndEndsTheRun()
        Dim window As Form1 = Nothing
        Assert.True(Program.Run(Sub(form)
                                    window = form
                                    CType(form.Controls("Button_Exit"), Button).PerformClick()
                                End Sub))
        Assert.True(window.IsDisposed)
    End Sub

End Class
