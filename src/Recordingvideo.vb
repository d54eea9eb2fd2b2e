' Runs a screen-recording session with ScreenRecorderLib. StartRecording works as a toggle: it
' stops a running session, or it shows FrArea, minimizes the main window, switches the buttons and
' timer, and calls StartRecordingVideo. StartRecordingVideo builds the options for capture area,
' audio, encoder, mouse and an optional watermark overlay from shared settings, then writes an mp4
' into BasicVideo. PauseRecording and EndRecording act on the same module-level ScreenRecorder and
' return at once while it is still Nothing. EndRecording puts the cursor back, closes both overlay
' forms and can open the output folder.
Imports System.Environment
Imports System.IO
Imports ScreenRecorderLib

Module Recordingvideo
    ''' <summary>
    ''' These fields live for the whole run, so the OutputOptions instance is reused and overwritten
    ''' at each start.
    ''' </summary>
    Dim ScreenRecorder_SourceRect As ScreenRecorderLib.ScreenRect
    Dim ScreenRecorder_OutputOptions As New ScreenRecorderLib.OutputOptions
    Dim ScreenRecorder_option As New ScreenRecorderLib.RecorderOptions
    Dim ScreenRecorder As ScreenRecorderLib.Recorder
    Dim NewImage As System.Drawing.Image
    Dim imagefilepath As String
    Dim ImageSize_ As Size
    Public Sub StartRecording()
        Recordparameters()
        ' A second call while recording stops the current session instead of starting another one.
        If IsRecording = True Then
            EndRecording()
        Else
            FrArea.Show()
            IsRecording = True
            FrArea.Refresh()

            Frmain.WindowState = FormWindowState.Minimized


            ' EndRecording makes these same three calls again when the session stops.
            BtnStopRecording.StartRecording()
            TimerRec.StartRecording()
            Frmain.BasicRoundButton1.StartRecording()


            ' Timer1 runs only when click recording is on; EndRecording stops it in every case.
            If Mouseclickrecord = True Then
                Frmain.Timer1.Start()
            Else
                Frmain.Timer1.Stop()
            End If

            Recordparameters()

            StartRecordingVideo()
        End If


    End Sub
    Sub StartRecordingVideo()
        If Not Directory.Exists(BasicVideo) Then
            Directory.CreateDirectory(BasicVideo)

        End If
        Try

            ' A black key keeps the drawing overlay see-through during capture, and the close
            ' button is hidden.
            FrmDrawRectangle.Ref(Color.Black)
            FrmDrawRectangle.BasicButton1.Visible = False


            Dim _outputFile As String

