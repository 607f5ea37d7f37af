' Stand-in for the BASS.NET add-ons (Fx, Mix, Aac, Enc, Tags, Sfx) and Misc.Visuals, which no
' registry here serves. Tempo and split streams follow their source file stream; BPM detection
' decodes the file with lame and reads the beat from its energy; the encoder runs the given
' command line and feeds it the recorded samples; Sfx plugins and Visuals are renderer stand-ins
' that give handles and blank images.

Namespace Global.Un4seen.Bass.AddOn.Fx
    <Flags()> Public Enum BASSFXBpm
        BASS_FX_FREESOURCE = &H10000
    End Enum

    Public NotInheritable Class BassFx
        ''' <summary>A tempo stream playing its source's length; FREESOURCE frees the source with it.</summary>
        Public Shared Function BASS_FX_TempoCreate(ByVal channel As Integer, ByVal flags As BASSFlag) As Integer
            Dim source As Channel = Bass.ChannelOf(channel)
            If source Is Nothing Then Return 0
            Return Bass.Add(New Channel With {.Length = source.Length, .Source = source, .Flags = flags})
        End Function

        ''' <summary>The beats per minute of a decoding stream's file between the two times: the file
        ''' is decoded with lame, and the beat is the period, between the low and high word of
        ''' minMaxBPM, at which the rises of the sound's energy in 5 ms frames repeat most strongly.
        ''' -1 when the file cannot be decoded.</summary>
        Public Shared Function BASS_FX_BPM_DecodeGet(ByVal channel As Integer, ByVal startSec As Double, ByVal endSec As Double, ByVal minMaxBPM As Integer, ByVal flags As BASSFXBpm, ByVal proc As Object, ByVal user As IntPtr) As Single
            Dim source As Channel = Bass.ChannelOf(channel)
            If source Is Nothing Then Return -1
            ' The samples come from an outside lame process decoding the source's file, not from
            ' the decoding channel, and proc is never called; BASS_FX decodes the channel itself
            ' and reports progress through proc.
            Dim info As New Diagnostics.ProcessStartInfo("lame", "--decode --quiet """ & source.File & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Dim rises As New List(Of Double)
            Dim framesPerSecond As Double
            Using decoder As Diagnostics.Process = Diagnostics.Process.Start(info)
                Dim wav As New IO.BinaryReader(decoder.StandardOutput.BaseStream)
                Dim header As Byte() = wav.ReadBytes(44)
                If header.Length < 44 Then Return Bass.Fail(BASSError.BASS_ERROR_FILEFORM) - 1
                Dim rate As Integer = BitConverter.ToInt32(header, 24)
                framesPerSecond = rate / (rate \ 200)
                Dim size As Integer = (rate \ 200) * BitConverter.ToInt16(header, 22) * 2
                Dim frame As Byte() = wav.ReadBytes(size)
                Dim index As Integer, previous As Double
                While frame.Length = size
                    Dim energy As Double = 0
                    For i As Integer = 0 To frame.Length - 2 Step 2
                        energy += CDbl(BitConverter.ToInt16(frame, i)) ^ 2
                    Next
                    If index >= startSec * framesPerSecond AndAlso index < endSec * framesPerSecond Then rises.Add(Math.Max(0, energy - previous))
                    previous = energy
                    index += 1
                    frame = wav.ReadBytes(size)
                End While
                decoder.WaitForExit()
            End Using
            If (flags And BASSFXBpm.BASS_FX_FREESOURCE) <> 0 Then Bass.BASS_StreamFree(channel)
            Dim strength As Func(Of Integer, Double) = Function(lag) Enumerable.Range(0, Math.Max(0, rises.Count - lag)).Sum(Function(i) rises(i) * rises(i + lag))
            Dim best As Double = 0, bestLag As Integer = 0
            For lag As Integer = CInt(Math.Floor(60 * framesPerSecond / Utils.HighWord32(minMaxBPM))) To CInt(Math.Ceiling(60 * framesPerSecond / Utils.LowWord32(minMaxBPM)))
                Dim s As Double = strength(lag)
                If s > best Then best = s : bestLag = lag
            Next
            If bestLag = 0 Then Return 0
            ' The strengths beside the peak place the period between whole frames.
            Dim before As Double = strength(bestLag - 1), after As Double = strength(bestLag + 1)
            Dim curve As Double = before - 2 * best + after
            Return CSng(60 * framesPerSecond / (bestLag + If(curve = 0, 0, (before - after) / (2 * curve))))
        End Function
    End Class
End Namespace

Namespace Global.Un4seen.Bass.AddOn.Mix
    Public NotInheritable Class BassMix
        Public Shared Function BASS_Mixer_GetVersion() As Integer
            ' A fixed number here, where BASSmix reports the version of the library it loaded.
            Return &H2040000
        End Function

        Public Shared Function BASS_Split_StreamCreate(ByVal channel As Integer, ByVal flags As BASSFlag, ByVal chanmap As Integer()) As Integer
            Return Fx.BassFx.BASS_FX_TempoCreate(channel, flags)
        End Function
    End Class
End Namespace

Namespace Global.Un4seen.Bass.AddOn.Aac
    Public NotInheritable Class BassAac
        Public Shared Function BASS_MP4_StreamCreateFile(ByVal file As String, ByVal offset As Long, ByVal length As Long, ByVal flags As BASSFlag) As Integer
            Return Bass.BASS_StreamCreateFile(file, offset, length, flags)
        End Function
    End Class
End Namespace

Namespace Global.Un4seen.Bass.AddOn.Enc
    <Flags()> Public Enum BASSEncode
        BASS_ENCODE_DEFAULT = 0
    End Enum

    Public NotInheritable Class BassEnc
        ''' <summary>Starts the command line (program, then its arguments) and writes a WAV header
        ''' to its standard input; the recording channel feeds it the samples after that.</summary>
        Public Shared Function BASS_Encode_Start(ByVal handle As Integer, ByVal cmdline As String, ByVal flags As BASSEncode, ByVal proc As Object, ByVal user As IntPtr) As Integer
            Dim chan As Channel = Bass.ChannelOf(handle)
            If chan Is Nothing Then Return 0
            Dim split As Integer = (cmdline & " ").IndexOf(" "c)
            ' The header always says 44100 Hz, two channels and 16 bits, and flags, proc and user
            ' are ignored; BASSenc takes the format from the channel.
            Dim info As New Diagnostics.ProcessStartInfo(cmdline.Substring(0, split), cmdline.Substring(Math.Min(split + 1, cmdline.Length))) With {.UseShellExecute = False, .RedirectStandardInput = True}
            SyncLock chan
                chan.Encoder = Diagnostics.Process.Start(info)
                Dim header As New IO.BinaryWriter(chan.Encoder.StandardInput.BaseStream)
                header.Write("RIFF".ToCharArray())
                header.Write(Integer.MaxValue)
                header.Write("WAVEfmt ".ToCharArray())
                header.Write(16)
                header.Write(CShort(1))
                header.Write(CShort(2))
                header.Write(44100)
                header.Write(176400)
                header.Write(CShort(4))
                header.Write(CShort(16))
                header.Write("data".ToCharArray())
                header.Write(Integer.MaxValue - 36)
                header.Flush()
            End SyncLock
            ' The channel's own handle is returned, where BASSenc returns a separate encoder
            ' handle.
            Return handle
        End Function

        Public Shared Function BASS_Encode_SetPaused(ByVal handle As Integer, ByVal paused As Boolean) As Boolean
            Dim chan As Channel = Bass.ChannelOf(handle)
            If chan Is Nothing OrElse chan.Encoder Is Nothing Then Return False
            chan.EncoderPaused = paused
            Return True
        End Function

        ''' <summary>Closes the encoder's input and waits for it to finish the file.</summary>
        Public Shared Function BASS_Encode_Stop(ByVal handle As Integer) As Boolean
            Dim chan As Channel = Bass.ChannelOf(handle)
            If chan Is Nothing OrElse chan.Encoder Is Nothing Then Return False
            SyncLock chan
                chan.Encoder.StandardInput.Close()
                chan.Encoder.WaitForExit()
                chan.Encoder = Nothing
            End SyncLock
            Return True
        End Function
    End Class
