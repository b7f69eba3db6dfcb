' The start: keyhttp makes the working folder, finds no key, shows balka and closes; balka's Load
' starts the licence chain, whose Timer10 unlocks the input frames; without a key the red menu
' "Ключ" stays: demo mode.
Public Class StartTests
    <Fact>
    Public Sub StartShowsBalkaInDemoModeWithInputFramesEnabled()
        Program.Start()
        WaitFor(Function() My.MyProject.Forms.balka.Frame5.Enabled, 90)
        Assert.False(Ui(Function() My.MyProject.Forms.keyhttp.Visible))
        Assert.True(Ui(Function() My.MyProject.Forms.balka.kl.Visible))
    End Sub
End Class