nextName:
            ' The name comes from the time-of-day ticks with every '0' digit removed, so 345600120
            ' gives Record_345612.mp4; GoTo builds a new name while the file exists, and ticks
            ' move on between tries.
            _outputFile = Path.Combine(BasicVideo, "Record_" + TimeOfDay.Ticks.ToString().Replace("0", "") & ".mp4")
            If IO.File.Exists(_outputFile) Then
                GoTo nextName
            End If
            ScreenRecorder = Recorder.CreateRecorder()
            ScreenRecorder_option = New ScreenRecorderLib.RecorderOptions

            ' The system arrow cursor (OCR_NORMAL) is replaced only for an existing .cur
            ' file with CustomCursor on; oldCursor is saved first so EndRecording can restore it.
            If File.Exists(CursorPath) Then
                If CustomCursor = True Then
                    If Path.GetExtension(CursorPath).ToLower = ".cur" Then
                        oldCursor = CopyIcon(Cursors.Default.CopyHandle)
                        SetSystemCursor(CopyIcon(LoadCursorFromFile(CursorPath)), OCR_NORMAL)
                    End If
                End If
            End If

            ' The output frame is the full primary screen while the source is only areaRect, so
            ' Fill stretches the area to that size: an 800×600 area on a 1920×1080 screen is
            ' scaled non-uniformly.
            Dim screen As ScreenSize = New ScreenSize(My.Computer.Screen.Bounds.Width, My.Computer.Screen.Bounds.Height)
            ScreenRecorder_SourceRect = New ScreenRect(areaRect.X, areaRect.Y, areaRect.Width, areaRect.Height)

            ScreenRecorder_OutputOptions.OutputFrameSize = screen

            ScreenRecorder_OutputOptions.SourceRect = ScreenRecorder_SourceRect
            ScreenRecorder_OutputOptions.IsVideoCaptureEnabled = True

            ScreenRecorder_OutputOptions.RecorderMode = RecorderMode.Video
            ScreenRecorder_OutputOptions.Stretch = StretchMode.Fill


            Dim audio_options As AudioOptions = New AudioOptions()

            audio_options.InputVolume = InputVolume
            audio_options.IsAudioEnabled = True
            audio_options.IsInputDeviceEnabled = MicrophoneRecord
            audio_options.IsOutputDeviceEnabled = AudioRecord
            audio_options.OutputVolume = OutputVolume
            audio_options.Bitrate = Bitrate
            audio_options.Channels = Channels

            Dim inputDevice As AudioDevice = (Recorder.GetSystemAudioDevices(AudioDeviceSource.InputDevices).FirstOrDefault())
            ' FirstOrDefault returns Nothing when no device exists, and ?. then passes Nothing as
            ' the device name.
            Dim outputDevice As AudioDevice = (Recorder.GetSystemAudioDevices(AudioDeviceSource.OutputDevices).FirstOrDefault())
            audio_options.AudioOutputDevice = outputDevice?.DeviceName

            Dim videoEncoderOptions As VideoEncoderOptions = New VideoEncoderOptions
            ' These encoder values are fixed whatever the area size: 4 Mbps at up to 60 fps,
            ' because a fixed frame rate is off.
            videoEncoderOptions.Bitrate = 4000000
            videoEncoderOptions.Framerate = 60
            videoEncoderOptions.IsFixedFramerate = False
            videoEncoderOptions.Quality = 100
            videoEncoderOptions.IsFragmentedMp4Enabled = False
            videoEncoderOptions.IsHardwareEncodingEnabled = True
            videoEncoderOptions.IsLowLatencyEnabled = False
            videoEncoderOptions.IsMp4FastStartEnabled = True
            videoEncoderOptions.IsThrottlingDisabled = False

            Dim h264_encoder = New H264VideoEncoder()
            h264_encoder.BitrateMode = H264BitrateControlMode.CBR
            h264_encoder.EncoderProfile = H264Profile.Main
            Dim mouse_options = New ScreenRecorderLib.MouseOptions

            mouse_options.IsMouseClicksDetected = HighlightCursor

            mouse_options.MouseLeftClickDetectionColor = MouseLeftClickColor
            mouse_options.MouseRightClickDetectionColor = MouseRightClickColor
            ' A click is marked with a 30-pixel circle for 100 ms, and Hook mode catches clicks
            ' through a mouse hook.
            mouse_options.MouseClickDetectionRadius = 30
            mouse_options.MouseClickDetectionDuration = 100
            mouse_options.IsMousePointerEnabled = ShowCursor
            mouse_options.MouseClickDetectionMode = MouseDetectionMode.Hook
            ' Resetting the path keeps an earlier session's watermark from reappearing; while it
            ' is Nothing, File.Exists returns False and the overlay is not attached.
            imagefilepath = Nothing
            If SetWatermark Then

                imagefilepath = Basicimagefolder & "\" & DateTime.UtcNow.Ticks & ".png"
                ' The image watermark wins over the text one, and in this branch WaterText holds
                ' the path to the image file.
                If Setwaterimage Then
                    If File.Exists(WaterText) Then
                        ' The Using block disposes the loaded image after ChangeOpacity has made
                        ' NewImage, which frees the source file.
                        Using Source As System.Drawing.Image = System.Drawing.Image.FromFile(WaterText)
                            NewImage = ChangeOpacity(Source, WaterMarkOpacity)
                        End Using
                        If File.Exists(imagefilepath) Then
                            File.Delete(imagefilepath)
                        End If
                        NewImage.Save(imagefilepath, System.Drawing.Imaging.ImageFormat.Png)

                    End If
                ElseIf SetWaterText Then
                    ' Any nonzero length converts to True, so empty text makes no watermark.
                    If WaterText.Length Then
                        ImageSize_ = Setimagesize(WaterText)
                        NewImage = ConvertTextToImage(WaterText, "times new roman", Color.Transparent, waterTextColor, ImageSize_.Width, ImageSize_.Height)
                        NewImage = ChangeOpacity(NewImage, WaterMarkOpacity)
                        NewImage.Save(imagefilepath, System.Drawing.Imaging.ImageFormat.Png)



                    End If

                End If
            End If

            ' Create the image overlay. This will place the static image watermark in the center of the output.
            Dim overlayOptions = New ScreenRecorderLib.OverLayOptions()
            overlayOptions.Overlays = New List(Of ScreenRecorderLib.RecordingOverlayBase)
            ' The overlay sits at the centre at its own pixel size; Getimagesize gives 0×0 for a
            ' missing file, but then the overlay is never attached.
            overlayOptions.Overlays.Add(New ScreenRecorderLib.ImageOverlay() With {.AnchorPoint = ScreenRecorderLib.Anchor.Center, .SourcePath = imagefilepath, .Offset = New ScreenSize(0, 0), .Size = Getimagesize(imagefilepath), .Stretch = ScreenRecorderLib.StretchMode.None})

            ' Audio options are attached only when speaker or microphone capture is on; otherwise
            ' the recorder keeps its defaults.
            If AudioRecord Or MicrophoneRecord Then

                ScreenRecorder_option.AudioOptions = audio_options
            End If


            If File.Exists(imagefilepath) Then
                ScreenRecorder_option.OverlayOptions = overlayOptions
            End If
            ScreenRecorder_option.MouseOptions = mouse_options

            ScreenRecorder_option.OutputOptions = ScreenRecorder_OutputOptions



            ScreenRecorder_option.VideoEncoderOptions = videoEncoderOptions
            ScreenRecorder.SetOptions(ScreenRecorder_option)

            ScreenRecorder.Record(_outputFile)
        Catch ex As Exception
            ' The recording never started: the buttons, timer and windows go back, and the user is told why.
            EndRecording()
            MsgBox(ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' The file is loaded only to read its dimensions and is disposed at once; a missing file gives
    ''' 0×0.
    ''' </summary>
    Public Function Getimagesize(ByVal img_ As String) As ScreenSize
        If File.Exists(img_) Then
            Using Img_Load As Image = System.Drawing.Bitmap.FromFile(img_)
                Return New ScreenSize(Img_Load.Width, Img_Load.Height)
            End Using
        Else
            Return New ScreenSize(0, 0)
        End If

    End Function

    Public Sub PauseRecording()

        ' The recorder stays Nothing until the first StartRecordingVideo, so pausing before any
        ' recording does nothing.
        If IsNothing(ScreenRecorder) Then
            Return

        ElseIf ScreenRecorder.Status = RecorderStatus.Recording Then
            ScreenRecorder.Pause()
            BtnStopRecording.StartRecording()
            TimerRec.PauseStartRecording()
        Else
            ScreenRecorder.Resume()
            BtnStopRecording.StartRecording()
            TimerRec.StartRecording()
            Return
        End If

    End Sub
    Public Sub EndRecording()
        If IsNothing(ScreenRecorder) Then
            Return
        Else
            ScreenRecorder.Stop()
            IsRecording = False

            Frmain.BasicRoundButton1.StartRecording()
            BtnStopRecording.StartRecording()
            TimerRec.StartRecording()
            ' The arrow cursor is set back from the handle that StartRecordingVideo stored in
            ' oldCursor.
            SetSystemCursor(CopyIcon(oldCursor), OCR_NORMAL)

            FrArea.Close()
            FrmDrawRectangle.Close()

            Frmain.WindowState = FormWindowState.Normal
            ' The click counter goes back to zero for the next session.
            IdClick = 0
            Frmain.Timer1.Stop()
            ' Both overlays are sent behind other windows before the folder opens, and the path is
            ' wrapped in quotes so spaces in it stay intact.
            If OpenFolderAfterRecording = True Then
                If Directory.Exists(BasicVideo) Then
                    Frmain.WindowState = FormWindowState.Minimized
                    FrmDrawRectangle.SendToBack()
                    FrArea.SendToBack()
                    Process.Start("xdg-open", """" & BasicVideo & """")
                End If


            End If
        End If
    End Sub

End Module
