''' <summary>
''' Stopwatch readout drawn as seven-segment-style strokes. A 100 ms timer polls RecordingStatus_.
''' In Start it runs SW and reformats elapsedTime. In Pause it stops SW, so the display freezes
''' while ticks continue. In Stop_Recording it resets SW, blanks the text and stops itself.
''' StartRecording toggles between Start and Stop_Recording and starts the timer.
''' PauseStartRecording toggles between Pause and Start. OnPaint scales the Graphics and passes the
''' text to DrawNumber, which draws one cell per character through DrawDigit.
''' </summary>
Class BasicTimer
    Inherits Control
    Enum RecordingStatus
        Start
        Stop_Recording
        Pause
    End Enum
    ''' <summary>
    ''' At 100 ms the hundredths shown change only about ten times a second.
    ''' </summary>
    WithEvents Tmr As New Timer With {.Interval = 100}
    Private RecordingStatus_ As RecordingStatus
    Public SW As New Stopwatch()
    Private elapsedTime As String = "00:00:00:00" ' Initialize display for the timer.

    Private Sub Tmr_Tick() Handles Tmr.Tick
        If RecordingStatus_ = RecordingStatus.Pause Then
            SW.Stop()
        End If
        If RecordingStatus_ = RecordingStatus.Stop_Recording Then
            ' DrawDigit draws nothing for this space, nor for the "." in the running text, so both
            ' leave the same empty cell.
            elapsedTime = "00:00:00 00"
            SW.Reset()
            Refresh()
            ' Once stopped, nothing updates the text until StartRecording starts the timer again.
            Tmr.Stop()
        ElseIf RecordingStatus_ = RecordingStatus.Start Then
            ' Start has no effect on a Stopwatch that is already running, so calling it every tick
            ' is harmless; after a pause it resumes from the stored elapsed time.
            SW.Start()
            ' Milliseconds \ 10 gives whole hundredths, e.g. 457 ms and 999 ms give 45 and 99;
            ' Hours wraps after 23 because it excludes whole days.
            elapsedTime = String.Format("{0:00}:{1:00}:{2:00}.{3:00}", SW.Elapsed.Hours,
            SW.Elapsed.Minutes, SW.Elapsed.Seconds, SW.Elapsed.Milliseconds \ 10)
            Refresh()
        End If
    End Sub
    Property SetRecordingStatus() As RecordingStatus
        Get
            Return RecordingStatus_
        End Get
        Set(value As RecordingStatus)
            RecordingStatus_ = value
            Invalidate()
        End Set
    End Property
    Public Sub PauseStartRecording()
        ' This only flips the status and never starts Tmr, so it has an effect only while the
        ' timer is running.
        If SetRecordingStatus = RecordingStatus.Pause Then
            SetRecordingStatus = RecordingStatus.Start
        Else
            SetRecordingStatus = RecordingStatus.Pause
        End If
    End Sub
    Public Sub StartRecording()
        ' From Stop_Recording or Pause this starts the clock. A call while running sets
        ' Stop_Recording, and the next tick acts on it.
        If SetRecordingStatus <> RecordingStatus.Start Then
            SetRecordingStatus = RecordingStatus.Start
            Tmr.Start()
        Else
            SetRecordingStatus = RecordingStatus.Stop_Recording
        End If
    End Sub

    Public Sub New()
        MyBase.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        Me.Size = New Size(100, 40)
        Me.BackColor = Color.Gray
        Me.DoubleBuffered = True
        CheckForIllegalCrossThreadCalls = False
        RecordingStatus_ = RecordingStatus.Stop_Recording
        elapsedTime = "00:00:00 00"
    End Sub
    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        'This allows for basic scaling by changing the size property.
        Dim s As Single = ClientSize.Width / 85.0
        With e.Graphics
            .ScaleTransform(s, s)
            DrawNumber(e.Graphics, elapsedTime.ToString, 2.0, 1.0)
        End With

    End Sub

    Private Sub DrawNumber(g As Graphics, theNumber As String, x1 As Single, y1 As Single)
        Dim gs As Drawing2D.GraphicsState
        With g
            gs = g.Save
            .TranslateTransform(x1, y1)
            For i As Integer = 0 To theNumber.Length - 1
                DrawDigit(g, theNumber.Substring(i, 1))
                ' Every character advances 9 units, but a colon first steps back 9 in DrawDigit,
                ' so colons take no width.
                .TranslateTransform(9, 0)
            Next
            ' Restoring drops the per-character translations and leaves OnPaint's scale as it was.
            g.Restore(gs)
        End With
    End Sub
    ''' <summary>
    ''' Segments: verticals at x=1 and x=6, spanning y 2–5 (upper) and 7–10 (lower); horizontals at
    ''' y=1, 6 and 11, spanning x 2–5. Each string below lists the characters that light that
    ''' segment.
    ''' </summary>
    Private Sub DrawDigit(g As Graphics, theDigitA As String)
        With g
            Using PenDigit As New Pen(Color.FromArgb(249, 74, 41), 1.6)
                PenDigit.StartCap = Drawing2D.LineCap.Triangle
                PenDigit.EndCap = Drawing2D.LineCap.Triangle
                PenDigit.Alignment = Drawing2D.PenAlignment.Center
                If theDigitA = " " Then
                    Exit Sub
                ElseIf theDigitA = ":" Then
                    ' The step back puts the colon's dots at x=8 of the previous digit's cell, in
                    ' the gap before the next digit.
                    .TranslateTransform(-9.0, 0)
                    ' With triangle caps, these 0.1-unit lines at pen width 1.6 show as dots.
                    .DrawLine(PenDigit, New PointF(8, 3), New PointF(8, 3.1))
                    .DrawLine(PenDigit, New PointF(8, 9), New PointF(8, 9.1))
                End If
                If "045689".Contains(theDigitA) Then
                    .DrawLine(PenDigit, New PointF(1, 2), New PointF(1, 5))
                End If
                If "0268 ".Contains(theDigitA) Then
                    .DrawLine(PenDigit, New PointF(1, 7), New PointF(1, 10))

                End If
                If "01234789".Contains(theDigitA) Then
                    .DrawLine(PenDigit, New PointF(6, 2), New PointF(6, 5))
                End If
                If "013456789".Contains(theDigitA) Then
                    .DrawLine(PenDigit, New PointF(6, 7), New PointF(6, 10))
                End If
                If "02356789".Contains(theDigitA) Then
                    .DrawLine(PenDigit, New PointF(2, 1), New PointF(5, 1))
                End If
                If "2345689".Contains(theDigitA) Then
                    .DrawLine(PenDigit, New PointF(2, 6), New PointF(5, 6))
                End If
                If "023568".Contains(theDigitA) Then
                    .DrawLine(PenDigit, New PointF(2, 11), New PointF(5, 11))
                End If
            End Using
        End With
    End Sub
End Class
