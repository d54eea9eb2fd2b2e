''' <summary>
''' Tests that reach outside the program: the update server (stubs/UpdateServer, reached through
''' http_proxy) and the desktop's opener (stubs/xdg-open, which logs to XDG_OPEN_LOG). tests/run.sh
''' starts the server and puts stubs/ on PATH.
''' </summary>
Public Class OpenerTests
    Private Shared ReadOnly Property MainForm As Frmain
        Get
            Return Basic_Screen_Recorder.My.Forms.Frmain
        End Get
    End Property

    ' The update file is read from the server, with its values as the stand-in serves them.
    <Fact>
    Public Sub CheckUpdateReadsTheUpdateFile()
        Dim update As List(Of String) = BasicSettings.CheckUpdate()
        Assert.NotNull(update)
        Assert.Equal({"1.1.0.0", "12.5 MB", "2024-05-01",
                      "https://updates.example/Download/BasicScreenRecorder.zip",
                      "Faster start and smaller videos."}, update)
    End Sub

    ' With Open Folder on, ending a recording hands the video folder to the opener.
    <Fact>
    Public Sub EndingARecordingOpensTheVideoFolder()
        Dim folder = Path.Combine(Path.GetTempPath(), "videos-" & Guid.NewGuid().ToString("N"))
        Dim log = folder & ".xdg-open.log"
        Directory.CreateDirectory(folder)
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", log)
        Try
            Ui.StartMain()
            Ui.Run(Sub()
                       MainForm.OpenFolder.Checked = True
                       MainForm.FolderToSave.Text = folder
                       Recordingvideo.StartRecording()
                   End Sub)
            Thread.Sleep(1000)
            Ui.Run(Sub() Recordingvideo.EndRecording())
            Assert.True(Ui.WaitFor(Function() File.Exists(log) AndAlso File.ReadAllText(log).Contains("xdg-open: " & folder)),
                        "the opener was not given " & folder)
        Finally
            Environment.SetEnvironmentVariable("XDG_OPEN_LOG", Nothing)
            Ui.Run(Sub() MainForm.OpenFolder.Checked = False)
            File.Delete(log)
            Try
                Directory.Delete(folder, True)
            Catch ex As IOException
            End Try
        End Try
    End Sub
End Class
