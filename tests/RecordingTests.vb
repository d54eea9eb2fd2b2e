Imports System.Diagnostics
Imports System.Globalization

''' <summary>
''' Recordings made through Recordingvideo as the program makes them, checked with ffprobe and
''' ffmpeg.
''' </summary>
Public Class RecordingTests
    ''' <summary>Sets the tabs as each test needs them, with a new folder to save to.</summary>
    Private Shared Function Prepare(Optional setup As Action(Of Frmain) = Nothing) As String
        Ui.StartMain()
        Dim dir = Path.Combine(Path.GetTempPath(), "rec_" & Guid.NewGuid().ToString("N"))
        Ui.Run(Sub()
                   Dim m = Basic_Screen_Recorder.My.Forms.Frmain
                   m.FolderToSave.Text = dir
                   m.OpenFolder.Checked = False
                   m.CustomCursor.Checked = False
                   m.ShowCursor.Checked = False
                   m.HighlightCursor.Checked = False
                   m.Mouseclick_record.Checked = False
                   m.Speaker_record.Checked = False
                   m.Microphone_record.Checked = False
                   m.SetWatermark.Checked = False
                   If setup IsNot Nothing Then setup(m)
                   ' As after a recording, the area overlay is shown anew on top of the main window.
                   Basic_Screen_Recorder.My.Forms.FrArea.Hide()
               End Sub)
        Return dir
    End Function

    ''' <summary>The longest wait for the UI thread while the last recording ran, in milliseconds.</summary>
    Private Shared Slowest As Long

    ''' <summary>
    ''' Records for the given stretches of milliseconds, each after the first following a click
    ''' on pause, and returns the one video left in the folder.
    ''' </summary>
    Private Shared Function Record(dir As String, ParamArray stretches As Integer()) As String
        Ui.Run(Sub() Recordingvideo.StartRecording())
        Slowest = 0
        For i = 0 To stretches.Length - 1
            If i > 0 Then Ui.Run(Sub() Recordingvideo.PauseRecording())
            Dim stretch = Stopwatch.StartNew()
            While stretch.ElapsedMilliseconds < stretches(i)
                Dim wait = Stopwatch.StartNew()
                Ui.Run(Sub() Return)
                Slowest = Math.Max(Slowest, wait.ElapsedMilliseconds)
                Thread.Sleep(20)
            End While
        Next
        If stretches.Length > 1 Then
            Ui.Run(Sub() Recordingvideo.EndRecording())
        Else
            Ui.Run(Sub() Recordingvideo.StartRecording())
        End If
        Assert.False(Ui.Run(Function() BasicFunction.IsRecording))
        Return Assert.Single(Directory.GetFiles(dir, "Record_*.mp4"))
    End Function

    Private Shared Function Run(exe As String, args As String) As String
        Dim p = Process.Start(New ProcessStartInfo(exe, args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        Dim out = p.StandardOutput.ReadToEnd() & p.StandardError.ReadToEnd()
        p.WaitForExit()
        Return out.Trim()
    End Function

    Private Shared Function Probe(file As String, entries As String) As String
        Return Run("ffprobe", $"-v error -show_entries {entries} -of csv=p=0 ""{file}""")
    End Function

    ''' <summary>A frame near the end of the video, when the main window is out of the way.</summary>
    Private Shared Function Frame(file As String) As Bitmap
        Dim png = file & ".png"
        Run("ffmpeg", $"-v error -y -sseof -0.3 -i ""{file}"" -frames:v 1 ""{png}""")
        Return New Bitmap(png)
    End Function

    ''' <summary>The mean colour of a square of side 2r about the middle of the frame.</summary>
    Private Shared Function MeanMiddle(b As Bitmap, r As Integer) As Double()
        Dim sum(2) As Double
        For x = b.Width \ 2 - r To b.Width \ 2 + r - 1
            For y = b.Height \ 2 - r To b.Height \ 2 + r - 1
                Dim c = b.GetPixel(x, y)
                sum(0) += c.R : sum(1) += c.G : sum(2) += c.B
            Next
        Next
        Return sum.Select(Function(s) s / (4 * r * r)).ToArray()
    End Function

    ''' <summary>A recording started and stopped with the round button's call.</summary>
    <Fact>
    Public Sub RecordingLeavesAPlayableVideoOfTheScreenSize()
        Dim file = Record(Prepare(), 1500)
        ' The timer's ticks leave the UI thread free while recording.
        Assert.InRange(Slowest, 0, 60)
        Dim screen = My.Computer.Screen.Bounds
        Assert.Equal($"h264,{screen.Width},{screen.Height},yuv420p", Probe(file, "stream=codec_name,width,height,pix_fmt -select_streams v"))
        ' Every frame decodes without an error.
        Assert.Equal("", Run("ffmpeg", $"-v error -i ""{file}"" -f null -"))

        ' A recording that cannot start, here for a damaged watermark picture, is ended and the user told.
        Dim damaged = Path.Combine(Path.GetTempPath(), "damaged.png")
        IO.File.WriteAllText(damaged, "not a picture")
        Dim dir = Prepare(Sub(m)
                              m.SetWatermark.Checked = True
                              m.Setwaterimage.Checked = True
                              m.SetWaterText.Checked = False
                              m.WaterText.Text = damaged
                          End Sub)
        Ui.Run(Sub() Basic_Screen_Recorder.My.Forms.Frmain.BeginInvoke(New Action(AddressOf Recordingvideo.StartRecording)))
        Dim message As Form = Nothing
        Assert.True(Ui.WaitFor(Function()
                                   message = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                                   Return message IsNot Nothing
                               End Function), "no message was shown")
        Assert.False(Ui.Run(Function() BasicFunction.IsRecording OrElse Basic_Screen_Recorder.My.Forms.Frmain.BasicRoundButton1.Status <> BasicRoundButton.RecordStatus.None))
        Ui.Run(Sub() message.Close())
        Assert.Empty(Directory.GetFiles(dir, "Record_*.mp4"))
    End Sub

    ''' <summary>The paused stretch is left out of the video.</summary>
    <Fact>
    Public Sub PausedTimeIsLeftOut()
        Dim file = Record(Prepare(), 1500, 2500, 1500)
        Assert.InRange(Double.Parse(Probe(file, "format=duration"), CultureInfo.InvariantCulture), 2.6, 3.7)

        ' Paused while its blink shows blue, the stop button's face turns red on the screen.
        Prepare()
        Ui.Run(Sub() Recordingvideo.StartRecording())
        Dim face = Ui.Run(Function() BasicFunction.BtnStopRecording.PointToScreen(New Point(14, 14)))
        Dim onScreen = Function()
                           Using b As New Bitmap(1, 1), g = Graphics.FromImage(b)
                               g.CopyFromScreen(face, Point.Empty, New Size(1, 1))
                               Return b.GetPixel(0, 0).ToArgb()
                           End Using
                       End Function
        Assert.True(Ui.WaitFor(Function()
                                   If onScreen() <> Color.FromArgb(91, 192, 248).ToArgb() Then Return False
                                   Recordingvideo.PauseRecording()
                                   Return True
                               End Function), "the face never showed blue")
        Thread.Sleep(700)
        Dim paused = Ui.Run(onScreen)
        Ui.Run(Sub() Recordingvideo.EndRecording())
        Assert.Equal(Color.Red.ToArgb(), paused)
    End Sub

    ''' <summary>The text and the image are seen in the middle at the set opacity.</summary>
    <Fact>
    Public Sub WatermarkIsSeenInTheMiddleAtItsOpacity()
        Dim red = Path.Combine(Path.GetTempPath(), "watermark_red.png")
        Using b As New Bitmap(80, 80), g = Graphics.FromImage(b)
            g.Clear(Color.Red)
            b.Save(red, Imaging.ImageFormat.Png)
        End Using
        Dim image = Frame(Record(Prepare(Sub(m)
                                             m.SetWatermark.Checked = True
                                             m.Setwaterimage.Checked = True
                                             m.SetWaterText.Checked = False
                                             m.WaterText.Text = red
                                             m.WatermarkOpacity.Value = 5
                                         End Sub), 1500))
        Assert.Equal(red, BasicFunction.WatermarkPath)
        ' Recorded after it with the watermark off, the plain video has none.
        Dim plain = Frame(Record(Prepare(), 1500))
        ' At opacity 0.5 each colour goes half the way from the screen to pure red.
        Dim before = MeanMiddle(plain, 10), after = MeanMiddle(image, 10)
        Dim expected = {255.0, 0.0, 0.0}
        For i = 0 To 2
            Assert.InRange(after(i), (before(i) + expected(i)) / 2 - 12, (before(i) + expected(i)) / 2 + 12)
        Next
        Dim text = Frame(Record(Prepare(Sub(m)
                                            m.SetWatermark.Checked = True
                                            m.SetWaterText.Checked = True
                                            m.Setwaterimage.Checked = False
                                            m.WaterText.Text = "WWWWWWWW"
                                            m.WaterMark_Color.BackColor = Color.White
                                            m.WatermarkOpacity.Value = 5
                                        End Sub), 1500))
        ' The letters brighten pixels in the middle, at most half the way to white.
        Dim most = 0.0
        For x = text.Width \ 2 - 40 To text.Width \ 2 + 40
            For y = text.Height \ 2 - 10 To text.Height \ 2 + 10
                Dim p = plain.GetPixel(x, y).GetBrightness() * 255, t = text.GetPixel(x, y).GetBrightness() * 255
                If p < 250 Then most = Math.Max(most, (t - p) / (255 - p))
            Next
        Next
        Assert.InRange(most, 0.3, 0.65)
    End Sub

    ''' <summary>The audio track follows the Audio tab, and there is none with both sources off.</summary>
    <Fact>
    Public Sub AudioTrackFollowsTheAudioTab()
        Dim mono = Record(Prepare(Sub(m)
                                      m.Microphone_record.Checked = True
                                      m.Monochannels.Checked = True
                                      m.StereoChannels.Checked = False
                                      m.Combo_Bitrate.SelectedIndex = 0
                                  End Sub), 1000)
        Dim stereo = Record(Prepare(Sub(m)
                                        m.Speaker_record.Checked = True
                                        m.StereoChannels.Checked = True
                                        m.Combo_Bitrate.SelectedIndex = 3
                                        m.Speaker_Volume.value = 100
                                    End Sub), 1000)
        ' Volume 100 gives the speaker twice its own level.
        Assert.Equal(2.0F, BasicFunction.OutputVolume)
        ' Recorded after them with both sources off, the video has no audio track.
        Assert.Equal("", Probe(Record(Prepare(), 800), "stream=channels -select_streams a"))
        For Each c In {(mono, 1, 96), (stereo, 2, 192)}
            Dim a = Probe(c.Item1, "stream=channels,bit_rate -select_streams a").Split(","c)
            Assert.Equal(c.Item2, CInt(a(0)))
            ' Bitrate 12000 bytes a second is 96 kbit/s.
            Assert.Equal(c.Item3, CInt(Math.Round(CDbl(a(1)) / 1000)))
        Next
    End Sub
End Class
