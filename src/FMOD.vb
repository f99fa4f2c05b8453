Module FMOD
    ''' <summary>
    ''' Each member is a single bit, so modes are combined with Or and tested with And.
    ''' </summary>
    Enum FSOUND_MODES As Integer
        FSOUND_LOOP_OFF = &H1    'For non looping samples.
        FSOUND_LOOP_NORMAL = &H2    'For forward looping samples.
        FSOUND_LOOP_BIDI = &H4    'For bidirectional looping samples.  (no effect if in hardware). 
        FSOUND_8BITS = &H8    'For 8 bit samples.
        FSOUND_16BITS = &H10   'For 16 bit samples.
        FSOUND_MONO = &H20   'For mono samples.
        FSOUND_STEREO = &H40   'For stereo samples.
        FSOUND_UNSIGNED = &H80   'For source data containes unsigned samples.
        FSOUND_SIGNED = &H100  'For source data contains signed data
        FSOUND_DELTA = &H200  'For source data stored as delta values.
        FSOUND_IT214 = &H400  'For source data stored using IT214 compression.
        FSOUND_IT215 = &H800  'For source data stored using IT215 compression.
        FSOUND_HW3D = &H1000 'Attempts to make samples use 3d hardware acceleration. (if the card supports it)
        FSOUND_2D = &H2000 'Tells software (not hardware) based sample not to be included in 3d processing
        FSOUND_STREAMABLE = &H4000 'For realtime streamable samples.  If you dont supply this sound may come out corrupted.
        FSOUND_LOADMEMORY = &H8000 'For FSOUND_Sample_Load, name will be interpreted as a pointer to data
        FSOUND_LOADRAW = &H10000 'For FSOUND_Sample_Load/FSOUND_Stream_Open, will ignore file format and treat as raw pcm.
        FSOUND_MPEGACCURATE = &H20000 'For FSOUND_Stream_Open - force accurate mode (scans the whole file first to calculate maximally accurate length)
        FSOUND_FORCEMONO = &H40000 'For DirectSound output - forces stereo samples to be played in mono (needed for 3d support)
        FSOUND_HW2D = &H80000 'Select software stack to use when 2d.  If not it uses DirectSounds native 2d.
        FSOUND_ENABLEFX = &H100000 'Induces initialization of DirectX8 FX. ONLY pass this if you are using FX.
        FSOUND_MPEGHALFRATE = &H200000 'For FSOUND_Stream_Open - constrains the MPEG to decode at half rate (16bit @ 22khz) (about 1/3 cpu usage)
        FSOUND_XADPCM = &H400000 'For Xbox only. ADPCM encoded. Stores 64 bytes per block and 1 sample takes up 1 bit.
        FSOUND_VAG = &H800000 'For PS2 only. CRI's licensed ADPCM. Stores 16 bytes per block and 1 sample takes up 4 bits.
        FSOUND_NONBLOCKING = &H1000000 'For FSOUND_Stream_Open - this stream is a non blocking stream (stream wont block on Stream_AddBuffer/Stream_Open etc).
        FSOUND_GCADPCM = &H2000000 'For GameCube only. CRI's licensed ADPCM. 1 sample takes up 4 bits.
        FSOUND_MULTICHANNEL = &H4000000 'For PS2/GameCube multichannel interleaved data 
        FSOUND_USECORE0 = &H8000000 'For PS3 only. SPU2 effects to be used on Core 0.
        FSOUND_USECORE1 = &H10000000 'For PS3 only. SPU2 effects to be used on Core 1.
        FSOUND_LOADMEMORYIOP = &H20000000 'For PS2 only. name will be interpreted as a pointer to data for streaming and samples. 
        FSOUND_IGNORETAGS = &H40000000 'Skips id3v2 etc tag checks when opening a stream, to reduce seek/read overhead.
        ''' <summary>
        ''' &amp;H80000000 sets only the sign bit, so as an Integer this member is negative
        ''' (-2147483648), unlike every other flag.
        ''' </summary>
        FSOUND_STREAM_NET = &H80000000 'For >internal use only, use FSOUND_Stream_OpenURL< (url will be interpreted as a filename).
        ''' <summary>
        ''' The Or of 16 bit, signed and mono gives &amp;H10 Or &amp;H100 Or &amp;H20 = &amp;H130.
        ''' </summary>
        FSOUND_NORMAL = FSOUND_16BITS Or FSOUND_SIGNED Or FSOUND_MONO
    End Enum

    ''' <summary>
    ''' These values are compared directly with the codes FSOUND_GetError returns, so each number
    ''' must stay equal to the library's code.
    ''' </summary>
    Enum FMOD_ERRORS As Integer
        FMOD_ERR_NONE = 0                 '                     No errors. 
        FMOD_ERR_BUSY = 1                 '                     This command failed because sound is initialized or busy recording. Get/Set Output Mode/ DriveNumber etc. 
        FMOD_ERR_UNINITIALIZED = 2        '                     This command failed because FSOUND_Init() was not called 
        FMOD_ERR_INIT = 3                 '                     Error initializing output device. 
        FMOD_ERR_ALLOCATED = 4            '                     The output device is already in use and cannot be reused. 
        FMOD_ERR_PLAY = 5                 '                     Playing the sound failed. 
        FMOD_ERR_OUTPUT_FORMAT = 6        '                     Soundcard does not support the minimum features needed for this soundsystem (16bit stereo output). 
        FMOD_ERR_COOPERATIVELEVEL = 7     '                     Error setting cooperative level for hardware. 
        FMOD_ERR_CREATEBUFFER = 8         '                     Error creating hardware sound buffer. 
        FMOD_ERR_FILE_NOTFOUND = 9        '                     File not found 
        FMOD_ERR_FILE_FORMAT = 10         '                     Unknown file format 
        FMOD_ERR_FILE_BAD = 11            '                     Error loading file 
        FMOD_ERR_MEMORY = 12              '                     Not enough memory 
        FMOD_ERR_VERSION = 13             '                     The version number of this file format is not supported 
        FMOD_ERR_INVALID_PARAM = 14       '                     An invalid parameter was passed to this function 
        FMOD_ERR_NO_EAX = 15              '                     Tried to use an EAX command on a non EAX enabled channel or output. 
        FMOD_ERR_CHANNEL_ALLOC = 16       '                     Failed to allocate a new channel 
        FMOD_ERR_RECORD = 17              '                     Recording is not supported on this machine 
        FMOD_ERR_MEDIAPLAYER = 18         '                     Required Mediaplayer codec is not installed 
        FMOD_ERR_CDDEVICE = 19            '                     An error occured trying to open the specified CD device 
    End Enum

    'For Sound   System
    Declare Function FSOUND_Init Lib "fmod.dll" Alias "_FSOUND_Init@12" (ByVal mixrate As Integer, ByVal maxchannels As Integer, ByVal flags As Integer) As Byte
    Declare Function FSOUND_Close Lib "fmod.dll" Alias "_FSOUND_Close@0" () As Integer

    ' For Sample Streamer
    Declare Function FSOUND_Stream_SetMode Lib "fmod.dll" Alias "_FSOUND_Stream_SetMode@8" (ByVal stream As Integer, ByVal mode As Integer) As Byte
    ''' <summary>
    ''' The file name is passed as a raw pointer, so the caller owns that memory and must keep it
    ''' valid for the whole call.
    ''' </summary>
    Declare Function FSOUND_Stream_Open Lib "fmod.dll" Alias "_FSOUND_Stream_Open@16" (ByVal filename As IntPtr, ByVal mode As FSOUND_MODES, ByVal offset As Integer, ByVal length As Integer) As Integer
    Declare Function FSOUND_Stream_Play Lib "fmod.dll" Alias "_FSOUND_Stream_Play@8" (ByVal channel As Integer, ByVal stream As Integer) As Integer
    Declare Function FSOUND_Stream_Close Lib "fmod.dll" Alias "_FSOUND_Stream_Close@4" (ByVal stream As Integer) As Byte
    ''' <summary>
    ''' The result is returned as FMOD_ERRORS without any range check, so codes above 19 still
    ''' arrive here and fall to the Case Else in FSOUND_GetErrorString.
    ''' </summary>
    Declare Function FSOUND_GetError Lib "fmod.dll" Alias "_FSOUND_GetError@0" () As FMOD_ERRORS

    ' For Music
    Declare Function FMUSIC_LoadSong Lib "fmod.dll" Alias "_FMUSIC_LoadSong@4" (ByVal name As String) As Integer
    ''' <summary>
    ''' sentencelist is passed ByRef, so the library receives the address of a single Integer
    ''' variable. MemBlock is a raw pointer that the caller must keep valid during the call.
    ''' </summary>
    Declare Function FMUSIC_LoadSongEx Lib "fmod.dll" Alias "_FMUSIC_LoadSongEx@24" (ByVal MemBlock As IntPtr, ByVal offset As Integer, ByVal length As Integer, ByVal mode As FSOUND_MODES, ByRef sentencelist As Integer, ByVal numitems As Integer) As Integer
    ''' <summary>
    ''' modulehandle is the value returned by FMUSIC_LoadSong or FMUSIC_LoadSongEx. The Byte result
    ''' is nonzero on success.
    ''' </summary>
    Declare Function FMUSIC_PlaySong Lib "fmod.dll" Alias "_FMUSIC_PlaySong@4" (ByVal modulehandle As Integer) As Byte
    Declare Function FMUSIC_FreeSong Lib "fmod.dll" Alias "_FMUSIC_FreeSong@4" (ByVal modulehandle As Integer) As Byte
    ''' <summary>
    ''' This takes the same module handle as FMUSIC_PlaySong and FMUSIC_FreeSong.
    ''' </summary>
    Declare Function FMUSIC_StopSong Lib "fmod.dll" Alias "_FMUSIC_StopSong@4" (ByVal modulehandle As Integer) As Byte

    ' For FFT calculation
    Declare Function FSOUND_DSP_GetSpectrum Lib "fmod.dll" Alias "_FSOUND_DSP_GetSpectrum@0" () As IntPtr
    ''' <summary>
    ''' active is passed as an Integer, where zero turns the unit off and any other value turns it
    ''' on.
    ''' </summary>
    Declare Function FSOUND_DSP_SetActive Lib "fmod.dll" Alias "_FSOUND_DSP_SetActive@8" (ByVal unit As Integer, ByVal active As Integer) As Integer
    Declare Function FSOUND_DSP_GetFFTUnit Lib "fmod.dll" Alias "_FSOUND_DSP_GetFFTUnit@0" () As Integer

    Sub Initialize()
        ' The sound system is set up with a 44100 Hz mix rate, 32 channels and no flags. The Byte
        ' result is not returned, so callers learn of a failure only through FSOUND_GetError.
        FSOUND_Init(44100, 32, 0)
    End Sub

    ''' <summary>
    ''' Because FMOD_ERRORS is an Integer enum, any integer can reach this function, and Case Else
    ''' covers every value without a named member.
    ''' </summary>
    Function FSOUND_GetErrorString(ByVal errorcode As FMOD_ERRORS) As String
        Select Case errorcode
            Case FMOD_ERRORS.FMOD_ERR_NONE
                Return "No errors"
            Case FMOD_ERRORS.FMOD_ERR_BUSY
                Return "Cannot call this command after FSOUND_Init.  Call FSOUND_Close first."
            Case FMOD_ERRORS.FMOD_ERR_UNINITIALIZED
                Return "This command failed because FSOUND_Init was not called"
            ' The cases follow no numeric order. Each one matches a distinct constant, so their
            ' order does not change the result.
            Case FMOD_ERRORS.FMOD_ERR_PLAY
                Return "Playing the sound failed."
            Case FMOD_ERRORS.FMOD_ERR_INIT
                Return "Error initializing output device."
            Case FMOD_ERRORS.FMOD_ERR_ALLOCATED
                Return "The output device is already in use and cannot be reused."
            Case FMOD_ERRORS.FMOD_ERR_OUTPUT_FORMAT
                Return "Soundcard does not support the features needed for this soundsystem (16bit stereo output)"
            Case FMOD_ERRORS.FMOD_ERR_COOPERATIVELEVEL
                Return "Error setting cooperative level for hardware."
            Case FMOD_ERRORS.FMOD_ERR_CREATEBUFFER
                Return "Error creating hardware sound buffer."
            Case FMOD_ERRORS.FMOD_ERR_FILE_NOTFOUND
                Return "File not found"
            Case FMOD_ERRORS.FMOD_ERR_FILE_FORMAT
                Return "Unknown file format"
            Case FMOD_ERRORS.FMOD_ERR_FILE_BAD
                Return "Error loading file"
            Case FMOD_ERRORS.FMOD_ERR_MEMORY
                Return "Not enough memory "
            Case FMOD_ERRORS.FMOD_ERR_VERSION
                Return "The version number of this file format is not supported"
            Case FMOD_ERRORS.FMOD_ERR_INVALID_PARAM
                Return "An invalid parameter was passed to this function"
            Case FMOD_ERRORS.FMOD_ERR_NO_EAX
                Return "Tried to use an EAX command on a non EAX enabled channel or output."
            Case FMOD_ERRORS.FMOD_ERR_CHANNEL_ALLOC
                Return "Failed to allocate a new channel"
            Case FMOD_ERRORS.FMOD_ERR_RECORD
                Return "Recording is not supported on this machine"
            Case FMOD_ERRORS.FMOD_ERR_MEDIAPLAYER
                Return "Required Mediaplayer codec is not installed"
            Case FMOD_ERRORS.FMOD_ERR_CDDEVICE
                Return "An error occured trying to open the specified CD device"
            Case Else
                Return "Unknown error"
        End Select
    End Function
End Module
