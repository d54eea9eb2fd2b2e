''' <summary>
''' Tests that go through the Windows functions the program calls (stubs/win32 on X11): settings
''' files, the active window, hotkeys and mouse buttons on the X display, the system cursor.
''' </summary>
Public Class NativeTests
    Private Shared ReadOnly Property Main As Basic_Screen_Recorder.Frmain
        Get
            Return Basic_Screen_Recorder.My.Forms.Frmain
        End Get
    End Property

    ''' <summary>Runs a program (xdotool, ...) on the test display and returns what it printed.</summary>
    Private Shared Function Sh(file As String, args As String) As String
        Using p = Process.Start(New ProcessStartInfo(file, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim out = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return out
        End Using
    End Function

    ''' <summary>Holds the keys or button down on the X display until the condition holds (read
    ''' off the UI thread, which sleeps while it handles them), then lets go.</summary>
    Private Shared Function HoldUntil(down As String, up As String, condition As Func(Of Boolean)) As Boolean
        Sh("xdotool", down)
        Dim held = False, until = DateTime.Now.AddSeconds(10)
        While Not held AndAlso DateTime.Now < until
            held = condition()
            Thread.Sleep(5)
        End While
        Sh("xdotool", up)
        Return held
    End Function

    Private Shared Sub Setup(Optional setter As Action(Of Basic_Screen_Recorder.Frmain) = Nothing)
        Ui.StartMain()
        Ui.Run(Sub()
                   Dim dir = Path.Combine(Path.GetTempPath(), "NativeTestsVideos")
                   Directory.CreateDirectory(dir)
                   Main.FolderToSave.Text = dir
                   Main.CustomCursor.Checked = False
                   Main.Mouseclick_record.Checked = False
                   Main.ActiveHotkeys.Checked = False
                   setter?.Invoke(Main)
               End Sub)
    End Sub

    Private Shared Sub EndAnyRecording()
        Ui.Run(Sub()
                   If BasicFunction.IsRecording Then Recordingvideo.EndRecording()
                   Main.ActiveHotkeys.Checked = False
                   Main.CustomCursor.Checked = False
                   Main.Mouseclick_record.Checked = False
               End Sub)
    End Sub

    ''' <summary>What SaveConfig writes to the settings file, LoadConfig puts back.</summary>
    <Fact>
    Public Sub SavedSettingsComeBackAtLoad()
        Setup()
        Dim before = File.ReadAllBytes(BasicSettings.ConfigPath)
        Try
            Ui.Run(Sub()
                       Dim folder = Main.FolderToSave.Text
                       Dim timer = Main.ShowTimer.Checked, open = Main.OpenFolder.Checked
                       Main.ShowTimer.Checked = Not timer
                       Main.OpenFolder.Checked = Not open
                       Main.WaterText.Text = "Saved mark"
                       Main.Combo_Bitrate.SelectedIndex = 2
                       BasicSettings.SaveConfig()
                       Main.ShowTimer.Checked = timer
                       Main.OpenFolder.Checked = open
                       Main.WaterText.Text = ""
                       Main.Combo_Bitrate.SelectedIndex = 0
                       Main.FolderToSave.Text = ""
                       BasicSettings.LoadConfig()
                       Assert.Equal(Not timer, Main.ShowTimer.Checked)
                       Assert.Equal(Not open, Main.OpenFolder.Checked)
                       Assert.Equal("Saved mark", Main.WaterText.Text)
                       Assert.Equal(2, Main.Combo_Bitrate.SelectedIndex)
                       Assert.Equal(folder, Main.FolderToSave.Text)
                   End Sub)
            Dim text = File.ReadAllText(BasicSettings.ConfigPath)
            Assert.Contains("WaterText=Saved mark", text)
            Assert.Contains("Combo_Bitrate=2", text)
        Finally
            File.WriteAllBytes(BasicSettings.ConfigPath, before)
            Ui.Run(Sub() BasicSettings.LoadConfig())
        End Try
    End Sub

    ''' <summary>"Active window" takes the area of the focused X window, trimmed as the
    ''' program does (7 px left and right, 8 at the bottom).</summary>
    <Fact>
    Public Sub ActiveWindowAreaIsTheFocusedWindow()
        Setup(Sub(m) m.ComBoArea.SelectedIndex = 1)
        Using xm = Process.Start("xmessage", "-geometry 520x420+150+120 -title NativeTestsActive active")
            Try
                Dim id = Sh("xdotool", "search --sync --onlyvisible --name NativeTestsActive").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)(0)
                Sh("xdotool", "windowfocus --sync " & id)
                Dim geo = Sh("xdotool", "getwindowgeometry --shell " & id).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).
                    Select(Function(l) l.Split("="c)).Where(Function(kv) kv.Length = 2).ToDictionary(Function(kv) kv(0), Function(kv) CInt(kv(1)))
                Dim area = Ui.Run(Function()
                                      Main.ComBoArea.SelectedIndex = 2
                                      Return BasicFunction.areaRect
                                  End Function)
                ' The X border (a pixel or two) counts in the window's rectangle, as on Windows.
                Assert.InRange(area.X - (geo("X") + 7), 0, 2)
                Assert.InRange(area.Y - geo("Y"), 0, 2)
                Assert.InRange(area.Width - (geo("WIDTH") - 14), 0, 2)
                Assert.InRange(area.Height - (geo("HEIGHT") - 8), 0, 2)
            Finally
                xm.Kill()
                Ui.Run(Sub() Main.ComBoArea.SelectedIndex = 1)
            End Try
        End Using
    End Sub

    ''' <summary>With Active Hotkeys on, Ctrl+S pressed on the display starts a recording
    ''' and Ctrl+E ends it.</summary>
    <Fact>
    Public Sub HotkeysStartAndEndARecording()
        Setup(Sub(m) m.ActiveHotkeys.Checked = True)
        Try
            Assert.True(HoldUntil("keydown ctrl+s", "keyup ctrl+s", Function() BasicFunction.IsRecording))
            Thread.Sleep(1000)
            Assert.True(Ui.Run(Function() BasicFunction.IsRecording))
            Assert.True(HoldUntil("keydown ctrl+e", "keyup ctrl+e", Function() Not BasicFunction.IsRecording))
            Thread.Sleep(500)
            Assert.False(Ui.Run(Function() BasicFunction.IsRecording))
        Finally
            EndAnyRecording()
        End Try
    End Sub

    ''' <summary>While recording with click sounds on, a left click counts one and a press
    ''' still down after 160 ms counts two (the double-click sound); the count goes back to 0 only
    ''' after its sound is played.</summary>
    <Fact>
    Public Sub MouseClicksWhileRecordingPlayTheirSounds()
        Setup(Sub(m) m.Mouseclick_record.Checked = True)
        Try
            Ui.Run(Sub() Recordingvideo.StartRecording())
            Assert.True(Ui.Run(Function() Main.Timer1.Enabled))
            Sh("xdotool", "mousemove 3 3")
            ' Let go as soon as the press is counted: one click, and its sound.
            Assert.True(HoldUntil("mousedown 1", "mouseup 1", Function() BasicFunction.IdClick = 1))
            Dim most = 1, until = DateTime.Now.AddSeconds(1)
            While DateTime.Now < until
                most = Math.Max(most, BasicFunction.IdClick)
                Thread.Sleep(5)
            End While
            Assert.Equal(1, most)
            Assert.True(Ui.WaitFor(Function() BasicFunction.IdClick = 0))
            ' Still down when checked again: two, the double-click sound.
            Assert.True(HoldUntil("mousedown 1", "mouseup 1", Function() BasicFunction.IdClick = 2))
            Assert.True(Ui.WaitFor(Function() BasicFunction.IdClick = 0))
        Finally
            EndAnyRecording()
        End Try
    End Sub

    ''' <summary>A custom .cur cursor is the system arrow while recording and the old one
    ''' after (the stand-in logs each change of the arrow to SYSTEM_CURSOR_LOG).</summary>
    <Fact>
    Public Sub CustomCursorIsTheArrowWhileRecording()
        Dim log = Path.Combine(Path.GetTempPath(), "NativeTestsCursor.log")
        Dim cur = Path.Combine(Path.GetTempPath(), "NativeTests.cur")
        File.Delete(log)
        Environment.SetEnvironmentVariable("SYSTEM_CURSOR_LOG", log)
        ' A 1 x 1 monochrome cursor: header (reserved 0, type 2, one image), its entry, then the
        ' bitmap header, two palette colours and the XOR and AND rows.
        Using w As New BinaryWriter(File.Create(cur))
            w.Write(0S) : w.Write(2S) : w.Write(1S)
            w.Write(New Byte() {1, 1, 0, 0}) : w.Write(0S) : w.Write(0S) : w.Write(56) : w.Write(22)
            w.Write(40) : w.Write(1) : w.Write(2) : w.Write(1S) : w.Write(1S)
            w.Write(New Byte(23) {}) : w.Write(0) : w.Write(&HFFFFFF) : w.Write(0) : w.Write(&H80000000)
        End Using
        Dim lastLine = Function() File.ReadAllLines(log).Last()
        Setup(Sub(m)
                  m.CustomCursor.Checked = True
                  m.TxtCursorPath.Text = cur
              End Sub)
        Try
            Ui.Run(Sub() Recordingvideo.StartRecording())
            Assert.Equal("system arrow cursor: " & cur, lastLine())
            Ui.Run(Sub() Recordingvideo.EndRecording())
            Assert.Equal("system arrow cursor: default", lastLine())
        Finally
            EndAnyRecording()
        End Try
    End Sub
End Class