End Namespace

Namespace Global.Un4seen.Bass.AddOn.Tags
    Public Enum BASSTag
        BASS_TAG_UNKNOWN = -1
        BASS_TAG_ID3 = 0
        BASS_TAG_ID3V2 = 1
        BASS_TAG_MP4 = 7
    End Enum

    Public Class TAG_INFO
        Public filename As String
        Public artist As String = ""
        Public title As String = ""
        Public album As String = ""
        Public genre As String = ""
        Public year As String = ""
        Public comment As String = ""
        Public bitrate As Integer
        Public duration As Double
        Public channelinfo As String = ""
        Public tagType As BASSTag = BASSTag.BASS_TAG_UNKNOWN

        Public Sub New(ByVal FileName As String)
            filename = FileName
        End Sub
    End Class

    Public NotInheritable Class BassTags
        ''' <summary>Reads the tags and stream properties of the file through TagLibSharp.</summary>
        Public Shared Function BASS_TAG_GetFromFile(ByVal stream As Integer, ByVal tags As TAG_INFO) As Boolean
            If Bass.ChannelOf(stream) Is Nothing Then Return False
            Try
                Using f As TagLib.File = TagLib.File.Create(tags.filename)
                    tags.artist = If(f.Tag.FirstPerformer, "")
                    tags.title = If(f.Tag.Title, "")
                    tags.album = If(f.Tag.Album, "")
                    tags.genre = If(f.Tag.FirstGenre, "")
                    tags.year = If(f.Tag.Year = 0, "", f.Tag.Year.ToString())
                    tags.comment = If(f.Tag.Comment, "")
                    tags.bitrate = f.Properties.AudioBitrate
                    tags.duration = f.Properties.Duration.TotalSeconds
                    tags.channelinfo = f.Properties.Description & ", " & f.Properties.AudioSampleRate & " Hz, " & f.Properties.AudioChannels & " channels"
                    tags.tagType = If(f.MimeType.Contains("mp4") OrElse f.MimeType.Contains("m4a"), BASSTag.BASS_TAG_MP4, If(f.TagTypes.HasFlag(TagLib.TagTypes.Id3v2), BASSTag.BASS_TAG_ID3V2, BASSTag.BASS_TAG_ID3))
                End Using
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function
    End Class
End Namespace

Namespace Global.Un4seen.Bass.AddOn.Sfx
    ''' <summary>Renderer stand-in: plugins give handles and draw nothing.</summary>
    Public NotInheritable Class BassSfx
        Private Shared lastPlugin As Integer

        Public Shared Function BASS_SFX_PluginCreate(ByVal file As String, ByVal hWnd As IntPtr, ByVal width As Integer, ByVal height As Integer, ByVal flags As Integer) As Integer
            ' The file's name is matched whatever its case, as on Windows.
            Dim path As String = file.Replace("\"c, IO.Path.DirectorySeparatorChar)
            Dim folder As String = IO.Path.GetDirectoryName(path)
            If Not IO.Directory.Exists(folder) OrElse Not IO.Directory.GetFiles(folder).Any(Function(f) String.Equals(f, path, StringComparison.OrdinalIgnoreCase)) Then Return 0
            lastPlugin += 1
            Return lastPlugin
        End Function

        Public Shared Function BASS_SFX_PluginSetStream(ByVal handle As Integer, ByVal stream As Integer) As Boolean
            Return handle > 0
        End Function

        Public Shared Function BASS_SFX_PluginStart(ByVal handle As Integer) As Boolean
            Return handle > 0
        End Function

        Public Shared Function BASS_SFX_PluginStop(ByVal handle As Integer) As Boolean
            Return handle > 0
        End Function

        Public Shared Function BASS_SFX_PluginFree(ByVal handle As Integer) As Boolean
            Return handle > 0
        End Function

        Public Shared Function BASS_SFX_PluginResize(ByVal handle As Integer, ByVal width As Integer, ByVal height As Integer) As Boolean
            Return handle > 0
        End Function

        Public Shared Function BASS_SFX_PluginClicked(ByVal handle As Integer, ByVal x As Integer, ByVal y As Integer) As Boolean
            Return handle > 0
        End Function

        Public Shared Function BASS_SFX_PluginRender(ByVal handle As Integer, ByVal stream As Integer, ByVal hDC As IntPtr) As Boolean
            Return handle > 0
        End Function
    End Class
End Namespace

Namespace Global.Un4seen.Bass.Misc
    ''' <summary>Renderer stand-in: every display is a blank image of the requested size in its
    ''' background colour.</summary>
    Public Class Visuals
        Private Shared Function Blank(ByVal width As Integer, ByVal height As Integer, ByVal args As Object()) As Bitmap
            Dim image As New Bitmap(Math.Max(1, width), Math.Max(1, height))
            Using g As Graphics = Graphics.FromImage(image)
                g.Clear(args.OfType(Of Color)().Last())
            End Using
            Return image
        End Function

        Public Function CreateSpectrum(ByVal channel As Integer, ByVal width As Integer, ByVal height As Integer, ByVal ParamArray args As Object()) As Bitmap
            Return Blank(width, height, args)
        End Function

        Public Function CreateSpectrumLine(ByVal channel As Integer, ByVal width As Integer, ByVal height As Integer, ByVal ParamArray args As Object()) As Bitmap
            Return Blank(width, height, args)
        End Function

        Public Function CreateSpectrumEllipse(ByVal channel As Integer, ByVal width As Integer, ByVal height As Integer, ByVal ParamArray args As Object()) As Bitmap
            Return Blank(width, height, args)
        End Function

        Public Function CreateSpectrumDot(ByVal channel As Integer, ByVal width As Integer, ByVal height As Integer, ByVal ParamArray args As Object()) As Bitmap
            Return Blank(width, height, args)
        End Function

        Public Function CreateSpectrumLinePeak(ByVal channel As Integer, ByVal width As Integer, ByVal height As Integer, ByVal ParamArray args As Object()) As Bitmap
            Return Blank(width, height, args)
        End Function

        Public Function CreateSpectrumWave(ByVal channel As Integer, ByVal width As Integer, ByVal height As Integer, ByVal ParamArray args As Object()) As Bitmap
            Return Blank(width, height, args)
        End Function

        Public Function CreateSpectrumBean(ByVal channel As Integer, ByVal width As Integer, ByVal height As Integer, ByVal ParamArray args As Object()) As Bitmap
            Return Blank(width, height, args)
        End Function

        Public Function CreateSpectrumText(ByVal channel As Integer, ByVal width As Integer, ByVal height As Integer, ByVal ParamArray args As Object()) As Bitmap
            Return Blank(width, height, args)
        End Function

        Public Function CreateWaveForm(ByVal channel As Integer, ByVal width As Integer, ByVal height As Integer, ByVal ParamArray args As Object()) As Bitmap
            Return Blank(width, height, args)
        End Function
    End Class
End Namespace
