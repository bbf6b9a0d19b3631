''' <summary>
''' Sizes a form for TittleForm.uSetting.ScreenMode (0: a window of the designed client size,
''' 1: full screen) and lays out the level select from its Public fields, scaled by the form's
''' client size against the designed one.
''' </summary>
Public Class Resize
    'タイトル画面と難易度選択画面の設計時のクライアントサイズ
    Private Shared ReadOnly BaseSize As New Size(479, 480)

    ''' <param name="FormNumber">0: TittleForm, 1: LevelSelectForm</param>
    Public Shared Sub FormResize(ByVal FormNumber As Integer)
        Dim f As Form
        If FormNumber = 0 Then
            f = TittleForm
        Else
            f = LevelSelectForm
        End If

        If TittleForm.uSetting.ScreenMode = 1 Then      'フルスクリーン
            f.FormBorderStyle = FormBorderStyle.None
            'Mono はウィンドウマネージャに最大サイズを渡すので、画面の大きさを許す
            f.MaximumSize = Screen.PrimaryScreen.Bounds.Size
            f.Bounds = Screen.PrimaryScreen.Bounds
        Else                                            'ウィンドウ
            f.FormBorderStyle = FormBorderStyle.FixedSingle
            f.ClientSize = BaseSize
        End If

        If FormNumber = 1 Then
            '難易度選択画面のコントロール配置
            Dim l As LevelSelectForm = LevelSelectForm
            Dim sx As Double = l.ClientSize.Width / BaseSize.Width
            Dim sy As Double = l.ClientSize.Height / BaseSize.Height
            For i As Integer = 0 To 2
                l.LevelSelectPic(i).Bounds = ScaleRect(l.Btn_Left(i), l.Btn_Top(i), l.Btn_Width, l.Btn_Height, sx, sy)
                l.NoSelectPic(i).Bounds = l.LevelSelectPic(i).Bounds
                l.IntroductionPic(i).Bounds = ScaleRect(l.InfoPic_Left, l.InfoPic_Top, l.InfoPic_Width, l.InfoPic_Height, sx, sy)
            Next
            l.MsgWindowFrame.Bounds = ScaleRect(l.MsgWnd_Left, l.MsgWnd_Top, l.MsgWnd_Width, l.MsgWnd_Height, sx, sy)
            'メッセージは枠の内側
            l.MsgWindow.Bounds = ScaleRect(l.MsgWnd_Left + 15, l.MsgWnd_Top + 12, l.MsgWnd_Width - 30, l.MsgWnd_Height - 24, sx, sy)
            l.MsgWindow.Font = New Font(l.MsgWindow.Font, CType(l.FontStyle, FontStyle))
        End If
    End Sub

    Private Shared Function ScaleRect(ByVal Left As Integer, ByVal Top As Integer, ByVal Width As Integer, ByVal Height As Integer, ByVal sx As Double, ByVal sy As Double) As Rectangle
        Return New Rectangle(CInt(Left * sx), CInt(Top * sy), CInt(Width * sx), CInt(Height * sy))
    End Function
End Class
