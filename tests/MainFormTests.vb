''' <summary>
''' Builds the main form and checks that it has an icon and the captions Open, Play and Stop on its
''' buttons.
''' </summary>
Public Class MainFormTests

    <Fact>
    Public Sub BuildsWithIconAndButtons()
        ' Using disposes the form when the checks end, even if an assertion throws.
        Using form As New MainForm
            Assert.NotNull(form.Icon)
            Assert.Equal("Open", form.OpenButton.Text)
            Assert.Equal("Play", form.PlayButton.Text)
            Assert.Equal("Stop", form.StopButton.Text)
        End Using
    End Sub

End Class
