<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BGMLabel = New System.Windows.Forms.Label
        Me.SELabel = New System.Windows.Forms.Label
        Me.VoiceLabel = New System.Windows.Forms.Label
        Me.BGMVolumeBar = New System.Windows.Forms.TrackBar
        Me.SEVolumeBar = New System.Windows.Forms.TrackBar
        Me.VoiceVolumeBar = New System.Windows.Forms.TrackBar
        Me.ScreenModeGroup = New System.Windows.Forms.GroupBox
        Me.WindowRadio = New System.Windows.Forms.RadioButton
        Me.FullScreenRadio = New System.Windows.Forms.RadioButton
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        CType(Me.BGMVolumeBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SEVolumeBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VoiceVolumeBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ScreenModeGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'BGMLabel, SELabel, VoiceLabel
        '
        Me.BGMLabel.Location = New System.Drawing.Point(12, 20)
        Me.BGMLabel.Size = New System.Drawing.Size(80, 20)
        Me.BGMLabel.Text = "BGM音量"
        Me.SELabel.Location = New System.Drawing.Point(12, 70)
        Me.SELabel.Size = New System.Drawing.Size(80, 20)
        Me.SELabel.Text = "効果音音量"
        Me.VoiceLabel.Location = New System.Drawing.Point(12, 120)
        Me.VoiceLabel.Size = New System.Drawing.Size(80, 20)
        Me.VoiceLabel.Text = "ボイス音量"
        '
        'BGMVolumeBar, SEVolumeBar, VoiceVolumeBar: 0 が最大、-10000 が無音（1/100 dB）
        '
        For Each bar As System.Windows.Forms.TrackBar In New System.Windows.Forms.TrackBar() {Me.BGMVolumeBar, Me.SEVolumeBar, Me.VoiceVolumeBar}
            bar.Minimum = -10000
            bar.Maximum = 0
            bar.LargeChange = 1000
            bar.SmallChange = 100
            bar.TickFrequency = 1000
            bar.Size = New System.Drawing.Size(200, 45)
        Next
        Me.BGMVolumeBar.Location = New System.Drawing.Point(100, 12)
        Me.BGMVolumeBar.Name = "BGMVolumeBar"
        Me.SEVolumeBar.Location = New System.Drawing.Point(100, 62)
        Me.SEVolumeBar.Name = "SEVolumeBar"
        Me.VoiceVolumeBar.Location = New System.Drawing.Point(100, 112)
        Me.VoiceVolumeBar.Name = "VoiceVolumeBar"
        '
        'ScreenModeGroup
        '
        Me.ScreenModeGroup.Controls.Add(Me.WindowRadio)
        Me.ScreenModeGroup.Controls.Add(Me.FullScreenRadio)
        Me.ScreenModeGroup.Location = New System.Drawing.Point(12, 165)
        Me.ScreenModeGroup.Size = New System.Drawing.Size(288, 50)
        Me.ScreenModeGroup.Text = "画面モード"
        Me.WindowRadio.Location = New System.Drawing.Point(15, 20)
        Me.WindowRadio.Size = New System.Drawing.Size(110, 20)
        Me.WindowRadio.Name = "WindowRadio"
        Me.WindowRadio.Text = "ウィンドウ"
        Me.FullScreenRadio.Location = New System.Drawing.Point(140, 20)
        Me.FullScreenRadio.Size = New System.Drawing.Size(130, 20)
        Me.FullScreenRadio.Name = "FullScreenRadio"
        Me.FullScreenRadio.Text = "フルスクリーン"
        '
        'OK_Button, Cancel_Button
        '
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(130, 230)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(80, 25)
        Me.OK_Button.Text = "OK"
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(220, 230)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(80, 25)
        Me.Cancel_Button.Text = "キャンセル"
        '
        'OptionForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(314, 267)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.BGMLabel, Me.SELabel, Me.VoiceLabel, Me.BGMVolumeBar, Me.SEVolumeBar, Me.VoiceVolumeBar, Me.ScreenModeGroup, Me.OK_Button, Me.Cancel_Button})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "オプション"
        CType(Me.BGMVolumeBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SEVolumeBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VoiceVolumeBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScreenModeGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BGMLabel As System.Windows.Forms.Label
    Friend WithEvents SELabel As System.Windows.Forms.Label
    Friend WithEvents VoiceLabel As System.Windows.Forms.Label
    Friend WithEvents BGMVolumeBar As System.Windows.Forms.TrackBar
    Friend WithEvents SEVolumeBar As System.Windows.Forms.TrackBar
    Friend WithEvents VoiceVolumeBar As System.Windows.Forms.TrackBar
    Friend WithEvents ScreenModeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents WindowRadio As System.Windows.Forms.RadioButton
    Friend WithEvents FullScreenRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
