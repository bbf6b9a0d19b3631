Public Class TittleFormTests
    Inherits GameTest
    <Fact>
    Public Sub StartReadsUserSettingAndSaveDataWhenTheyExist()
        Dim t As TittleForm = Start()
        Assert.Equal(0, t.uSetting.BGMVolume)
        Assert.False(t.ExtraPlayFlag)

        t = Start(Us:=New UserSetting With {.BGMVolume = -500}, Sd:=New SaveData With {.GameClearFlag = True, .ExtraPlayFlag = True})
        Assert.Equal(-500, t.uSetting.BGMVolume)
        Assert.True(t.GameClearFlag)
        Assert.True(t.ExtraPlayFlag)

        '壊れたファイルを読んだ後も同じパスに保存できる
        IO.File.WriteAllText(t.UserSettingPath, "<UserSetting><BGMVol")
        IO.File.WriteAllText(t.SaveDataPath, "<SaveData><GameClear")
        Assert.Throws(Of InvalidOperationException)(Sub() XmlSerialize.U_DeSerialize(t.UserSettingPath, New UserSetting))
        Assert.Throws(Of InvalidOperationException)(Sub() XmlSerialize.S_DeSerialize(t.SaveDataPath, New SaveData))
        XmlSerialize.U_Serialize(t.UserSettingPath, New UserSetting)
        XmlSerialize.S_Serialize(t.SaveDataPath, New SaveData)
    End Sub
End Class

Public Class LevelSelectFormTests
    Inherits GameTest
    <Fact>
    Public Sub StartButtonOpensLevelSelectWithGreyButtonsLaidOutFromSettings()
        Dim t As TittleForm = Start({"n_btn_left;50"})
        Dim l As LevelSelectForm = OpenLevelSelect(t)
        Assert.False(t.Visible)
        Assert.True(l.Visible)
        Assert.Equal(t.Location, l.Location)
        Assert.Equal(New Rectangle(50, 206, 160, 80), l.NoSelectPic(1).Bounds)
        For i As Integer = 0 To 2
            Assert.True(l.NoSelectPic(i).Visible)
            Assert.False(l.LevelSelectPic(i).Visible)
            Dim c As Color = CType(l.NoSelectPic(i).Image, Bitmap).GetPixel(10, 10)
            Assert.True(c.R = c.G AndAlso c.G = c.B, c.ToString())
        Next
        Assert.Equal(Color.FromArgb(255, 240, 240, 255), l.BackGroundPic.BackColor)
        Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(t.DataFolderPath, "lv_select_bgm.wav")), Playing(t.s, "BGM"))
        Assert.False(IO.File.Exists(t.TempFolderPath & "\GameSetting.dat"))
    End Sub

    <Fact>
    Public Sub HoverShowsTheRealButtonAndItsPictureUntilTheMouseLeaves()
        Dim l As LevelSelectForm = OpenLevelSelect(Start())
        Raise(l.NoSelectPic0, "OnMouseHover", EventArgs.Empty)
        Assert.True(l.LevelSelectPic0.Visible)
        Assert.False(l.NoSelectPic0.Visible)
        Assert.True(l.IntroductionPic0.Visible)
        Raise(l.LevelSelectPic0, "OnMouseLeave", EventArgs.Empty)
        Assert.False(l.LevelSelectPic0.Visible)
        Assert.True(l.NoSelectPic0.Visible)
        Assert.False(l.IntroductionPic0.Visible)

        l = OpenLevelSelect(Start({"info_pic_enabled;False"}))
        Raise(l.NoSelectPic2, "OnMouseHover", EventArgs.Empty)
        Assert.True(l.LevelSelectPic2.Visible)
        Assert.False(l.IntroductionPic2.Visible)
    End Sub

    <Fact>
    Public Sub PickingALevelShowsItsMessageWaitsForTheVoiceAndOpensMainForm()
        Dim t As TittleForm = Start()
        Dim l As LevelSelectForm = OpenLevelSelect(t)
        Dim place As Point = l.Location
        Raise(l.NoSelectPic2, "OnMouseHover", EventArgs.Empty)
        Raise(l.LevelSelectPic2, "OnMouseUp", Click(MouseButtons.Left))
        Assert.True(l.MsgWindow.Visible)
        Assert.Equal("上級です。" & vbNewLine & "腕に自信のある方に。", l.MsgWindow.Text)
        Assert.True(t.s.VoicePlaying)
        Assert.False(Forms.MainForm.Visible)

        Assert.True(WaitFor(Function() Forms.MainForm.Visible, 4000))
        Assert.False(t.s.VoicePlaying)
        Assert.Equal(2S, t.SelectionLevel)
        Assert.Equal(place, Forms.MainForm.Location)
    End Sub

    <Fact>
    Public Sub LevelWithoutVoiceWaitsTwoSecondsAndKeepsTheTextAfterTheFirstSemicolon()
        Dim t As TittleForm = Start({"easy_msg;A;B<br>C", "easy_voice;"})
        Dim l As LevelSelectForm = OpenLevelSelect(t)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Raise(l.LevelSelectPic0, "OnMouseUp", Click(MouseButtons.Left))
        Assert.InRange(sw.ElapsedMilliseconds, 2000, 3000)
        Assert.Equal("A;B" & vbNewLine & "C", l.MsgWindow.Text)
        Assert.True(Forms.MainForm.Visible)
        Assert.Equal(0S, t.SelectionLevel)
    End Sub

    <Fact>
    Public Sub ClosingWithoutAChoiceAsksToReturnToTheTitle()
        Dim t As TittleForm = Start()
        Dim l As LevelSelectForm = OpenLevelSelect(t)
        OnDialog(Sub(f) PressButton(f, "Cancel"))
        l.Close()
        Assert.True(l.Visible)
        Assert.False(t.Visible)

        l.Location = New Point(40, 50)
        OnDialog(Sub(f) PressButton(f, "OK"))
        l.Close()
        Assert.True(l.IsDisposed)
        Assert.True(t.Visible)
        Assert.Equal(New Point(40, 50), t.Location)
        Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(t.DataFolderPath, t.TittleBGM)), Playing(t.s, "BGM"))

        l = OpenLevelSelect(Start(Sd:=New SaveData With {.GameClearFlag = True}))
        l.Close()
        Assert.True(l.IsDisposed)
    End Sub

    <Fact>
    Public Sub ExtraPlayGreysOnlyTheLevelsWithTrueEnd()
        Dim us As New UserSetting
        us.TrueEndFlag(1) = True
        Dim l As LevelSelectForm = OpenLevelSelect(Start(Us:=us, Sd:=New SaveData With {.ExtraPlayFlag = True}))
        Assert.True(l.NoSelectPic(1).Visible)
        Assert.False(l.LevelSelectPic(1).Visible)
        Assert.True(l.LevelSelectPic(0).Visible)
        Assert.True(l.LevelSelectPic(2).Visible)
    End Sub
