<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TittleForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.StartButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'StartButton
        '
        Me.StartButton.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StartButton.Location = New System.Drawing.Point(160, 300)
        Me.StartButton.Name = "StartButton"
        Me.StartButton.Size = New System.Drawing.Size(160, 40)
        Me.StartButton.TabIndex = 0
        Me.StartButton.Text = "スタート"
        Me.StartButton.UseVisualStyleBackColor = True
        '
        'TittleForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(479, 480)
        Me.Controls.Add(Me.StartButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "TittleForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ゲーム"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents StartButton As System.Windows.Forms.Button
End Class
