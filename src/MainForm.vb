''' <summary>
''' Stand-in for the game screen, which is not part of this code: it shows the level that the
''' level select handed it. Closing it ends the program.
''' </summary>
Public Class MainForm
    Inherits Form

    Public Sub New()
        '難易度選択画面と同じ位置に開く
        StartPosition = FormStartPosition.Manual
        ClientSize = New Size(479, 480)
    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = TittleForm.Text
        Icon = TittleForm.Icon
        Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, _
            .Text = "難易度 " & TittleForm.SelectionLevel})
    End Sub

    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        Application.Exit()
    End Sub
End Class
