Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as its application framework does, on a copy of the shipped data folder and
''' with the user files in a folder of the test's own, and drives its windows.
''' </summary>
Friend Module Game
    Friend Function Forms() As Global.Sellevex.My.MyProject.MyForms
        Return Global.Sellevex.My.MyProject.Forms
    End Function

    ''' <summary>
    ''' Opens a new title screen. Each "key;value" in Settings replaces that line of the copied
    ''' GameSetting.dat; Us and Sd are saved first as the user-settings and save-data files.
    ''' </summary>
    Friend Function Start(Optional ByVal Settings As String() = Nothing, Optional ByVal Us As UserSetting = Nothing, _
                          Optional ByVal Sd As SaveData = Nothing, Optional ByVal Folder As String = Nothing) As TittleForm
        Forms.TittleForm.s.BGM_Stop()
        Forms.TittleForm = Nothing
        Forms.LevelSelectForm = Nothing
        Forms.MainForm = Nothing

        If Folder Is Nothing Then
            Folder = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
            Dim data As String = IO.Path.Combine(Folder, "Data")
            IO.Directory.CreateDirectory(data)
            For Each f As String In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data"))
                IO.File.Copy(f, IO.Path.Combine(data, IO.Path.GetFileName(f)))
            Next
            Dim lines As New List(Of String)(IO.File.ReadAllLines(IO.Path.Combine(data, "GameSetting.dat")))
            For Each kv As String In If(Settings, New String() {})
                Dim key As String = kv.Substring(0, kv.IndexOf(";") + 1)
                lines.RemoveAll(Function(l) l.StartsWith(key))
                lines.Insert(1, kv)
            Next
            IO.File.WriteAllLines(IO.Path.Combine(data, "GameSetting.dat"), lines.ToArray())
        End If

        Dim t As TittleForm = Forms.TittleForm
        t.DataFolderPath = IO.Path.Combine(Folder, "Data")
        t.UserSettingPath = IO.Path.Combine(Folder, "UserSetting.xml")
        t.SaveDataPath = IO.Path.Combine(Folder, "SaveData.xml")
        If Us IsNot Nothing Then XmlSerialize.U_Serialize(t.UserSettingPath, Us)
        If Sd IsNot Nothing Then XmlSerialize.S_Serialize(t.SaveDataPath, Sd)
        t.Show()
        Pump(200)
        Return t
    End Function

    ''' <summary>Presses the title's start button and returns the level select it opened.</summary>
    Friend Function OpenLevelSelect(ByVal t As TittleForm) As LevelSelectForm
        t.StartButton.PerformClick()
        Pump(300)
        Return Forms.LevelSelectForm
    End Function

    Friend Sub Pump(ByVal ms As Integer)
        WaitFor(Function() False, ms)
    End Sub

    Friend Function WaitFor(ByVal Done As Func(Of Boolean), ByVal ms As Integer) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < ms
            Application.DoEvents()
            If Done() Then Return True
            Threading.Thread.Sleep(10)
        End While
        Return Done()
    End Function

    ''' <summary>Calls a control's protected On... method, as the user's mouse would.</summary>
    Friend Sub Raise(ByVal c As Control, ByVal Name As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    Friend Function Click(ByVal Button As MouseButtons) As MouseEventArgs
        Return New MouseEventArgs(Button, 1, 5, 5, 0)
    End Function

    ''' <summary>Runs Act on the next modal window (a message box or dialog) once it is open.</summary>
    Friend Sub OnDialog(ByVal Act As Action(Of Form))
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms
                                    If f.Modal Then
                                        tm.Stop()
                                        Act(f)
                                        Return
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>The WAV file that the sound object's channel (BGM, SE or Voice) plays now.</summary>
    Friend Function Playing(ByVal s As Sound, ByVal Channel As String) As Byte()
        Dim p As Media.SoundPlayer = GetType(Sound).GetField(Channel, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(s)
        Return CType(p.Stream, IO.MemoryStream).ToArray()
    End Function

    Friend Sub PressButton(ByVal f As Form, ByVal Text As String)
        For Each c As Control In f.Controls
            If TypeOf c Is Button AndAlso c.Text = Text Then CType(c, Button).PerformClick()
        Next
    End Sub
End Module

''' <summary>
''' Stops the looping BGM after each test, so that no player thread is left in ALSA when the test
''' host unloads.
''' </summary>
Public MustInherit Class GameTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.TittleForm.s.BGM_Stop()
        Pump(100)
    End Sub
End Class
