''' <summary>
''' The options dialog: edits the volumes and the screen mode of the user settings it is handed.
''' OK saves them to the user-settings file and applies them at once; Cancel changes nothing.
''' </summary>
Public Class OptionForm
    Private s As Sound
    Private us As UserSetting
    '設定後にリサイズするフォームの番号
    Private FormNumber As Integer

    Public Sub New(ByVal s As Sound, ByVal us As UserSetting, ByVal FormNumber As Integer)
        InitializeComponent()
        Me.s = s
        Me.us = us
        Me.FormNumber = FormNumber

        '現在の設定を表示
        BGMVolumeBar.Value = us.BGMVolume
        SEVolumeBar.Value = us.SEVolume
        VoiceVolumeBar.Value = us.VoiceVolume
        WindowRadio.Checked = (us.ScreenMode = 0)
        FullScreenRadio.Checked = (us.ScreenMode = 1)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        us.BGMVolume = BGMVolumeBar.Value
        us.SEVolume = SEVolumeBar.Value
        us.VoiceVolume = VoiceVolumeBar.Value
        If FullScreenRadio.Checked = True Then
            us.ScreenMode = 1
        Else
            us.ScreenMode = 0
        End If

        '保存して反映
        XmlSerialize.U_Serialize(TittleForm.UserSettingPath, us)
        s.BGM_Volume(us.BGMVolume)
        Sellevex.Resize.FormResize(FormNumber)

    End Sub
End Class
