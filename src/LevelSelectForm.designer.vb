<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LevelSelectForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.LevelSelectPic0 = New System.Windows.Forms.PictureBox
        Me.LevelSelectPic1 = New System.Windows.Forms.PictureBox
        Me.LevelSelectPic2 = New System.Windows.Forms.PictureBox
        Me.IntroductionPic0 = New System.Windows.Forms.PictureBox
        Me.NoSelectPic0 = New System.Windows.Forms.PictureBox
        Me.NoSelectPic1 = New System.Windows.Forms.PictureBox
        Me.NoSelectPic2 = New System.Windows.Forms.PictureBox
        Me.MsgWindow = New System.Windows.Forms.Label
        Me.MsgWindowFrame = New System.Windows.Forms.PictureBox
        Me.IntroductionPic1 = New System.Windows.Forms.PictureBox
        Me.IntroductionPic2 = New System.Windows.Forms.PictureBox
        Me.BackGroundPic = New System.Windows.Forms.PictureBox
        Me.WaitTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ResourceCheckTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.LevelSelectPic0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LevelSelectPic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LevelSelectPic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IntroductionPic0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoSelectPic0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoSelectPic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoSelectPic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MsgWindowFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IntroductionPic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IntroductionPic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BackGroundPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LevelSelectPic0
        '
        Me.LevelSelectPic0.BackColor = System.Drawing.Color.Transparent
        Me.LevelSelectPic0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LevelSelectPic0.Location = New System.Drawing.Point(35, 72)
        Me.LevelSelectPic0.Name = "LevelSelectPic0"
        Me.LevelSelectPic0.Size = New System.Drawing.Size(160, 80)
        Me.LevelSelectPic0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LevelSelectPic0.TabIndex = 0
        Me.LevelSelectPic0.TabStop = False
        Me.LevelSelectPic0.Tag = "0"
        Me.LevelSelectPic0.Visible = False
        '
        'LevelSelectPic1
        '
        Me.LevelSelectPic1.BackColor = System.Drawing.Color.Transparent
        Me.LevelSelectPic1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LevelSelectPic1.Location = New System.Drawing.Point(35, 206)
        Me.LevelSelectPic1.Name = "LevelSelectPic1"
        Me.LevelSelectPic1.Size = New System.Drawing.Size(160, 80)
        Me.LevelSelectPic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LevelSelectPic1.TabIndex = 1
        Me.LevelSelectPic1.TabStop = False
        Me.LevelSelectPic1.Tag = "1"
        Me.LevelSelectPic1.Visible = False
        '
        'LevelSelectPic2
        '
        Me.LevelSelectPic2.BackColor = System.Drawing.Color.Transparent
        Me.LevelSelectPic2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LevelSelectPic2.Location = New System.Drawing.Point(35, 339)
        Me.LevelSelectPic2.Name = "LevelSelectPic2"
        Me.LevelSelectPic2.Size = New System.Drawing.Size(160, 80)
        Me.LevelSelectPic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LevelSelectPic2.TabIndex = 2
        Me.LevelSelectPic2.TabStop = False
        Me.LevelSelectPic2.Tag = "2"
        Me.LevelSelectPic2.Visible = False
        '
        'IntroductionPic0
        '
        Me.IntroductionPic0.BackColor = System.Drawing.Color.Transparent
        Me.IntroductionPic0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.IntroductionPic0.Location = New System.Drawing.Point(221, 45)
        Me.IntroductionPic0.Name = "IntroductionPic0"
        Me.IntroductionPic0.Size = New System.Drawing.Size(230, 317)
        Me.IntroductionPic0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IntroductionPic0.TabIndex = 3
        Me.IntroductionPic0.TabStop = False
        Me.IntroductionPic0.Visible = False
        '
        'NoSelectPic0
        '
        Me.NoSelectPic0.BackColor = System.Drawing.Color.Transparent
        Me.NoSelectPic0.Location = New System.Drawing.Point(35, 72)
        Me.NoSelectPic0.Name = "NoSelectPic0"
        Me.NoSelectPic0.Size = New System.Drawing.Size(160, 80)
        Me.NoSelectPic0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.NoSelectPic0.TabIndex = 4
        Me.NoSelectPic0.TabStop = False
        Me.NoSelectPic0.Visible = False
        '
        'NoSelectPic1
        '
        Me.NoSelectPic1.BackColor = System.Drawing.Color.Transparent
        Me.NoSelectPic1.Location = New System.Drawing.Point(35, 206)
        Me.NoSelectPic1.Name = "NoSelectPic1"
        Me.NoSelectPic1.Size = New System.Drawing.Size(160, 80)
        Me.NoSelectPic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.NoSelectPic1.TabIndex = 5
        Me.NoSelectPic1.TabStop = False
        Me.NoSelectPic1.Visible = False
        '
        'NoSelectPic2
        '
        Me.NoSelectPic2.BackColor = System.Drawing.Color.Transparent
        Me.NoSelectPic2.Location = New System.Drawing.Point(35, 339)
        Me.NoSelectPic2.Name = "NoSelectPic2"
        Me.NoSelectPic2.Size = New System.Drawing.Size(160, 80)
        Me.NoSelectPic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.NoSelectPic2.TabIndex = 6
        Me.NoSelectPic2.TabStop = False
        Me.NoSelectPic2.Visible = False
        '
        'MsgWindow
        '
        Me.MsgWindow.BackColor = System.Drawing.Color.Transparent
        Me.MsgWindow.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MsgWindow.Location = New System.Drawing.Point(236, 381)
        Me.MsgWindow.Name = "MsgWindow"
        Me.MsgWindow.Size = New System.Drawing.Size(201, 76)
        Me.MsgWindow.TabIndex = 0
        Me.MsgWindow.Visible = False
        '
        'MsgWindowFrame
        '
        Me.MsgWindowFrame.BackColor = System.Drawing.Color.Transparent
        Me.MsgWindowFrame.Location = New System.Drawing.Point(221, 368)
        Me.MsgWindowFrame.Name = "MsgWindowFrame"
        Me.MsgWindowFrame.Size = New System.Drawing.Size(230, 100)
        Me.MsgWindowFrame.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MsgWindowFrame.TabIndex = 8
        Me.MsgWindowFrame.TabStop = False
        Me.MsgWindowFrame.Visible = False
        '
        'IntroductionPic1
        '
        Me.IntroductionPic1.BackColor = System.Drawing.Color.Transparent
        Me.IntroductionPic1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.IntroductionPic1.Location = New System.Drawing.Point(221, 45)
        Me.IntroductionPic1.Name = "IntroductionPic1"
        Me.IntroductionPic1.Size = New System.Drawing.Size(230, 317)
        Me.IntroductionPic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IntroductionPic1.TabIndex = 9
        Me.IntroductionPic1.TabStop = False
        Me.IntroductionPic1.Visible = False
        '
        'IntroductionPic2
        '
        Me.IntroductionPic2.BackColor = System.Drawing.Color.Transparent
        Me.IntroductionPic2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.IntroductionPic2.Location = New System.Drawing.Point(221, 45)
        Me.IntroductionPic2.Name = "IntroductionPic2"
        Me.IntroductionPic2.Size = New System.Drawing.Size(230, 317)
        Me.IntroductionPic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IntroductionPic2.TabIndex = 10
        Me.IntroductionPic2.TabStop = False
        Me.IntroductionPic2.Visible = False
        '
        'BackGroundPic
        '
        Me.BackGroundPic.BackColor = System.Drawing.Color.Transparent
        Me.BackGroundPic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackGroundPic.Location = New System.Drawing.Point(0, 0)
        Me.BackGroundPic.Name = "BackGroundPic"
        Me.BackGroundPic.Size = New System.Drawing.Size(479, 480)
        Me.BackGroundPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BackGroundPic.TabIndex = 11
        Me.BackGroundPic.TabStop = False
        '
        'WaitTimer
        '
        Me.WaitTimer.Interval = 1000
        '
        'LevelSelectForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(479, 480)
        Me.Controls.Add(Me.MsgWindow)
        Me.Controls.Add(Me.MsgWindowFrame)
        Me.Controls.Add(Me.IntroductionPic2)
        Me.Controls.Add(Me.IntroductionPic1)
        Me.Controls.Add(Me.IntroductionPic0)
        Me.Controls.Add(Me.NoSelectPic2)
        Me.Controls.Add(Me.LevelSelectPic2)
        Me.Controls.Add(Me.NoSelectPic1)
        Me.Controls.Add(Me.LevelSelectPic1)
        Me.Controls.Add(Me.NoSelectPic0)
        Me.Controls.Add(Me.LevelSelectPic0)
        Me.Controls.Add(Me.BackGroundPic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "LevelSelectForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.LevelSelectPic0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LevelSelectPic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LevelSelectPic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IntroductionPic0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoSelectPic0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoSelectPic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoSelectPic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MsgWindowFrame, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IntroductionPic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IntroductionPic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BackGroundPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LevelSelectPic0 As System.Windows.Forms.PictureBox
    Friend WithEvents LevelSelectPic1 As System.Windows.Forms.PictureBox
    Friend WithEvents LevelSelectPic2 As System.Windows.Forms.PictureBox
    Friend WithEvents IntroductionPic0 As System.Windows.Forms.PictureBox
    Friend WithEvents NoSelectPic0 As System.Windows.Forms.PictureBox
    Friend WithEvents NoSelectPic1 As System.Windows.Forms.PictureBox
    Friend WithEvents NoSelectPic2 As System.Windows.Forms.PictureBox
    Friend WithEvents MsgWindow As System.Windows.Forms.Label
    Friend WithEvents MsgWindowFrame As System.Windows.Forms.PictureBox
    Friend WithEvents IntroductionPic1 As System.Windows.Forms.PictureBox
    Friend WithEvents IntroductionPic2 As System.Windows.Forms.PictureBox
    Friend WithEvents BackGroundPic As System.Windows.Forms.PictureBox
    Friend WithEvents WaitTimer As System.Windows.Forms.Timer
    Friend WithEvents ResourceCheckTimer As System.Windows.Forms.Timer
End Class
