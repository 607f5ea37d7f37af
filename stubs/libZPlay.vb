' Stand-in for libZPlay (its .NET wrapper and native player), which no registry here serves.
' It plays nothing; OpenFile, GetStreamInfo and LoadID3 read the MPEG stream information and the
' ID3 tags of real files through TagLibSharp.

Namespace libZPlay

    Public Enum TStreamFormat
        sfUnknown = 0
        sfMp3 = 1
    End Enum

    Public Enum TID3Version
        id3Version1 = 1
        id3Version2 = 2
    End Enum

    Public Enum TCallbackMessage
        MsgStop = 32
        MsgNextSongAsync = 512
        MsgEnterVolumeSlideAsync = 16384
        MsgExitVolumeSlideAsync = 32768
        MsgStreamBufferDoneAsync = 65536
    End Enum

    Public Delegate Function TCallbackFunc(ByVal objptr As UInteger, ByVal user_data As Integer, ByVal msg As TCallbackMessage, ByVal param1 As UInteger, ByVal param2 As UInteger) As Integer

    Public Structure TStreamHMSTime
        Public hour As Integer
        Public minute As Integer
        Public second As Integer
        Public millisecond As Integer
    End Structure

    Public Structure TStreamTime
        Public hms As TStreamHMSTime
    End Structure

    Public Structure TStreamInfo
        Public SamplingRate As Integer
        Public ChannelNumber As Integer
        Public VBR As Boolean
        Public Bitrate As Integer
        Public Length As TStreamTime
        Public Description As String
    End Structure

    Public Class TID3Info
        Public Title As String = ""
        Public Artist As String = ""
        Public Album As String = ""
        Public Year As String = ""
        Public Comment As String = ""
        Public Genre As String = ""
    End Class

    Public Class ZPlay
        Private file As TagLib.File

        Public Function OpenFile(ByVal FileName As String, ByVal Format As TStreamFormat) As Boolean
            ' Format is ignored here, whereas libZPlay uses it to pick the decoder. TagLib chooses
            ' how to read the file by itself, and a file it cannot read gives False.
            Close()
            Try
                file = TagLib.File.Create(FileName)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Sub GetStreamInfo(ByRef Info As TStreamInfo)
            Info = New TStreamInfo With {.Description = ""}
            If file Is Nothing Then Exit Sub
            Info.SamplingRate = file.Properties.AudioSampleRate
            Info.ChannelNumber = file.Properties.AudioChannels
            Info.Bitrate = file.Properties.AudioBitrate
            Info.Description = file.Properties.Description
            Dim length As TimeSpan = file.Properties.Duration
            Info.Length.hms = New TStreamHMSTime With {.hour = CInt(Math.Floor(length.TotalHours)), .minute = length.Minutes, .second = length.Seconds, .millisecond = length.Milliseconds}
            For Each codec As TagLib.ICodec In file.Properties.Codecs
                If TypeOf codec Is TagLib.Mpeg.AudioHeader Then
                    Dim header As TagLib.Mpeg.AudioHeader = DirectCast(codec, TagLib.Mpeg.AudioHeader)
                    Info.VBR = header.XingHeader.Present OrElse header.VBRIHeader.Present
                End If
            Next
        End Sub

        ''' <summary>Fills Info from the file's ID3v1 or ID3v2 tag; False when the file has no such tag.</summary>
        Public Function LoadID3(ByVal Id3Version As TID3Version, ByVal Info As TID3Info) As Boolean
            If file Is Nothing Then Return False
            Dim tag As TagLib.Tag = file.GetTag(If(Id3Version = TID3Version.id3Version1, TagLib.TagTypes.Id3v1, TagLib.TagTypes.Id3v2), False)
            If tag Is Nothing OrElse tag.IsEmpty Then Return False
            Info.Title = If(tag.Title, "")
            Info.Artist = If(tag.FirstPerformer, "")
            Info.Album = If(tag.Album, "")
            Info.Year = If(tag.Year = 0, "", tag.Year.ToString())
            Info.Comment = If(tag.Comment, "")
            Info.Genre = If(tag.FirstGenre, "")
            Return True
        End Function

        Public Function Close() As Boolean
            If file IsNot Nothing Then file.Dispose()
            file = Nothing
            Return True
        End Function

        Public Function SetCallbackFunc(ByVal CallbackFunc As TCallbackFunc, ByVal Messages As TCallbackMessage, ByVal UserData As Integer) As Boolean
            ' The callback is neither stored nor ever called. Unlike libZPlay, this stub sends
            ' none of the chosen messages, such as MsgStop or MsgNextSongAsync.
            Return CallbackFunc IsNot Nothing
        End Function

        ''' <summary>No stream is played, so pushed data is not kept.</summary>
        Public Function PushDataToStream(ByVal MemoryStream() As Byte, ByVal NumberOfBytes As UInteger) As Boolean
            Return False
        End Function
    End Class

End Namespace
