''' <summary>
''' Runs a Windows Forms front end for a native MIDI synthesizer, calling the SoftMidi module's
''' functions. On load it initializes the engine, asks the user for a sound font, loads it and
''' configures output. The Open, Play and Stop buttons then load a music file, start playback and
''' stop it. Closing the form terminates the engine. Each call that returns a status and gets a
''' nonzero value shows it as "Error = n" in a message box.
''' </summary>
Public Class MainForm

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

	'Main
	Public Shared Sub Main()
		' Application.Run blocks on this form's message loop until the form closes.
		Application.Run(New MainForm)
	End Sub

	Private Sub OpenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenButton.Click
		Dim result As Integer

		' Cancelling returns before LoadMusicForSoftMidi, so no load call is made.
		If MusicFileOpen.ShowDialog() <> Windows.Forms.DialogResult.OK Then
			Return
		End If

		result = LoadMusicForSoftMidi(MusicFileOpen.FileName)
        If result <> 0 Then
            MsgBox("Error = " + CStr(result))
        End If
	End Sub

	Private Sub PlayButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayButton.Click
		Dim result As Integer

		result = PlayMusicForSoftMidi()
        If result <> 0 Then
            MsgBox("Error = " + CStr(result))
        End If
	End Sub

	Private Sub StopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopButton.Click
		Dim result As Integer

		result = StopMusicForSoftMidi()
        If result <> 0 Then
            MsgBox("Error = " + CStr(result))
        End If
	End Sub

	Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim result As Integer

		InitializeSoftMidi()

		' Cancelling returns here, leaving the engine initialized but with no sound font loaded
		' and SetupSoftMidi never called.
		If SoundFontOpen.ShowDialog() <> Windows.Forms.DialogResult.OK Then
			Return
		End If

		result = LoadSoundFontForSoftMidi(SoundFontOpen.FileName)
        If result <> 0 Then
            MsgBox("Error = " + CStr(result))
            ' Returning skips SetupSoftMidi when the sound font fails to load.
            Return
        End If

		' In the declared parameter order these are SamplingRate 44100, Channels 2, BitRate 16,
		' MaxInstruments 32 and Reserved 0.
		result = SetupSoftMidi(44100, 2, 16, 32, 0)
        If result <> 0 Then
            MsgBox("Error = " + CStr(result))
        End If
	End Sub

	''' <summary>
	''' Pairs with the InitializeSoftMidi call made in MainForm_Load.
	''' </summary>
	Private Sub MainForm_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
		TerminateSoftMidi()
	End Sub

	Private Sub MusicFileOpen_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MusicFileOpen.FileOk

	End Sub
End Class
