''' <summary>
''' The title screen, the program's first window. It holds what the other screens share and opens
''' the level select.
''' </summary>
Public Class TittleForm
    'サウンド（プログラムで一つ）
    Public s As New Sound

    'ユーザー設定とセーブデータ
    Public uSetting As New UserSetting
    Public GameClearFlag As Boolean
    Public ExtraPlayFlag As Boolean

    'フォルダとファイル
    Public DataFolderPath As String = IO.Path.Combine(Application.StartupPath, "Data")
    Public TempFolderPath As String = IO.Path.GetTempPath()
    Public UserSettingPath As String = IO.Path.Combine(Application.StartupPath, "UserSetting.xml")
    Public SaveDataPath As String = IO.Path.Combine(Application.StartupPath, "SaveData.xml")
    Public CryptoKey As String = "GameSetting"

    '難易度の数と選択された難易度
    Public LevelCount As Integer = 3
    Public SelectionLevel As Short

    'タイトルの背景音ファイル名
    Public TittleBGM As String = "tittle_bgm.wav"

    Private Sub TittleForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'ユーザー設定とセーブデータの読み込み
        If IO.File.Exists(UserSettingPath) Then
            XmlSerialize.U_DeSerialize(UserSettingPath, uSetting)
        End If
        If IO.File.Exists(SaveDataPath) Then
            Dim sd As New SaveData
            XmlSerialize.S_DeSerialize(SaveDataPath, sd)
            GameClearFlag = sd.GameClearFlag
            ExtraPlayFlag = sd.ExtraPlayFlag
        End If

        Sellevex.Resize.FormResize(0)
        s.BGM_Play(TittleBGM, True)

    End Sub

    Private Sub StartButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartButton.Click

        '難易度選択画面を開く
        LevelSelectForm.Location = Me.Location
        LevelSelectForm.Show()

    End Sub
End Class