End Class

Public Class OptionFormTests
    Inherits GameTest
    <Fact>
    Public Sub RightClickOptionsOkSavesAndAppliesAndANewStartShowsThem()
        Dim t As TittleForm = Start()
        Dim folder As String = IO.Path.GetDirectoryName(t.UserSettingPath)
        '音のある BGM: 8000 Hz、16 ビット、サンプル 10000 が二つ
        Dim w As New IO.BinaryWriter(IO.File.Create(IO.Path.Combine(t.DataFolderPath, "lv_select_bgm.wav")))
        w.Write("RIFF".ToCharArray())
        w.Write(40)
        w.Write("WAVEfmt ".ToCharArray())
        w.Write(16)
        w.Write(1S)
        w.Write(1S)
        w.Write(8000)
        w.Write(16000)
        w.Write(2S)
        w.Write(16S)
        w.Write("data".ToCharArray())
        w.Write(4)
        w.Write(10000S)
        w.Write(10000S)
        w.Close()
        Dim l As LevelSelectForm = OpenLevelSelect(t)
        Dim shown As Integer = 1
        OnDialog(Sub(f)
                     Dim o As OptionForm = f
                     shown = o.BGMVolumeBar.Value
                     o.BGMVolumeBar.Value = -2000
                     o.SEVolumeBar.Value = -3000
                     o.VoiceVolumeBar.Value = -4000
                     o.FullScreenRadio.Checked = True
                     o.OK_Button.PerformClick()
                 End Sub)
        Raise(l.BackGroundPic, "OnMouseUp", Click(MouseButtons.Right))
        Assert.Equal(0, shown)
        Assert.Equal(1S, t.uSetting.ScreenMode)
        Dim saved As New UserSetting
        XmlSerialize.U_DeSerialize(t.UserSettingPath, saved)
        Assert.Equal({-2000, -3000, -4000, 1}, {saved.BGMVolume, saved.SEVolume, saved.VoiceVolume, saved.ScreenMode})
        Assert.Equal(1000S, BitConverter.ToInt16(Playing(t.s, "BGM"), 44))
        Dim full As Size = Screen.PrimaryScreen.Bounds.Size
        Assert.Equal(full, l.ClientSize)
        Assert.Equal(CInt(206 * full.Height / 480), l.NoSelectPic(1).Top)

        Dim before As Byte() = IO.File.ReadAllBytes(t.UserSettingPath)
        OnDialog(Sub(f)
                     Dim o As OptionForm = f
                     o.WindowRadio.Checked = True
                     o.BGMVolumeBar.Value = 0
                     o.Cancel_Button.PerformClick()
                 End Sub)
        Raise(l.BackGroundPic, "OnMouseUp", Click(MouseButtons.Right))
        Assert.Equal(before, IO.File.ReadAllBytes(t.UserSettingPath))
        Assert.Equal(full, l.ClientSize)

        l = OpenLevelSelect(Start(Folder:=folder))
        Assert.Equal(full, l.ClientSize)
        Dim values As Integer() = Nothing
        OnDialog(Sub(f)
                     Dim o As OptionForm = f
                     values = {o.BGMVolumeBar.Value, o.SEVolumeBar.Value, o.VoiceVolumeBar.Value, CInt(o.FullScreenRadio.Checked)}
                     o.Cancel_Button.PerformClick()
                 End Sub)
        Raise(l.BackGroundPic, "OnMouseUp", Click(MouseButtons.Right))
        Assert.Equal({-2000, -3000, -4000, -1}, values)
    End Sub
End Class
