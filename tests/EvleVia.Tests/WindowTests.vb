''' <summary>
''' Checks three forms: the Ok caption following the mode buttons, About disposing itself from its
''' button, and the default LoadingPage showing and hiding.
''' </summary>
Public Class WindowTests

    <Fact>
    Public Sub ChoosingTheModeSetsTheOkCaption()
        Using window As New Connect_To_U1810x
            window.Actual_Btn.Checked = True
            Assert.Equal("Connect", window.Ok_Btn.Text)
            ' The caption follows whichever mode button was checked last.
            window.Simulation_RB.Checked = True
            Assert.Equal("Simulate", window.Ok_Btn.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AboutClosesWithItsButton()
        Dim about As New About
        about.Show()
        about.Button1.PerformClick()
        ' IsDisposed being true shows that the button closes the form rather than hiding it.
        Assert.True(about.IsDisposed)
    End Sub

    <Fact>
    Public Sub LoadingPageShowsAndClosesAsTheScansUseIt()
        Global.EvleVia.My.MyProject.Forms.LoadingPage.Show()
        Assert.True(Global.EvleVia.My.MyProject.Forms.LoadingPage.Visible)
        Global.EvleVia.My.MyProject.Forms.LoadingPage.Close()
        Assert.False(Global.EvleVia.My.MyProject.Forms.LoadingPage.Visible)
    End Sub

End Class
