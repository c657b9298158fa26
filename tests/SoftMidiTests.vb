Public Class SoftMidiTests

    ' Writes a file with the given first bytes into a new folder and returns its path.
    Private Shared Function WriteFile(ByVal name As String, ByVal head As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        Dim file As String = Path.Combine(folder, name)
        System.IO.File.WriteAllBytes(file, System.Text.Encoding.ASCII.GetBytes(head))
        Return file
    End Function

    ' The form's Load: initialize, load a sound font, then set up.
    Private Shared Sub SetUpLikeTheForm()
        InitializeSoftMidi()
        Assert.Equal(0, LoadSoundFontForSoftMidi(WriteFile("piano.MPF", "font")))
        Assert.Equal(0, SetupSoftMidi(44100, 2, 16, 32, 0))
    End Sub

    <Fact>
    Public Sub RunsTheFormsCallsInOrder()
        SetUpLikeTheForm()
        Assert.Equal(0, LoadMusicForSoftMidi(WriteFile("曲 é.mid", "MThd" & ChrW(0) & ChrW(0) & ChrW(0) & ChrW(6))))
        Assert.Equal(0, PlayMusicForSoftMidi())
        Assert.Equal(0, StopMusicForSoftMidi())
        TerminateSoftMidi()
    End Sub

    <Fact>
    Public Sub ShowsErrorsForWrongMusicAndNothingLoaded()
        SetUpLikeTheForm()
        Assert.NotEqual(0, LoadMusicForSoftMidi(WriteFile("text.mid", "just some text")))
        Assert.NotEqual(0, PlayMusicForSoftMidi())
        TerminateSoftMidi()
    End Sub

End Class
