''' <summary>
''' Tests that rest on the themed controls, driven with real pointer and key input from xdotool on
''' the test display: the window frame, the area overlay, the drawing sheet and the About window,
''' and the controls' own rules (radio groups, switches, text boxes, the track bar).
''' </summary>
Public Class ThemeTests
    Private Shared ReadOnly Property Main As Basic_Screen_Recorder.Frmain
        Get
            Return Basic_Screen_Recorder.My.Forms.Frmain
        End Get
    End Property

    Private Shared Sub Xdo(args As String)
        Using p = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
        Thread.Sleep(100)
    End Sub

    ''' <summary>The screen point of a point of a control, read on the UI thread.</summary>
    Private Shared Function At(c As Func(Of Control), Optional x As Integer = -1, Optional y As Integer = -1) As Point
        Return Ui.Run(Function()
                          Dim ctl = c()
                          Return ctl.PointToScreen(New Point(If(x < 0, ctl.Width \ 2, x), If(y < 0, ctl.Height \ 2, y)))
                      End Function)
    End Function

    Private Shared Sub Click(p As Point)
        Xdo($"mousemove {p.X} {p.Y} click 1")
    End Sub

    ''' <summary>Presses at a point, moves by (dx, dy) in five steps, and lets go.</summary>
    Private Shared Sub Drag(p As Point, dx As Integer, dy As Integer)
        Xdo($"mousemove {p.X} {p.Y} mousedown 1")
        For i = 1 To 5
            Xdo($"mousemove {Math.Max(0, p.X + dx * i \ 5)} {Math.Max(0, p.Y + dy * i \ 5)}")
        Next
        Xdo("mouseup 1")
    End Sub

    ''' <summary>Shows the main window in front with the given tab.</summary>
    Private Shared Sub Setup(Optional tab As Integer = -1)
        Ui.StartMain()
        Ui.Run(Sub()
                   Main.WindowState = FormWindowState.Normal
                   If tab >= 0 Then Main.BasicTabControl1.SelectedIndex = tab
                   Main.BringToFront()
               End Sub)
        ' Mono reads a just shown form's Location as (0, 0) until the X server reports its place.
        Ui.WaitFor(Function() Main.Location = Main.PointToScreen(Point.Empty))
        Thread.Sleep(300)
    End Sub

    ''' <summary>A drag on the title bar moves the main window, kept on the screen; a click
    ''' reaches the minimise button (whose handler minimises; bare Xvfb has no window manager to
    ''' grant that, so WindowState reads back Normal here).</summary>
    <Fact>
    Public Sub TitleBarDragMovesMainWindowAndMinimiseButtonTakesClicks()
        Setup()
        Dim start = Ui.Run(Function() Main.Location)
        Drag(At(Function() Main.BasicTheme1, 100, 15), 40, 30)
        Thread.Sleep(500)
        Assert.True(Ui.WaitFor(Function() Main.Location = start + New Size(40, 30)), "moved by the drag")
        Drag(At(Function() Main.BasicTheme1, 100, 15), -2000, -40)
        Assert.True(Ui.WaitFor(Function() Main.Left = 0 AndAlso Main.Top = start.Y - 10), "stopped at the screen's left edge")
        Ui.Run(Sub() Main.Location = start)
        ' A drag on the frame below the title bar moves nothing.
        Drag(At(Function() Main.BasicTheme1, 100, Ui.Run(Function() Main.BasicTheme1.Height - 2)), 40, 30)
        Assert.Equal(start, Ui.Run(Function() Main.Location))
        Dim clicks = 0
        Dim counter As EventHandler = Sub() clicks += 1
        Ui.Run(Sub() AddHandler Main.BasicControl2.Click, counter)
        Click(At(Function() Main.BasicControl2))
        Assert.True(Ui.WaitFor(Function() clicks = 1), "minimise button clicked")
        Ui.Run(Sub() RemoveHandler Main.BasicControl2.Click, counter)
        Ui.Run(Sub() Main.WindowState = FormWindowState.Normal)
    End Sub

    ''' <summary>A drag on a handle of the overlay resizes the custom area, and not in full
    ''' screen.</summary>
    <Fact>
    Public Sub HandleDragResizesCustomAreaButNotFullScreen()
        Setup(0)
        Ui.Run(Sub() Main.ComBoArea.SelectedIndex = 0)
        Dim full = Ui.Run(Function() BasicFunction.areaRect)
        Drag(New Point(full.Right - 4, full.Top + full.Height \ 2), -60, 0)
        Assert.Equal(full, Ui.Run(Function() BasicFunction.areaRect))
        ' Choosing Custom Screen shows the overlay again.
        Ui.Run(Sub() Main.ComBoArea.SelectedIndex = 1)
        Dim area = Ui.Run(Function() BasicFunction.areaRect)
        ' Handle 7, the right side's, lies just outside the area's right edge at mid-height.
        Dim handle As New Point(area.Right + 4, area.Top + area.Height \ 2 + 7)
        Drag(handle, 60, 0)
        ' The handle's point, 16 px right of the edge, follows the pointer; the left edge stays.
        Assert.True(Ui.WaitFor(Function() BasicFunction.areaRect.Right + 16 = handle.X + 60), "right handle widened the area")
        Assert.Equal(area.Left, Ui.Run(Function() BasicFunction.areaRect.Left))
    End Sub

    ''' <summary>A drag on the drawing sheet adds a shape of the chosen type; Save hides its
    ''' button and brings back the main window.</summary>
    <Fact>
    Public Sub DragOnDrawingSheetAddsChosenShapeAndSaveReturns()
        Setup(4)
        Ui.Run(Sub()
                   Main.ComBoArea.SelectedIndex = 1
                   Main.Radio_Circle.Checked = True
               End Sub)
        Click(At(Function() Main.BtnStartDraw))
        Assert.True(Ui.WaitFor(Function() Basic_Screen_Recorder.My.Forms.FrmDrawRectangle.Visible), "sheet shown")
        Ui.Run(Sub() Basic_Screen_Recorder.My.Forms.FrmDrawRectangle.BringToFront())
        Thread.Sleep(300)
        Drag(At(Function() Basic_Screen_Recorder.My.Forms.FrmDrawRectangle, 50, 60), 120, 80)
        Assert.True(Ui.WaitFor(Function() Basic_Screen_Recorder.My.Forms.FrmDrawRectangle.Controls.OfType(Of BasicRectangle).
                                   Any(Function(r) r.Draw_Type = BasicRectangle.DrawType.Ellipse AndAlso r.Size = New Size(120, 80))), "ellipse added")
        Click(At(Function() Basic_Screen_Recorder.My.Forms.FrmDrawRectangle.BasicButton1))
        Assert.True(Ui.WaitFor(Function() Not Basic_Screen_Recorder.My.Forms.FrmDrawRectangle.BasicButton1.Visible AndAlso
                                   Main.Visible AndAlso Main.WindowState = FormWindowState.Normal), "saved and back")
        Ui.Run(Sub()
                   With Basic_Screen_Recorder.My.Forms.FrmDrawRectangle
                       ' Disposed rather than removed: a removed shape may still get a paint, which
                       ' needs its parent.
                       For Each r In .Controls.OfType(Of BasicRectangle).ToList()
                           r.Dispose()
                       Next
                       .Hide()
                   End With
                   Main.Radio_Rectangle.Checked = True
               End Sub)
    End Sub

    ''' <summary>About opens the About window, a drag on its
    ''' corner sizes it, and OK closes it.</summary>
    <Fact>
    Public Sub AboutOpensSizesAndOkCloses()
        Setup(5)
        Click(At(Function() Main.BtnAbout))
        Assert.True(Ui.WaitFor(Function() Basic_Screen_Recorder.My.Forms.frAbout.Visible), "About shown")
        Dim about = Ui.Run(Function() Basic_Screen_Recorder.My.Forms.frAbout)
        Dim size = Ui.Run(Function() about.Size)
        Drag(At(Function() about.BasicTheme1, Ui.Run(Function() about.BasicTheme1.Width - 2), Ui.Run(Function() about.BasicTheme1.Height - 2)), 40, 30)
        Assert.True(Ui.WaitFor(Function() about.Size = size + New Size(40, 30)), "sized by its corner")
        Click(At(Function() about.BtnOk))
        Assert.True(Ui.WaitFor(Function() Not about.Visible), "closed")
    End Sub

    ''' <summary>Checking a radio button unchecks the others of its parent only, before any handler
    ''' runs, so the watermark handlers switch the text box between text and image modes.</summary>
    <Fact>
    Public Sub RadioButtonUnchecksItsGroupBeforeHandlersRun()
        Setup(2)
        Ui.Run(Sub()
                   Main.Radio_Circle.Checked = True
                   Assert.False(Main.Radio_Rectangle.Checked OrElse Main.Radio_Arrow.Checked)
                   Assert.True(Main.Radio_Solide.Checked)
                   Main.Radio_Rectangle.Checked = True
                   Main.SetWaterText.Checked = True
               End Sub)
        Click(At(Function() Main.Setwaterimage, 6))
        Assert.True(Ui.WaitFor(Function() Main.Setwaterimage.Checked AndAlso Not Main.SetWaterText.Checked AndAlso
                                   Main.WaterText.ReadOnly AndAlso Main.BtnSelectWatermark.Enabled), "image mode")
        Click(At(Function() Main.SetWaterText, 6))
        Assert.True(Ui.WaitFor(Function() Main.SetWaterText.Checked AndAlso Not Main.Setwaterimage.Checked AndAlso
                                   Not Main.WaterText.ReadOnly AndAlso Main.WaterText.MaxLength = 25), "text mode")
    End Sub

    ''' <summary>A switch raises CheckedChanged on a change by code and on a click.</summary>
    <Fact>
    Public Sub SwitchRaisesCheckedChangedByCodeAndByClick()
        Setup(5)
        Ui.Run(Sub()
                   Main.ShowTimer.Checked = False
                   Assert.False(BasicFunction.ShowTimer_)
                   Main.ShowTimer.Checked = True
                   Assert.True(BasicFunction.ShowTimer_)
               End Sub)
        Click(At(Function() Main.ActiveHotkeys))
        Assert.True(Ui.WaitFor(Function() Main.ActiveHotkeys.Checked = BasicFunction.ActiveHotkeys_ AndAlso BasicFunction.ActiveHotkeys_), "on by a click")
        Click(At(Function() Main.ActiveHotkeys))
        Assert.True(Ui.WaitFor(Function() Not Main.ActiveHotkeys.Checked AndAlso Not BasicFunction.ActiveHotkeys_), "off by a click")
    End Sub

    ''' <summary>A themed text box takes typing up to its MaxLength, and none while ReadOnly.</summary>
    <Fact>
    Public Sub TextBoxTypingStopsAtMaxLengthAndNotWhileReadOnly()
        Setup(2)
        Ui.Run(Sub()
                   Main.SetWaterText.Checked = True
                   Main.WaterText.ReadOnly = False
                   Main.WaterText.MaxLength = 25
                   Main.WaterText.Text = ""
               End Sub)
        Click(At(Function() Main.WaterText))
        Xdo("type --delay 20 abcdefghijklmnopqrstuvwxyz0123")
        Assert.True(Ui.WaitFor(Function() Main.WaterText.Text = "abcdefghijklmnopqrstuvwxy"), "cut at 25")
        Ui.Run(Sub()
                   Main.WaterText.Text = "fixed"
                   Main.WaterText.ReadOnly = True
               End Sub)
        Click(At(Function() Main.WaterText))
        Xdo("type --delay 20 more")
        Thread.Sleep(300)
        Assert.Equal("fixed", Ui.Run(Function() Main.WaterText.Text))
        Ui.Run(Sub()
                   Main.WaterText.ReadOnly = False
                   Main.WaterText.Text = "Basic Screen Recorder"
               End Sub)
    End Sub

    ''' <summary>Dragging the track bar's thumb sets the value, up to the maximum at the end.</summary>
    <Fact>
    Public Sub TrackBarThumbDragSetsValue()
        Setup(2)
        Ui.Run(Sub() Main.WatermarkOpacity.Value = 5)
        ' The thumb sits at the value's share of the track, 10 pixels in from each side.
        Dim thumb = At(Function() Main.WatermarkOpacity, Ui.Run(Function() 10 + (Main.WatermarkOpacity.Width - 21) \ 2))
        Dim stepWidth = Ui.Run(Function() (Main.WatermarkOpacity.Width - 21) / 10)
        Drag(thumb, CInt(stepWidth * 3), 0)
        Assert.Equal(8, Ui.Run(Function() Main.WatermarkOpacity.Value))
        Ui.Run(Sub() Main.WatermarkOpacity.Value = 5)
    End Sub
End Class
