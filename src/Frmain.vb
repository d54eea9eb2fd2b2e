' Handles the main window's controls. It starts recording, picks the capture area shared through
' areaRect and IsFullScreen, chooses the output folder, cursor and watermark files, and copies
' option checkboxes into BasicFunction flags. Load centres the form, runs BasicSettings.Startup
' and selects the custom area item, which calls SelectArea when the index changes and shows the
' FrArea overlay. A timer polls the left mouse button to play single- or double-click sounds.
Imports System.IO

Public Class Frmain

    Private Sub BasicRoundButton1_Click(sender As Object, e As EventArgs) Handles BasicRoundButton1.Click
        Recordingvideo.StartRecording()
    End Sub
    Private Sub Frmain_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        ' Runs on every client size change, including minimize and restore, so both overlays and
        ' this form are pushed back to topmost each time.
        My.Forms.FrArea.TopMost = True
        My.Forms.FrmDrawRectangle.TopMost = True
        Me.TopMost = True
    End Sub
    Private Sub Frmain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Centres the form on the screen, e.g. on a 1920-wide screen an 800-wide form gets X = 960
        ' - 400 = 560.
        Me.Location = New Point(CInt(My.Computer.Screen.Bounds.Width / 2 - Me.Width / 2), CInt(My.Computer.Screen.Bounds.Height / 2 - Me.Height / 2))
        ' Turns off the cross-thread check for every control, so code on other threads can change
        ' controls without raising an exception.
        Control.CheckForIllegalCrossThreadCalls = False
        BasicSettings.Startup()
        ComBoArea.SelectedIndex = 1
    End Sub
    Private Sub BtnStartDraw_Click(sender As Object, e As EventArgs) Handles BtnStartDraw.Click
        Me.SendToBack()
        My.Forms.FrmDrawRectangle.Show()
        My.Forms.FrArea.Show()
        My.Forms.FrmDrawRectangle.BasicButton1.Visible = True
        My.Forms.FrmDrawRectangle.Ref(Color.FromArgb(64, 0, 0))
        ' The form is minimized only after both overlays are shown, which leaves them visible on
        ' screen.
        Me.WindowState = FormWindowState.Minimized

    End Sub
    Private Sub BasicControl2_Click(sender As Object, e As EventArgs) Handles BasicControl2.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub BasicControl1_Click(sender As Object, e As EventArgs) Handles BasicControl1.Click
        BasicSettings.SaveConfig()
        End
    End Sub
    Private Sub BtnSelectDir_Click(sender As Object, e As EventArgs) Handles BtnSelectDir.Click
        Dim FileChooser As New FolderBrowserDialog
        If FileChooser.ShowDialog = Windows.Forms.DialogResult.OK Then
            FolderToSave.Text = FileChooser.SelectedPath
        End If
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' A negative GetAsyncKeyState result means the high bit is set, so the button is down at
        ' this moment.
        If BasicFunction.GetAsyncKeyState(BasicFunction.VK_LBUTTON) < 0 Then

            BasicFunction.IdClick += 1
            Threading.Thread.Sleep(160)
            ' If the button is still down after 160 ms, IdClick reaches 2 and the double-click
            ' sound plays; if it was released, IdClick stays 1 and the single-click sound plays.
            ' Both sleeps block the UI thread.
            If BasicFunction.GetAsyncKeyState(BasicFunction.VK_LBUTTON) < 0 Then
                BasicFunction.IdClick += 1
            End If
            If BasicFunction.IdClick = 1 Then
                My.Computer.Audio.Play(BasicFunction.ClickSound, AudioPlayMode.Background)
                Threading.Thread.Sleep(100)
                BasicFunction.IdClick = 0
            ElseIf BasicFunction.IdClick = 2 Then
                My.Computer.Audio.Play(BasicFunction.DoubleClickSound, AudioPlayMode.Background)
                Threading.Thread.Sleep(100)
                BasicFunction.IdClick = 0
            End If
        End If
    End Sub
    Private Sub ComBoArea_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComBoArea.SelectedIndexChanged
        SelectArea()
    End Sub
    ''' <summary>
    ''' LastArea starts at -1, so the first SelectArea call does not overwrite CustomArea.
    ''' </summary>
    Private CustomArea As Rectangle, LastArea As Integer = -1
    ''' <summary>
    ''' Sets the capture area for the chosen item, then shows the overlay, whose paint shows the size.
    ''' </summary>
    Private Sub SelectArea()
        ' When leaving the custom item, its current areaRect is stored so that choosing custom
        ' again restores it.
        If LastArea = 1 Then CustomArea = areaRect
        LastArea = ComBoArea.SelectedIndex
        Select Case ComBoArea.SelectedIndex
            Case 0
                IsFullScreen = True
                areaRect = My.Computer.Screen.Bounds
            Case 1
                IsFullScreen = False
                ' The default is a 640x480 box centred on screen, e.g. on 1920x1080 it sits at
                ' (640, 300).
                If CustomArea.IsEmpty Then CustomArea = New Rectangle(My.Computer.Screen.Bounds.Width \ 2 - 320, My.Computer.Screen.Bounds.Height \ 2 - 240, 640, 480)
                areaRect = CustomArea
            Case 2
                IsFullScreen = False
                Dim active As Rectangle = GetActiveRectangle()
                ' If no active rectangle is returned, areaRect keeps its previous value.
                If Not active.IsEmpty Then areaRect = active
        End Select
        My.Forms.FrArea.Show()
        My.Forms.FrArea.Refresh()
    End Sub
    Private Sub BtnSelectCursor_Click(sender As Object, e As EventArgs) Handles BtnSelectCursor.Click
        Dim FileC As New OpenFileDialog With {.Filter = "Cursor |*.cur"}
        If FileC.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtCursorPath.Text = FileC.FileName
        End If
    End Sub
    Private Function CheckSize(Image_ As System.Drawing.Image) As Boolean
        ' Allows at most 400 pixels per side: 400x400 passes, but 401x10 fails.
        If Image_.Width > 400 OrElse Image_.Height > 400 Then Return False
        Return True
    End Function
    Private Sub BtnSelectWatermark_Click(sender As Object, e As EventArgs) Handles BtnSelectWatermark.Click
        Dim FileC As New OpenFileDialog With {.Filter = "images |*.bmp;*.jpg;*.gif;*.png;*.jpeg"}
        If FileC.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Using disposes the image, so the file is not left locked, and only its path is kept.
            Using Picture As System.Drawing.Image = System.Drawing.Image.FromFile(FileC.FileName)
                If CheckSize(Picture) = False Then
                    MsgBox("Select another image size", MsgBoxStyle.Information, "Info")
                Else
                    WaterText.Text = FileC.FileName
                End If
            End Using
        End If
    End Sub
    Private Sub ShowTimer_CheckedChanged(sender As Object) Handles ShowTimer.CheckedChanged
        If ShowTimer.Checked Then
            BasicFunction.ShowTimer_ = True
        Else
            BasicFunction.ShowTimer_ = False
        End If

    End Sub
    Private Sub ActiveHotkeys_CheckedChanged(sender As Object) Handles ActiveHotkeys.CheckedChanged
        If ActiveHotkeys.Checked Then
            BasicFunction.ActiveHotkeys_ = True
        Else
            BasicFunction.ActiveHotkeys_ = False
        End If

    End Sub
    Private Sub BasicTabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles BasicTabControl1.SelectedIndexChanged
        ' Switching back to the first tab saves the config.
        If BasicTabControl1.SelectedIndex = 0 Then
            BasicSettings.SaveConfig()
        End If
    End Sub
    Private Sub Mouseclick_record_CheckedChanged(sender As Object) Handles Mouseclick_record.CheckedChanged
        ' Checking mouse-click recording forces speaker recording on, but unchecking it does not
        ' turn speaker recording off.
        If Speaker_record.Checked = False AndAlso Mouseclick_record.Checked Then
            Speaker_record.Checked = True
        End If
    End Sub
    Private Sub Setwaterimage_CheckedChanged(sender As Object) Handles Setwaterimage.CheckedChanged
        If Not SetWaterText.Checked Then
            ' Image mode: the box holds a read-only file path, and any text that is not an
            ' existing file is cleared.
            If Not IO.File.Exists(WaterText.Text) Then WaterText.Text = ""
            WaterText.MaxLength = 5000
            WaterText.ReadOnly = True
            BtnSelectWatermark.Enabled = True
        End If
    End Sub
    Private Sub SetWaterText_CheckedChanged(sender As Object) Handles SetWaterText.CheckedChanged
        If Not Setwaterimage.Checked Then
            ' Text mode: the box takes at most 25 characters, and longer content such as an image
            ' path is cleared first.
            If WaterText.Text.Length > 25 Then WaterText.Text = ""
            WaterText.MaxLength = 25
            WaterText.ReadOnly = False
            BtnSelectWatermark.Enabled = False

        End If
    End Sub
    Private Sub BtnAbout_Click(sender As Object, e As EventArgs) Handles BtnAbout.Click
        My.Forms.frAbout.Show()
    End Sub
End Class
