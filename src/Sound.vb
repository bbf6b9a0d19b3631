''' <summary>
''' Plays the WAV files of the data folder, one player per channel so that BGM, SE and voice
''' overlap. Volumes come from TittleForm.uSetting in hundredths of a decibel: 0 is full volume,
''' -10000 is silence.
''' </summary>
Public Class Sound
    Private BGM As New Media.SoundPlayer
    Private SE As New Media.SoundPlayer
    Private Voice As New Media.SoundPlayer

    '再生中の背景音（音量変更時に再生し直す）
    Private BGMFile As String
    Private BGMLoop As Boolean

    'ボイスの終了時刻
    Private VoiceEnd As Date

    Public Sub BGM_Play(ByVal FileName As String, ByVal LoopPlay As Boolean)
        BGMFile = FileName
        BGMLoop = LoopPlay
        Play(BGM, FileName, TittleForm.uSetting.BGMVolume, LoopPlay)
    End Sub

    ''' <summary>
    ''' Plays the current BGM again at the new volume.
    ''' </summary>
    Public Sub BGM_Volume(ByVal Volume As Integer)
        If BGMFile <> "" Then
            Play(BGM, BGMFile, Volume, BGMLoop)
        End If
    End Sub

    Public Sub BGM_Stop()
        BGMFile = Nothing
        BGM.Stop()
    End Sub

    Public Sub SE_Play(ByVal FileName As String)
        Play(SE, FileName, TittleForm.uSetting.SEVolume, False)
    End Sub

    Public Sub SE_Stop()
        SE.Stop()
    End Sub

    Public Sub Voice_Play(ByVal FileName As String)
        VoiceEnd = Now + Play(Voice, FileName, TittleForm.uSetting.VoiceVolume, False)
    End Sub

    Public Sub Voice_Stop()
        VoiceEnd = Now
        Voice.Stop()
    End Sub

    Public ReadOnly Property VoicePlaying() As Boolean
        Get
            Return Now < VoiceEnd
        End Get
    End Property

    ''' <summary>
    ''' Plays a PCM WAV file with its 16-bit samples scaled to the volume, and returns how long it
    ''' lasts. An empty name stops the channel and plays nothing. Each sound gets a new player, as
    ''' Mono's player thread can still be running after Stop.
    ''' </summary>
    Private Function Play(ByRef Player As Media.SoundPlayer, ByVal FileName As String, ByVal Volume As Integer, ByVal LoopPlay As Boolean) As TimeSpan
        Player.Stop()
        If String.IsNullOrEmpty(FileName) Then
            Return TimeSpan.Zero
        End If

        Dim wav As Byte() = IO.File.ReadAllBytes(IO.Path.Combine(TittleForm.DataFolderPath, FileName))
        Dim bits, byteRate, dataPos, dataLen As Integer
        Dim pos As Integer = 12
        'チャンクを探す
        While pos + 8 <= wav.Length
            Dim id As String = Text.Encoding.ASCII.GetString(wav, pos, 4)
            Dim size As Integer = BitConverter.ToInt32(wav, pos + 4)
            If id = "fmt " Then
                byteRate = BitConverter.ToInt32(wav, pos + 16)
                bits = BitConverter.ToInt16(wav, pos + 22)
            ElseIf id = "data" Then
                dataPos = pos + 8
                dataLen = Math.Min(size, wav.Length - dataPos)
                Exit While
            End If
            pos += 8 + size + (size And 1)
        End While

        '音量
        If bits = 16 Then
            Dim gain As Double = Math.Pow(10, Volume / 2000)
            For i As Integer = dataPos To dataPos + dataLen - 2 Step 2
                BitConverter.GetBytes(CShort(BitConverter.ToInt16(wav, i) * gain)).CopyTo(wav, i)
            Next
        End If

        Player = New Media.SoundPlayer(New IO.MemoryStream(wav))
        If LoopPlay Then
            Player.PlayLooping()
        Else
            Player.Play()
        End If
        Return TimeSpan.FromSeconds(dataLen / byteRate)
    End Function
End Class
