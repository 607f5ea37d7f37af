' Stand-in for BASS.NET (Un4seen.Bass) and its native sound library, which no registry here serves.
' No sound comes out: a stream is a real file whose length is read through TagLibSharp and whose
' position moves with the clock while it plays, as bytes of 44.1 kHz 16-bit stereo.
Imports System.Reflection

Namespace Global.Un4seen.Bass

    Public Enum BASSActive
        BASS_ACTIVE_STOPPED = 0
        BASS_ACTIVE_PLAYING = 1
        BASS_ACTIVE_PAUSED = 3
    End Enum

    Public Enum BASSAttribute
        BASS_ATTRIB_VOL = 2
        BASS_ATTRIB_TEMPO = &H10000
    End Enum

    <Flags()> Public Enum BASSFlag
        BASS_DEFAULT = 0
        BASS_MUSIC_POSRESET = &H8000
        BASS_FX_FREESOURCE = &H10000
        BASS_STREAM_PRESCAN = &H20000
        BASS_STREAM_AUTOFREE = &H40000
        BASS_STREAM_DECODE = &H200000
    End Enum

    Public Enum BASSMode
        BASS_POS_BYTES = 0
    End Enum

    Public Enum BASSFXType
        BASS_FX_DX8_CHORUS = 0
        BASS_FX_DX8_ECHO = 3
        BASS_FX_DX8_FLANGER = 4
        BASS_FX_DX8_PARAMEQ = 7
        BASS_FX_DX8_REVERB = 8
        BASS_FX_BFX_PHASER = &H10004
    End Enum

    Public Enum BASSConfig
        BASS_CONFIG_BUFFER = 0
        BASS_CONFIG_SPLIT_BUFFER = &H10610
    End Enum

    Public Enum BASSInit
        BASS_DEVICE_DEFAULT = 0
    End Enum

    Public Enum BASSInput
        BASS_INPUT_ON = &H20000
    End Enum

    Public Enum BASSError
        BASS_OK = 0
        BASS_ERROR_FILEOPEN = 2
        BASS_ERROR_HANDLE = 5
        BASS_ERROR_ALREADY = 14
        BASS_ERROR_FILEFORM = 41
    End Enum

    Public Delegate Function RECORDPROC(ByVal handle As Integer, ByVal buffer As IntPtr, ByVal length As Integer, ByVal user As IntPtr) As Boolean
    Public Delegate Sub DSPPROC(ByVal handle As Integer, ByVal channel As Integer, ByVal buffer As IntPtr, ByVal length As Integer, ByVal user As IntPtr)

    Public Class BASS_DX8_PARAMEQ
        Public fCenter As Single = 100
        Public fBandwidth As Single = 12
        Public fGain As Single
    End Class

    Public Class BassNet
        ''' <summary>The code's placeholder key is kept; nothing is checked or unlocked.</summary>
        Public Shared Sub Registration(ByVal email As String, ByVal registrationKey As String)
        End Sub
    End Class

    ''' <summary>A channel: a file stream, a split or tempo stream on a source, or a recording.</summary>
    Friend Class Channel
        Public Length As Long
        Public File As String
        Public Source As Channel
        Public Flags As BASSFlag
        Public State As BASSActive = BASSActive.BASS_ACTIVE_STOPPED
        Public StartPosition As Long
        Public Started As DateTime
        Public Attributes As New Dictionary(Of BASSAttribute, Single)
        Public Effects As New List(Of Integer)
        Public RecordProc As RECORDPROC
        Public Encoder As Diagnostics.Process
        Public EncoderPaused As Boolean
        Public Ticker As Threading.Timer

        ''' <summary>Bytes a second at 44.1 kHz 16-bit stereo, times the tempo attribute (percent).</summary>
        Public Function Rate() As Double
            Dim tempo As Single = 0
            Attributes.TryGetValue(BASSAttribute.BASS_ATTRIB_TEMPO, tempo)
            Return 176400 * (1 + tempo / 100)
        End Function

        Public Function Position() As Long
            If State <> BASSActive.BASS_ACTIVE_PLAYING Then Return StartPosition
            Dim pos As Long = StartPosition + CLng((DateTime.Now - Started).TotalSeconds * Rate()) And Not 3L
            If pos >= Length Then
                StartPosition = Length
                State = BASSActive.BASS_ACTIVE_STOPPED
                Return Length
            End If
            Return pos
        End Function

        Public Sub MoveTo(ByVal pos As Long)
            StartPosition = pos
            Started = DateTime.Now
        End Sub
    End Class

    Public NotInheritable Class Bass
        Private Shared ReadOnly Channels As New Dictionary(Of Integer, Channel)
        Private Shared ReadOnly Effects As New Dictionary(Of Integer, Object)
        Private Shared lastHandle As Integer
        Private Shared lastError As BASSError
        Private Shared initialised As Boolean

        Friend Shared Function Fail(ByVal code As BASSError) As Integer
            lastError = code
            Return 0
        End Function

        Private Shared Function NextHandle() As Integer
            Return Threading.Interlocked.Increment(lastHandle)
        End Function

        Friend Shared Function Add(ByVal chan As Channel) As Integer
            Dim handle As Integer = NextHandle()
            SyncLock Channels
                Channels(handle) = chan
            End SyncLock
            lastError = BASSError.BASS_OK
            Return handle
        End Function

        Friend Shared Function ChannelOf(ByVal handle As Integer) As Channel
            Dim chan As Channel = Nothing
            SyncLock Channels
                If Not Channels.TryGetValue(handle, chan) Then lastError = BASSError.BASS_ERROR_HANDLE
            End SyncLock
            Return chan
        End Function

        ''' <summary>
        ''' The device, frequency, flags and window are ignored and no output device is opened,
        ''' while real BASS_Init starts the chosen output device.
        ''' </summary>
        Public Shared Function BASS_Init(ByVal device As Integer, ByVal freq As Integer, ByVal flags As BASSInit, ByVal win As IntPtr) As Boolean
            If initialised Then Return Fail(BASSError.BASS_ERROR_ALREADY) <> 0
            initialised = True
            Return True
        End Function

        Public Shared Function BASS_Free() As Boolean
            initialised = False
            Return True
        End Function

        Private Shared globalVolume As Single = 1

        ''' <summary>
        ''' An out-of-range volume only returns False here, with no error code recorded, whereas
        ''' real BASS also sets an error code that BASS_ErrorGetCode can report.
        ''' </summary>
        Public Shared Function BASS_SetVolume(ByVal volume As Single) As Boolean
            If volume < 0 OrElse volume > 1 Then Return False
            globalVolume = volume
            Return True
        End Function

        Public Shared Function BASS_GetVolume() As Single
            Return globalVolume
        End Function

        ''' <summary>
        ''' Every setting is ignored and True is returned, while real BASS applies the buffer option
        ''' or rejects an unknown one.
        ''' </summary>
        Public Shared Function BASS_SetConfig(ByVal config As BASSConfig, ByVal value As Integer) As Boolean
            Return True
        End Function

        ''' <summary>Opens a real audio file; a missing file or one that is not audio gives 0.</summary>
        Public Shared Function BASS_StreamCreateFile(ByVal file As String, ByVal offset As Long, ByVal length As Long, ByVal flags As BASSFlag) As Integer
            ' The offset and length arguments are ignored, and the length always assumes 44.1 kHz
            ' 16-bit stereo whatever the file's real format. Real BASS honours both arguments and
            ' measures the decoded format.
            If Not IO.File.Exists(file) Then Return Fail(BASSError.BASS_ERROR_FILEOPEN)
            Dim seconds As Double
            Try
                Using tagfile As TagLib.File = TagLib.File.Create(file)
                    seconds = tagfile.Properties.Duration.TotalSeconds
                End Using
            Catch ex As Exception
                Return Fail(BASSError.BASS_ERROR_FILEFORM)
            End Try
            If seconds <= 0 Then Return Fail(BASSError.BASS_ERROR_FILEFORM)
            Return Add(New Channel With {.Length = CLng(seconds * 44100) * 4, .File = file, .Flags = flags})
        End Function

        Public Shared Function BASS_StreamFree(ByVal handle As Integer) As Boolean
            Dim chan As Channel = ChannelOf(handle)
            If chan Is Nothing Then Return False
            BASS_ChannelStop(handle)
            SyncLock Channels
                Channels.Remove(handle)
            End SyncLock
            Return True
        End Function

        ''' <summary>
        ''' A channel created with BASS_STREAM_DECODE plays here like any other, while real BASS
        ''' refuses to play a decoding channel.
        ''' </summary>
        Public Shared Function BASS_ChannelPlay(ByVal handle As Integer, ByVal restart As Boolean) As Boolean
            Dim chan As Channel = ChannelOf(handle)
            If chan Is Nothing Then Return False
            Dim pos As Long = If(restart, 0, chan.Position())
            If pos >= chan.Length Then pos = 0
            chan.MoveTo(pos)
            chan.State = BASSActive.BASS_ACTIVE_PLAYING
            Return True
        End Function

        Public Shared Function BASS_ChannelStop(ByVal handle As Integer) As Boolean
            Dim chan As Channel = ChannelOf(handle)
            If chan Is Nothing Then Return False
            chan.StartPosition = chan.Position()
            chan.State = BASSActive.BASS_ACTIVE_STOPPED
            If chan.Ticker IsNot Nothing Then chan.Ticker.Dispose()
            Return True
        End Function

        Public Shared Function BASS_ChannelPause(ByVal handle As Integer) As Boolean
            Dim chan As Channel = ChannelOf(handle)
            If chan Is Nothing OrElse chan.State <> BASSActive.BASS_ACTIVE_PLAYING Then Return False
            chan.StartPosition = chan.Position()
            chan.State = BASSActive.BASS_ACTIVE_PAUSED
            Return True
        End Function

        Public Shared Function BASS_ChannelIsActive(ByVal handle As Integer) As BASSActive
            Dim chan As Channel = ChannelOf(handle)
            If chan Is Nothing Then Return BASSActive.BASS_ACTIVE_STOPPED
            chan.Position()
            Return chan.State
        End Function

        Public Shared Function BASS_ChannelGetLength(ByVal handle As Integer, Optional ByVal mode As BASSMode = BASSMode.BASS_POS_BYTES) As Long
            Dim chan As Channel = ChannelOf(handle)
            Return If(chan Is Nothing, -1, chan.Length)
        End Function

        Public Shared Function BASS_ChannelGetPosition(ByVal handle As Integer, Optional ByVal mode As BASSMode = BASSMode.BASS_POS_BYTES) As Long
            Dim chan As Channel = ChannelOf(handle)
            Return If(chan Is Nothing, -1, chan.Position())
        End Function

        Public Shared Function BASS_ChannelSetPosition(ByVal handle As Integer, ByVal pos As Long, ByVal mode As BASSMode) As Boolean
            Dim chan As Channel = ChannelOf(handle)
            If chan Is Nothing Then Return False
            chan.MoveTo(Math.Max(0, Math.Min(pos, chan.Length)))
            Return True
        End Function

        ''' <summary>
        ''' Any channel's bytes are converted at the fixed 176400 bytes a second, ignoring tempo and
        ''' format, while real BASS uses the channel's own sample format.
        ''' </summary>
        Public Shared Function BASS_ChannelBytes2Seconds(ByVal handle As Integer, ByVal pos As Long) As Double
            If ChannelOf(handle) Is Nothing Then Return -1
            Return pos / 176400
        End Function

        Public Shared Function BASS_ChannelSetAttribute(ByVal handle As Integer, ByVal attrib As BASSAttribute, ByVal value As Single) As Boolean
            Dim chan As Channel = ChannelOf(handle)
            If chan Is Nothing Then Return False
            chan.StartPosition = chan.Position()
            chan.Started = DateTime.Now
            chan.Attributes(attrib) = value
            Return True
        End Function

        ''' <summary>No sound is faded: the attribute takes its end value.</summary>
        Public Shared Function BASS_ChannelSlideAttribute(ByVal handle As Integer, ByVal attrib As BASSAttribute, ByVal value As Single, ByVal time As Integer) As Boolean
            Return BASS_ChannelSetAttribute(handle, attrib, value)
        End Function

        ''' <summary>
        ''' The effect type and priority are ignored and no effect is applied to the sound, while
        ''' real BASS creates and applies the effect.
        ''' </summary>
        Public Shared Function BASS_ChannelSetFX(ByVal handle As Integer, ByVal type As BASSFXType, ByVal priority As Integer) As Integer
            Dim chan As Channel = ChannelOf(handle)
            If chan Is Nothing Then Return 0
            Dim fx As Integer = NextHandle()
            chan.Effects.Add(fx)
            Effects(fx) = Nothing
            Return fx
        End Function

        Public Shared Function BASS_ChannelRemoveFX(ByVal handle As Integer, ByVal fx As Integer) As Boolean
            Dim chan As Channel = ChannelOf(handle)
            If chan Is Nothing OrElse Not chan.Effects.Remove(fx) Then Return False
            Effects.Remove(fx)
            Return True
        End Function

        ''' <summary>Keeps a copy of the effect's parameters.</summary>
        Public Shared Function BASS_FXSetParameters(ByVal handle As Integer, ByVal par As Object) As Boolean
            If Not Effects.ContainsKey(handle) Then Return Fail(BASSError.BASS_ERROR_HANDLE) <> 0
            Effects(handle) = par.GetType().GetMethod("MemberwiseClone", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(par, Nothing)
            Return True
        End Function

        Public Shared Function BASS_FXGetParameters(ByVal handle As Integer, ByVal par As Object) As Boolean
            Dim kept As Object = Nothing
            ' An effect whose parameters were never set gives False here, while real BASS returns
            ' the effect's default parameters.
            If Not Effects.TryGetValue(handle, kept) OrElse kept Is Nothing Then Return False
            For Each field As FieldInfo In par.GetType().GetFields()
                field.SetValue(par, field.GetValue(kept))
            Next
            Return True
        End Function

        ''' <summary>
        ''' Only Fail, Add and ChannelOf write this code, so a successful call can leave an older
        ''' error in place. Real BASS sets the error code on every call, success included.
        ''' </summary>
        Public Shared Function BASS_ErrorGetCode() As BASSError
            Return lastError
        End Function

        ''' <summary>No level is measured.</summary>
        Public Shared Function BASS_ChannelGetLevel(ByVal handle As Integer) As Integer
            Return If(ChannelOf(handle) Is Nothing, -1, 0)
        End Function

        ''' <summary>
        ''' No recording device is opened and True always comes back, unlike real BASS.
        ''' </summary>
        Public Shared Function BASS_RecordInit(ByVal device As Integer) As Boolean
            Return True
        End Function

        Public Shared Function BASS_RecordSetInput(ByVal input As Integer, ByVal setting As BASSInput, ByVal volume As Single) As Boolean
            Return True
        End Function

        ''' <summary>A recording channel that delivers silence in real time, every 100 ms.</summary>
        Public Shared Function BASS_RecordStart(ByVal freq As Integer, ByVal chans As Integer, ByVal flags As BASSFlag, ByVal proc As RECORDPROC, ByVal user As IntPtr) As Integer
            Dim chan As New Channel With {.Length = Long.MaxValue, .RecordProc = proc, .State = BASSActive.BASS_ACTIVE_PLAYING}
            Dim handle As Integer = Add(chan)
            Dim block(freq * chans * 2 \ 10 - 1) As Byte
            chan.Ticker = New Threading.Timer(Sub() Feed(handle, chan, block, user), Nothing, 100, 100)
            Return handle
        End Function

        Private Shared Sub Feed(ByVal handle As Integer, ByVal chan As Channel, ByVal block As Byte(), ByVal user As IntPtr)
            SyncLock chan
                If chan.State <> BASSActive.BASS_ACTIVE_PLAYING Then Return
                If chan.RecordProc IsNot Nothing Then
                    Dim pinned As Runtime.InteropServices.GCHandle = Runtime.InteropServices.GCHandle.Alloc(block, Runtime.InteropServices.GCHandleType.Pinned)
                    Try
                        chan.RecordProc(handle, pinned.AddrOfPinnedObject(), block.Length, user)
                    Finally
                        pinned.Free()
                    End Try
                End If
                If chan.Encoder IsNot Nothing AndAlso Not chan.EncoderPaused Then chan.Encoder.StandardInput.BaseStream.Write(block, 0, block.Length)
            End SyncLock
        End Sub

        Public Shared Function BASS_RecordFree() As Boolean
            SyncLock Channels
                For Each handle As Integer In Channels.Where(Function(c) c.Value.RecordProc IsNot Nothing).Select(Function(c) c.Key).ToList()
                    Channels(handle).Ticker.Dispose()
                    Channels.Remove(handle)
                Next
            End SyncLock
            Return True
        End Function
    End Class

    Public NotInheritable Class Utils
        Public Shared Function BASSTagTypeToString(ByVal tagType As AddOn.Tags.BASSTag) As String
            Return tagType.ToString().Replace("BASS_TAG_", "")
        End Function

        Public Shared Function LowWord32(ByVal dword As Integer) As Integer
            Return dword And &HFFFF
        End Function

        Public Shared Function HighWord32(ByVal dword As Integer) As Integer
            Return (dword >> 16) And &HFFFF
        End Function

        Public Shared Function MakeLong(ByVal lowWord As Integer, ByVal highWord As Integer) As Integer
            Return (highWord << 16) Or (lowWord And &HFFFF)
        End Function
    End Class

End Namespace

Namespace Global.Un4seen.Bass

    Public Class BASS_DX8_ECHO
        Public fWetDryMix As Single = 50
        Public fFeedback As Single = 50
        Public fLeftDelay As Single = 500
        Public fRightDelay As Single = 500
        Public lPanDelay As Boolean
    End Class

    Public Class BASS_DX8_REVERB
        Public fInGain As Single
        Public fReverbMix As Single
        Public fReverbTime As Single = 1000
        Public fHighFreqRTRatio As Single = 0.001F
    End Class

    ''' <summary>The parameters of the DX8 chorus and flanger.</summary>
    Public Class BASS_DX8_CHORUS
        Public fWetDryMix As Single = 50
        Public fDepth As Single = 10
        Public fFeedback As Single = 25
        Public fFrequency As Single = 1.1F
        Public lWaveform As Integer = 1
        Public fDelay As Single = 16
        Public lPhase As Integer = 3
    End Class

    Public Class BASS_DX8_FLANGER
        Inherits BASS_DX8_CHORUS
    End Class

End Namespace

Namespace Global.Un4seen.Bass.AddOn.Fx

    Public Class BASS_BFX_PHASER
        Public fDryMix, fWetMix, fFeedback, fRate, fRange, fFreq As Single
    End Class

End Namespace
