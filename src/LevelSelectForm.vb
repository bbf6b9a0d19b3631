''' <summary>
''' Runs the difficulty selection screen that sits between TittleForm and MainForm. Load groups the
''' designer picture boxes into arrays that share one index per level and makes them children of
''' BackGroundPic. Shown then reads the &lt;level_select&gt; block of GameSetting.dat through
''' ReadSetting, applies the colors and decides, for each level, whether the real button or its
''' NoSelectPic image is shown. LevelChoice is the shared state: -1 means nothing is chosen yet, and
''' only then do the hover, leave and right-click handlers react. A left click stores the level
''' index, plays the intro text and voice, and closes the form. FormClosing then either hands that
''' index on to MainForm or, if LevelChoice is still -1, offers a return to TittleForm.
''' </summary>
Public Class LevelSelectForm
    '背景音ファイル名用
    Dim LvSelectBGM As String


    '効果音ファイル名用
    Dim LvSelectSE As String


    'コントロールの位置、大きさ用
    Public Btn_Left() As Integer = {0, 0, 0}
    ''' <summary>
    ''' Indexes 0, 1 and 2 are filled from the e_, n_ and h_ keys in ReadSetting, matching the order
    ''' of LevelSelectPic; any key absent from the file leaves 0.
    ''' </summary>
    Public Btn_Top() As Integer = {0, 0, 0}
    ''' <summary>
    ''' A single width and height, read from btn_width and btn_height, serve all three buttons.
    ''' </summary>
    Public Btn_Width As Integer
    Public Btn_Height As Integer

    ''' <summary>
    ''' One set of values shared by all three IntroductionPic boxes, set from the info_pic_* keys
    ''' and left at 0 when they are absent.
    ''' </summary>
    Public InfoPic_Left As Integer = 0
    Public InfoPic_Top As Integer = 0
    Public InfoPic_Width As Integer = 0
    Public InfoPic_Height As Integer = 0

    ''' <summary>
    ''' Set from the msgwnd_* keys; each stays 0 when the file omits it.
    ''' </summary>
    Public MsgWnd_Left As Integer = 0
    Public MsgWnd_Top As Integer = 0
    Public MsgWnd_Width As Integer = 0
    Public MsgWnd_Height As Integer = 0

    'コントロールの有効・無効
    Private InfoPic_Enabled As Boolean
    ''' <summary>
    ''' Both default to False, so the introduction images and the message window stay hidden unless
    ''' the file sets info_pic_enabled or msgwnd_enabled to a value that converts to True.
    ''' </summary>
    Private MsgWnd_Enabled As Boolean

    'フォントスタイル
    Public FontStyle As Short


    '背景の色
    Private BgColor_A As Byte
    ''' <summary>
    ''' These have no defaults, so a file without the bgcolor_* keys gives Color.FromArgb(0, 0, 0,
    ''' 0), a fully transparent background color.
    ''' </summary>
    Private BgColor_R As Byte
    Private BgColor_G As Byte
    Private BgColor_B As Byte

    ''' <summary>
    ''' The defaults are white with alpha 0, so the frame's back color stays transparent until
    ''' frame_bgcolor_a is set.
    ''' </summary>
    Private FrameBgColor_A As Byte = 0
    Private FrameBgColor_R As Byte = 255
    Private FrameBgColor_G As Byte = 255
    Private FrameBgColor_B As Byte = 255

    '背景の色
    Private MsgWndBgColor_A As Byte = 0
    ''' <summary>
    ''' The background defaults to transparent white and the text to opaque black. Every channel
    ''' must fit a Byte, from 0 to 255.
    ''' </summary>
    Private MsgWndBgColor_R As Byte = 255
    Private MsgWndBgColor_G As Byte = 255
    Private MsgWndBgColor_B As Byte = 255
    Private MsgWndForeColor_A As Byte = 255
    Private MsgWndForeColor_R As Byte = 0
    Private MsgWndForeColor_G As Byte = 0
    Private MsgWndForeColor_B As Byte = 0

    'イントロダクション文字列
    Dim IntroMsg(2) As String

    'イントロダクション音声ファイル名
    Dim IntroVoice(2) As String

    '難易度選択肢
    Dim LevelChoice As Short

    '難易度ボタンの配列
    Public LevelSelectPic() As PictureBox

    ''' <summary>
    ''' Uses the same index order as LevelSelectPic: element i is the image shown in place of level
    ''' i's button while that button is hidden.
    ''' </summary>
    Public NoSelectPic() As PictureBox

    ''' <summary>
    ''' Element i is revealed together with button i on hover, but only when InfoPic_Enabled is
    ''' True.
    ''' </summary>
    Public IntroductionPic() As PictureBox


    ''' <summary>
    ''' Runs before Shown, so the arrays built here already exist when ReadSetting loads images into
    ''' them by index.
    ''' </summary>
    Private Sub LevelSelectForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The title window stays hidden while this form is up; FormClosing shows it again only on
        ' a confirmed return.
        TittleForm.Visible = False
        Text = TittleForm.Text
        Icon = TittleForm.Icon


        ' Each element's index must equal the number in that button's Tag, because
        ' LevelSelectPic_MouseUp turns the Tag into LevelChoice and uses it to index these arrays,
        ' IntroMsg and IntroVoice.
        LevelSelectPic = New PictureBox() {LevelSelectPic0, LevelSelectPic1, LevelSelectPic2}
        NoSelectPic = New PictureBox() {NoSelectPic0, NoSelectPic1, NoSelectPic2}

        IntroductionPic = New PictureBox() {IntroductionPic0, IntroductionPic1, IntroductionPic2}

        ' One shared handler serves all three buttons and tells them apart only through sender.
        For i As Integer = 0 To LevelSelectPic.Length - 1
            AddHandler LevelSelectPic(i).MouseUp, AddressOf LevelSelectPic_MouseUp
        Next

        ' As children of BackGroundPic, these controls show the background image through their
        ' transparent back colors. Controls added earlier sit in front, so MsgWindow is drawn over
        ' MsgWindowFrame.
        BackGroundPic.Controls.Add(MsgWindow)
        BackGroundPic.Controls.Add(MsgWindowFrame)

        ' For each level, NoSelectPic is added before LevelSelectPic, so it sits in front when
        ' both are visible.
        For i As Integer = 0 To 2
            BackGroundPic.Controls.Add(NoSelectPic(i))
            BackGroundPic.Controls.Add(LevelSelectPic(i))
            BackGroundPic.Controls.Add(IntroductionPic(i))
        Next

    End Sub

    ''' <summary>
    ''' Runs every time the form is shown, rereading the settings and resetting LevelChoice to -1
    ''' each time.
    ''' </summary>
    Private Sub LevelSelectForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        '設定ファイル展開
        Crypto.Decryption(TittleForm.DataFolderPath, "GameSetting.dat", TittleForm.CryptoKey)
        ' ReadSetting opens GameSetting.dat from TempFolderPath, so it must run after the
        ' Decryption call that names that file and before the delete below.
        ReadSetting()
        ' By this point ReadSetting has closed its reader, so no open handle stands in the way of
        ' removing the temp copy.
        My.Computer.FileSystem.DeleteFile(TittleForm.TempFolderPath & "\GameSetting.dat")

        'フォームのリサイズ
        Sellevex.Resize.FormResize(1)

        '設定画面から戻ってきたとき用
        LevelChoice = -1

        ' With ExtraPlayFlag False, every level starts as its NoSelectPic image and hovering
        ' reveals the button. With it True, a level whose TrueEndFlag is set starts the same way,
        ' and every other level shows its button at once.
        For i As Integer = 0 To TittleForm.LevelCount - 1
            If TittleForm.ExtraPlayFlag = False Then        '超難しいの解放フラグが立っていない場合
                '全てのプレイフラグを非表示
                NoSelectPic(i).Image = PictureDraw.MonotoneEffect(LevelSelectPic(i).Image, 0)
                NoSelectPic(i).Visible = True
                LevelSelectPic(i).Visible = False
            Else                                            '超難しいの解放フラグが立っている場合
                If TittleForm.uSetting.TrueEndFlag(i) = True Then   'トゥルーエンドフラグが立っている
                    '全てのプレイフラグを非表示
                    NoSelectPic(i).Image = PictureDraw.MonotoneEffect(LevelSelectPic(i).Image, 0)
                    NoSelectPic(i).Visible = True
                    LevelSelectPic(i).Visible = False
                Else
                    '以外は全て表示（超難しいを誰もけーていないので）
                    LevelSelectPic(i).Visible = True
                End If
            End If
        Next

        ' The colors are applied only here, after ReadSetting, because until then the fields hold
        ' only their defaults.
        BackGroundPic.BackColor = Color.FromArgb(BgColor_A, BgColor_R, BgColor_G, BgColor_B)

        '描画コントロールの背景色設定
        MsgWindowFrame.BackColor = Color.FromArgb(FrameBgColor_A, FrameBgColor_R, FrameBgColor_G, FrameBgColor_B)
        MsgWindow.BackColor = Color.FromArgb(MsgWndBgColor_A, MsgWndBgColor_R, MsgWndBgColor_G, MsgWndBgColor_B)
        MsgWindow.ForeColor = Color.FromArgb(MsgWndForeColor_A, MsgWndForeColor_R, MsgWndForeColor_G, MsgWndForeColor_B)

        'BGM再生
        TittleForm.s.BGM_Play(LvSelectBGM, True)

    End Sub

    ''' <summary>
    ''' Handles both the title-bar close and the Close() calls from the click path; LevelChoice
    ''' decides which branch runs.
    ''' </summary>
    Private Sub LevelSelectForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If LevelChoice = -1 Then        'まだ選択していない場合

            ' When GameClearFlag is True, the form closes with no prompt and TittleForm is not
            ' shown again.
            If TittleForm.GameClearFlag = False Then    '初ゲームをクリアしていない場合

                Dim cresult As DialogResult = MessageBox.Show("タイトルに戻りますか？", "ゲーム中断", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                If cresult = DialogResult.OK Then   'OKボタンが選択された場合
                    'タイトルフォームに戻る
                    Sellevex.Resize.FormResize(0)
                    ' TittleForm takes this form's position so that the swap happens in the same
                    ' place on screen.
                    TittleForm.Location = Me.Location
                    TittleForm.Visible = True
                    TittleForm.s.BGM_Play(TittleForm.TittleBGM, True)
                ElseIf cresult = DialogResult.Cancel Then      'キャンセルボタンが選択された場合
                    'フォームを閉じずに待機
                    e.Cancel = True
                End If
            End If
        Else        'ゲームを始める場合

        'BGM停止
        TittleForm.s.BGM_Stop()

        'SE停止
        TittleForm.s.SE_Stop()

        'ボイス停止
        TittleForm.s.Voice_Stop()

        '選択した難易度をメインフォームに渡し
        TittleForm.SelectionLevel = LevelChoice
            ' The chosen index is left in TittleForm.SelectionLevel before MainForm is shown at
            ' this form's position.
            MainForm.Location = Me.Location
            MainForm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Reads GameSetting.dat from the temp folder in Encoding.Default and fills the fields and
    ''' pictures from the key;value lines between &lt;level_select&gt; and &lt;/level_select&gt;.
    ''' Unknown keys are ignored, and a repeated key overwrites the earlier value.
    ''' </summary>
    Private Sub ReadSetting()

        Dim sr As System.IO.StreamReader
        Dim key As String
        Dim InLevelSelect As Boolean = False

        'StreamReaderの作成
        sr = New System.IO.StreamReader( _
            TittleForm.TempFolderPath & "\GameSetting.dat", System.Text.Encoding.Default)

        '読み込みできるかぎり繰り返す
        While sr.EndOfStream = False
            'ファイルを1行ずつ読み込む
            Dim READ_Data As String = sr.ReadLine()


            ' Every line up to and including the <level_select> marker is skipped; after the
            ' marker, only blank lines are skipped.
            If InLevelSelect = False Then
                If READ_Data = "<level_select>" Then
                    InLevelSelect = True
                End If
                Continue While
            Else
                If READ_Data = "" Then

                    Continue While
                End If
            End If

            '文字列からセミコロンを検索
            Dim semicolonIndex As Integer = READ_Data.IndexOf(";")

        ' Example: "bgcolor_r;128" splits at the first semicolon into key "bgcolor_r" and value
        ' "128". For "easy_msg;a;b" the value is "a;b", so a value may itself contain semicolons.
        If semicolonIndex > -1 Then
            'セミコロンが含まれている場合
            '項目名と値に分ける
            Dim value As String = _
                READ_Data.Substring(semicolonIndex + 1)
            key = READ_Data.Remove(semicolonIndex)

            ' Keys must match exactly; a key with a trailing space matches no case and is dropped.
            Select Case key
                Case "bg_img"
                    '背景画像の設定
                    PictureDraw.LoadPicture(BackGroundPic, value)
                Case "bgcolor_a"
                    ' CType to Byte throws for text that is not a number or for a value outside 0
                    ' to 255, such as "256", and the exception leaves ReadSetting.
                    BgColor_A = CType(value, Byte)
                Case "bgcolor_r"
                    BgColor_R = CType(value, Byte)
                Case "bgcolor_g"
                    BgColor_G = CType(value, Byte)
                Case "bgcolor_b"
                    BgColor_B = CType(value, Byte)
                Case "e_btn_img"
                    '初級ボタン設定
                    PictureDraw.LoadPicture(LevelSelectPic(0), value)
                Case "n_btn_img"
                    '中級ボタン設定
                    PictureDraw.LoadPicture(LevelSelectPic(1), value)
                Case "h_btn_img"
                    '上級ボタン設定
                    PictureDraw.LoadPicture(LevelSelectPic(2), value)
                Case "easy_img"
                    PictureDraw.LoadPicture(IntroductionPic(0), value)
                Case "normal_img"
                    PictureDraw.LoadPicture(IntroductionPic(1), value)
                Case "hard_img"
                    PictureDraw.LoadPicture(IntroductionPic(2), value)
                Case "msg_frame_img"
                    PictureDraw.LoadPicture(MsgWindowFrame, value)
                Case "e_btn_top"
                    '初級ボタンの上詰めし
                    Btn_Top(0) = CType(value, Integer)
                Case "e_btn_left"
                    '初級ボタンの左詰め
                    Btn_Left(0) = CType(value, Integer)
                Case "n_btn_top"
                    '中級ボタンの上詰め
                    Btn_Top(1) = CType(value, Integer)
                Case "n_btn_left"
                    '中級ボタンの左詰め
                    Btn_Left(1) = CType(value, Integer)
                Case "h_btn_top"
                    '上級ボタンの上詰め
                    Btn_Top(2) = CType(value, Integer)
                Case "h_btn_left"
                    '上級ボタンの左詰め
                    Btn_Left(2) = CType(value, Integer)
                Case "btn_width"
                    '各ボタンの横幅設定
                    Btn_Width = CType(value, Integer)
                Case "btn_height"
                    '各ボタンの高さ設定
                    Btn_Height = CType(value, Integer)
                Case "info_pic_top"
                    '各難易度イントロダクション画像の上詰め
                    InfoPic_Top = CType(value, Integer)
                Case "info_pic_left"
                    '各難易度イントロダクション画像の左詰め
                    InfoPic_Left = CType(value, Integer)
                Case "info_pic_width"
                    '各難易度イントロダクション画像の横幅
                    InfoPic_Width = CInt(value)
                Case "info_pic_height"
                    '各難易度イントロダクション画像の高さ
                    InfoPic_Height = CInt(value)
                Case "msgwnd_top"
                    'メッセージウィンドウの上詰め
                    MsgWnd_Top = CType(value, Integer)
                Case "msgwnd_left"
                    'メッセージウィンドウの左詰め
                    MsgWnd_Left = CType(value, Integer)
                Case "msgwnd_width"
                    'メッセージウィンドウの横幅
                    MsgWnd_Width = CInt(value)
                Case "msgwnd_height"
                    'メッセージウィンドウの高さ
                    MsgWnd_Height = CInt(value)
                Case "frame_bgcolor_a"
                    FrameBgColor_A = CType(value, Byte)
                Case "frame_bgcolor_r"
                    FrameBgColor_R = CType(value, Byte)
                Case "frame_bgcolor_g"
                    FrameBgColor_G = CType(value, Byte)
                Case "frame_bgcolor_b"
                    FrameBgColor_B = CType(value, Byte)
                Case "msgwnd_bgcolor_a"
                    MsgWndBgColor_A = CType(value, Byte)
                Case "msgwnd_bgcolor_r"
                    MsgWndBgColor_R = CType(value, Byte)
                Case "msgwnd_bgcolor_g"
                    MsgWndBgColor_G = CType(value, Byte)
                Case "msgwnd_bgcolor_b"
                    MsgWndBgColor_B = CType(value, Byte)

                Case "msgwnd_fcolor_a"
                    MsgWndForeColor_A = CType(value, Byte)
                Case "msgwnd_fcolor_r"
                    MsgWndForeColor_R = CType(value, Byte)
                Case "msgwnd_fcolor_g"
                    MsgWndForeColor_G = CType(value, Byte)
                Case "msgwnd_fcolor_b"
                    MsgWndForeColor_B = CType(value, Byte)

                Case "font_style"
                    FontStyle = CShort(value)

                Case "easy_msg"
                    ' The message text is stored exactly as written; line breaks are converted
                    ' only when it is displayed in LevelSelectPic_MouseUp.
                    IntroMsg(0) = value
                Case "normal_msg"
                    IntroMsg(1) = value
                Case "hard_msg"
                    IntroMsg(2) = value

                Case "easy_voice"
                    IntroVoice(0) = value
                Case "normal_voice"
                    IntroVoice(1) = value
                Case "hard_voice"
                    IntroVoice(2) = value
                Case "info_pic_enabled"
                    ' Uses VB's string-to-Boolean conversion, so "True" and "False" are accepted.
                    InfoPic_Enabled = CType(value, Boolean)
                Case "msgwnd_enabled"
                    MsgWnd_Enabled = CType(value, Boolean)
                    '-----------------------コントロール設定-------------------------------------

                Case "lv_select_bgm"
                    LvSelectBGM = value
                Case "lv_select_se"
                    LvSelectSE = value
                    '-----------------------音楽設定-------------------------------------

            End Select
        Else            '<level_select>・・・</level_select>同士のイントロダクション終了行が来た場合、処理を終了する
            ' A line without a semicolon is ignored unless it is the closing marker, which ends
            ' the read before any later part of the file.
            If READ_Data = "</level_select>" Then
                Exit While
            End If
        End If

        End While

        sr.Close()
    End Sub

    ''' <summary>
    ''' Only a left-button release counts as a choice.
    ''' </summary>
    Private Sub LevelSelectPic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If e.Button = Windows.Forms.MouseButtons.Left Then

            TittleForm.s.SE_Play(LvSelectSE)      '音声再生

            ' Tag must hold 0, 1 or 2. Once LevelChoice leaves -1, the hover, leave and
            ' right-click handlers stop reacting, and FormClosing takes the start-game branch.
            LevelChoice = CType(CType(sender, PictureBox).Tag, Short)          '選択番号を取得

            ' A disabled button receives no more mouse events, so this handler cannot run again
            ' for the chosen button.
            LevelSelectPic(LevelChoice).Enabled = False

            If MsgWnd_Enabled = True Then

                '解説ボイス再生
                MsgWindow.Visible = True
                ' Runs only when msgwnd_enabled was True; otherwise neither the intro text nor the
                ' voice is started.
                MsgWindow.Text = MsgString.LineFeedConversion(IntroMsg(LevelChoice))
                TittleForm.s.Voice_Play(IntroVoice(LevelChoice))          '音声再生

                MsgWindowFrame.Visible = True

            End If

            ' While TittleForm.s.VoicePlaying is True, WaitTimer takes over the closing. Otherwise
            ' DoEvents lets pending repaints run, and then the UI thread blocks for 2000 ms before
            ' Close.
            If TittleForm.s.VoicePlaying = True Then
                WaitTimer.Enabled = True
            Else
                My.Application.DoEvents()
                Threading.Thread.Sleep(2000)
                Close()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Checks on each tick until VoicePlaying turns False, then disables itself before Close so the
    ''' close happens only once.
    ''' </summary>
    Private Sub WaitTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles WaitTimer.Tick

        If TittleForm.s.VoicePlaying = False Then
            WaitTimer.Enabled = False
            Close()
        End If

    End Sub

    ''' <summary>
    ''' MouseHover fires once the pointer rests on NoSelectPic0, and the handler then swaps in the
    ''' real button. The LevelChoice check leaves the display as it is once a level has been picked.
    ''' </summary>
    Private Sub NoSelectPic0_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoSelectPic0.MouseHover

        If LevelChoice = -1 Then    '選択後処理をしていない場合

            LevelSelectPic0.Visible = True      '難易度選択ボタンを表示する
            NoSelectPic0.Visible = False
            If InfoPic_Enabled = True Then
                IntroductionPic0.Visible = True
            End If
            
        End If

    End Sub

    ''' <summary>
    ''' Reverses the swap made on hover, so the button only stays showing while the pointer is over
    ''' it.
    ''' </summary>
    Private Sub LevelSelectPic0_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LevelSelectPic0.MouseLeave

        If LevelChoice = -1 Then    '選択後処理をしていない場合

            LevelSelectPic0.Visible = False      '難易度選択ボタンを非表示にする
            NoSelectPic0.Visible = True
            If InfoPic_Enabled = True Then
                IntroductionPic0.Visible = False
            End If
        
        End If

    End Sub

    ''' <summary>
    ''' The same swap as for level 0, applied to level 1.
    ''' </summary>
    Private Sub NoSelectPic1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoSelectPic1.MouseHover

        If LevelChoice = -1 Then
            LevelSelectPic1.Visible = True
            NoSelectPic1.Visible = False
            If InfoPic_Enabled = True Then
                IntroductionPic1.Visible = True
            End If
           
        End If
    End Sub

    ''' <summary>
    ''' Reverses the level 1 swap while no level has been chosen.
    ''' </summary>
    Private Sub LevelSelectPic1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LevelSelectPic1.MouseLeave

        If LevelChoice = -1 Then
            LevelSelectPic1.Visible = False
            NoSelectPic1.Visible = True
            If InfoPic_Enabled = True Then
                IntroductionPic1.Visible = False
            End If
            
        End If
    End Sub

    ''' <summary>
    ''' The same swap as for level 0, applied to level 2.
    ''' </summary>
    Private Sub NoSelectPic2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoSelectPic2.MouseHover

        If LevelChoice = -1 Then
            LevelSelectPic2.Visible = True
            NoSelectPic2.Visible = False
            If InfoPic_Enabled = True Then
                IntroductionPic2.Visible = True
            End If
           
        End If
    End Sub

    ''' <summary>
    ''' Reverses the level 2 swap while no level has been chosen.
    ''' </summary>
    Private Sub LevelSelectPic2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LevelSelectPic2.MouseLeave

        If LevelChoice = -1 Then
            LevelSelectPic2.Visible = False
            NoSelectPic2.Visible = True
            If InfoPic_Enabled = True Then
                IntroductionPic2.Visible = False
            End If
        
        End If
    End Sub

    ''' <summary>
    ''' A right click on the background opens OptionForm as a modal dialog, but only before a level
    ''' is chosen; this form waits until the dialog closes.
    ''' </summary>
    Private Sub BackGroundPic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BackGroundPic.MouseUp

        If LevelChoice = -1 Then    '選択後処理をしていない場合

            If e.Button = Windows.Forms.MouseButtons.Right Then
                'オプション（設定）フォームを開く
                Dim o As New OptionForm(TittleForm.s, TittleForm.uSetting, 1)
                o.ShowDialog()
            End If

        End If
    End Sub
End Class
