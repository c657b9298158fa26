''' <summary>
''' Declares entry points exported by the native SoftMidi.dll so the program can call the
''' synthesizer as plain module functions. Each Alias names the exported symbol, and Declare Unicode
''' passes String arguments as UTF-16 wide strings. The form calls them in order: initialize, load a
''' sound font, set up output, then load, play and stop music, and terminate on close. The form
''' treats a nonzero Integer result from the setup, load, play and stop functions as an error code.
''' </summary>
Module SoftMidi
    ' The DllImports below assume SoftMidi.dll is installed in \windows or
    ' somewhere else on the PATH


    ' Main Routine
    Public Declare Unicode Sub InitializeSoftMidi Lib "SoftMidi.dll" Alias "InitializeSoftMidi" ()
    Public Declare Unicode Sub TerminateSoftMidi Lib "SoftMidi.dll" Alias "TerminateSoftMidi" ()

    ''' <summary>
    ''' Arguments are passed positionally by value, and each VB Integer is passed as a 32-bit value.
    ''' </summary>
    Public Declare Unicode Function SetupSoftMidi Lib "SoftMidi.dll" Alias "SetupSoftMidi" (ByVal SamplingRate As Integer, ByVal Channels As Integer, ByVal BitRate As Integer, ByVal MaxInstruments As Integer, ByVal Reserved As Integer) As Integer

    Public Declare Unicode Function LoadSoundFontForSoftMidi Lib "SoftMidi.dll" Alias "LoadSoundFontForSoftMidi" (ByVal sFileName As String) As Integer

    Public Declare Unicode Function LoadMusicForSoftMidi Lib "SoftMidi.dll" Alias "LoadMusicForSoftMidi" (ByVal sFileName As String) As Integer
    Public Declare Unicode Function PlayMusicForSoftMidi Lib "SoftMidi.dll" Alias "PlayMusicForSoftMidi" () As Integer
    Public Declare Unicode Function StopMusicForSoftMidi Lib "SoftMidi.dll" Alias "StopMusicForSoftMidi" () As Integer
    Public Declare Unicode Function SeekMusicForSoftMidi Lib "SoftMidi.dll" Alias "SeekMusicForSoftMidi" (ByVal Position As Integer) As Integer

    Public Declare Unicode Function GetVersionFromSoftMidi Lib "SoftMidi.dll" Alias "GetVersionFromSoftMidi" () As Integer
    ''' <summary>
    ''' Under Declare Unicode the returned String is marshaled from a native wide-character string.
    ''' </summary>
    Public Declare Unicode Function GetErrorMessageFromSoftMidi Lib "SoftMidi.dll" Alias "GetErrorMessageFromSoftMidi" (ByVal ErrorCode As Integer) As String

    'User Essential Routine
    Public Declare Unicode Function GetMusicLengthFromSoftMidi Lib "SoftMidi.dll" Alias "GetMusicLengthFromSoftMidi" () As Integer
    Public Declare Unicode Function GetCurrentMusicPositionFromSoftMidi Lib "SoftMidi.dll" Alias "GetCurrentMusicPositionFromSoftMidi" () As Integer
    ''' <summary>
    ''' This is declared as Integer rather than Boolean, so the native value is returned as-is for
    ''' callers to test.
    ''' </summary>
    Public Declare Unicode Function IsPlayingSoftMidi Lib "SoftMidi.dll" Alias "IsPlayingSoftMidi" () As Integer


End Module
