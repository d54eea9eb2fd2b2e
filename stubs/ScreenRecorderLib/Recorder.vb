' ScreenRecorderLib stand-in: replaces the native Windows capture library and records the
' screen through Debian's ffmpeg. Frames of the source area are drawn into the output size,
' with the image overlays, the pointer and the click circles, and are piped raw (BGRA) into
' ffmpeg, which encodes them as H.264 into an MP4. Frames are repeated or dropped so that the
' video follows the real clock, with paused time left out. Audio devices are not captured: an
' enabled audio track is silent.

Public Class Recorder
    Private Options As RecorderOptions
    Private _status As RecorderStatus = RecorderStatus.Idle
    Private Worker As Thread
    Private Clock As New Stopwatch
    Private Stopping As Boolean

    Public Shared Function CreateRecorder() As Recorder
        Return New Recorder()
    End Function

    ''' <summary>The machine has no sound devices: the system default of each kind is given.</summary>
    Public Shared Function GetSystemAudioDevices(source As AudioDeviceSource) As List(Of AudioDevice)
        Dim name = If(source = AudioDeviceSource.InputDevices, "Default input device", "Default output device")
        Return New List(Of AudioDevice) From {New AudioDevice With {.DeviceName = name}}
    End Function

    Public Sub SetOptions(options As RecorderOptions)
        Me.Options = options
    End Sub

    Public ReadOnly Property Status As RecorderStatus
        Get
            Return _status
        End Get
    End Property

    ''' <summary>Starts recording into the MP4 at path and returns at once.</summary>
    Public Sub Record(path As String)
        If _status <> RecorderStatus.Idle Then Return
        Stopping = False
        _status = RecorderStatus.Recording
        Clock.Restart()
        Worker = New Thread(Sub() Work(path))
        Worker.IsBackground = True
        Worker.Start()
    End Sub

    Public Sub Pause()
        If _status <> RecorderStatus.Recording Then Return
        Clock.Stop()
        _status = RecorderStatus.Paused
    End Sub

    Public Sub [Resume]()
        If _status <> RecorderStatus.Paused Then Return
        Clock.Start()
        _status = RecorderStatus.Recording
    End Sub

    ''' <summary>Finishes the file and returns when it is complete.</summary>
    Public Sub [Stop]()
        If _status = RecorderStatus.Idle Then Return
        Clock.Stop()
        Stopping = True
        Worker.Join()
        _status = RecorderStatus.Idle
    End Sub

    Private Sub Work(path As String)
        Dim output = Options.OutputOptions
        Dim src = output.SourceRect
        If src Is Nothing Then src = New ScreenRect(0, 0, Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
        Dim size = output.OutputFrameSize
        If size Is Nothing Then size = New ScreenSize(src.Width, src.Height)
        ' H.264 in yuv420p needs even dimensions.
        Dim w = Math.Max(2, size.Width - size.Width Mod 2)
        Dim h = Math.Max(2, size.Height - size.Height Mod 2)
        Dim rate = 30
        If Options.VideoEncoderOptions IsNot Nothing AndAlso Options.VideoEncoderOptions.Framerate > 0 Then rate = Options.VideoEncoderOptions.Framerate

        Dim args = String.Format("-hide_banner -loglevel error -y -f rawvideo -pix_fmt bgra -s {0}x{1} -framerate {2} -i -", w, h, rate)
        Dim audio = Options.AudioOptions
        If audio IsNot Nothing AndAlso audio.IsAudioEnabled AndAlso (audio.IsInputDeviceEnabled Or audio.IsOutputDeviceEnabled) Then
            Dim channels = If(audio.Channels = 1, 1, 2)
            ' Bitrate is in bytes per second. MP3 at a constant bitrate keeps it even for silence.
            args &= String.Format(" -f lavfi -i anullsrc=channel_layout={0}:sample_rate=48000 -map 0:v -map 1:a -c:a libmp3lame -ac {1} -shortest",
                                  If(channels = 1, "mono", "stereo"), channels)
            If audio.Bitrate > 0 Then args &= " -b:a " & (audio.Bitrate * 8).ToString()
        End If
        args &= " -c:v libx264 -preset ultrafast -pix_fmt yuv420p -movflags +faststart"
        If Options.VideoEncoderOptions IsNot Nothing AndAlso Options.VideoEncoderOptions.Bitrate > 0 Then args &= " -b:v " & Options.VideoEncoderOptions.Bitrate.ToString()
        args &= " """ & path & """"

        Dim info As New ProcessStartInfo("ffmpeg", args)
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        Dim ffmpeg = Process.Start(info)
        Dim stdin = ffmpeg.StandardInput.BaseStream

        ' The overlay images are read once.
        Dim overlays As New List(Of KeyValuePair(Of Image, RecordingOverlayBase))
        If Options.OverlayOptions IsNot Nothing AndAlso Options.OverlayOptions.Overlays IsNot Nothing Then
            For Each o In Options.OverlayOptions.Overlays
                Dim io = TryCast(o, ImageOverlay)
                If io IsNot Nothing AndAlso File.Exists(io.SourcePath) Then
                    overlays.Add(New KeyValuePair(Of Image, RecordingOverlayBase)(New Bitmap(io.SourcePath), io))
                End If
            Next
        End If

        Dim capture As New Bitmap(src.Width, src.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim frame As New Bitmap(w, h, Imaging.PixelFormat.Format32bppArgb)
        Dim bytes(w * h * 4 - 1) As Byte
        Dim written As Long = 0
        Try
            Do
                Dim last = Stopping
                If _status = RecorderStatus.Paused AndAlso Not last Then
                    Thread.Sleep(10)
                    Continue Do
                End If
                If written = 0 OrElse Not last Then
                    DrawFrame(capture, frame, src, output.Stretch, overlays)
                    Dim data = frame.LockBits(New Rectangle(0, 0, w, h), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
                    Runtime.InteropServices.Marshal.Copy(data.Scan0, bytes, 0, bytes.Length)
                    frame.UnlockBits(data)
                End If
                ' The frame is repeated until the video is as long as the time recorded.
                Dim target = CLng(Math.Floor(Clock.Elapsed.TotalSeconds * rate)) + 1
                While written < target
                    stdin.Write(bytes, 0, bytes.Length)
                    written += 1
                End While
                If last Then Exit Do
                Dim wait = CInt((written / rate - Clock.Elapsed.TotalSeconds) * 1000)
                If wait > 0 Then Thread.Sleep(wait)
            Loop
        Catch ex As Exception
            ' Capture failed or ffmpeg ended early: the video ends here.
            Console.Error.WriteLine("ScreenRecorderLib: " & ex.Message)
        End Try
        Try
            stdin.Close()
        Catch ex As IOException
        End Try
        ffmpeg.WaitForExit()
        capture.Dispose()
        frame.Dispose()
        For Each o In overlays
            o.Key.Dispose()
        Next
    End Sub

    Private Sub DrawFrame(capture As Bitmap, frame As Bitmap, src As ScreenRect, stretch As StretchMode, overlays As List(Of KeyValuePair(Of Image, RecordingOverlayBase)))
        Using g = Graphics.FromImage(capture)
            g.CopyFromScreen(src.Left, src.Top, 0, 0, capture.Size)
        End Using
        Dim w = frame.Width, h = frame.Height
        ' Where the source area lies in the frame.
        Dim dest As Rectangle
        If stretch = StretchMode.Fill Then
            dest = New Rectangle(0, 0, w, h)
        Else
            dest = New Rectangle((w - src.Width) \ 2, (h - src.Height) \ 2, src.Width, src.Height)
        End If
        Using g = Graphics.FromImage(frame)
            g.Clear(Color.Black)
            g.DrawImage(capture, dest)
            For Each o In overlays
                Dim ow = o.Value.Size.Width, oh = o.Value.Size.Height
                If ow <= 0 OrElse oh <= 0 Then ow = o.Key.Width : oh = o.Key.Height
                Dim x = (w - ow) \ 2, y = (h - oh) \ 2
                If o.Value.Offset IsNot Nothing Then x += o.Value.Offset.Width : y += o.Value.Offset.Height
                g.DrawImage(o.Key, New Rectangle(x, y, ow, oh))
            Next
            Dim mouse = Options.MouseOptions
            If mouse Is Nothing Then Return
            Dim p = Cursor.Position
            Dim px = dest.X + (p.X - src.Left) * dest.Width \ src.Width
            Dim py = dest.Y + (p.Y - src.Top) * dest.Height \ src.Height
            Dim buttons = Control.MouseButtons
            If mouse.IsMouseClicksDetected AndAlso buttons <> MouseButtons.None Then
                Dim colour = If(buttons And MouseButtons.Right, mouse.MouseRightClickDetectionColor, mouse.MouseLeftClickDetectionColor)
                Dim r = mouse.MouseClickDetectionRadius
                Using b As New SolidBrush(ColorTranslator.FromHtml(If(colour, "#FFFF00")))
                    g.FillEllipse(b, px - r, py - r, 2 * r, 2 * r)
                End Using
            End If
            If mouse.IsMousePointerEnabled Then
                ' A plain arrow, its tip at the pointer.
                Dim arrow = {New Point(px, py), New Point(px, py + 17), New Point(px + 4, py + 13), New Point(px + 8, py + 20),
                             New Point(px + 10, py + 19), New Point(px + 6, py + 12), New Point(px + 12, py + 12)}
                g.FillPolygon(Brushes.White, arrow)
                g.DrawPolygon(Pens.Black, arrow)
            End If
        End Using
    End Sub
End Class
