Public Class ConnectionWindowTests

    <Fact>
    Public Sub ChoosingTheModeSetsTheOkCaption()
        Using window As New Connect_To_U1810x
            window.Actual_Btn.Checked = True
            Assert.Equal("Connect", window.Ok_Btn.Text)
            window.Simulation_RB.Checked = True
            Assert.Equal("Simulate", window.Ok_Btn.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AboutClosesWithItsButton()
        Dim about As New About
        about.Show()
        about.Button1.PerformClick()
        Assert.True(about.IsDisposed)
    End Sub

End Class
