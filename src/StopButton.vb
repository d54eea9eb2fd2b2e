''' <summary>
''' Record/stop button face. StartRecording toggles the status. On a start it also launches a 300 ms
''' timer whose ticks increment Icolor and repaint, so the rounded face alternates between red and
''' blue. On a stop the next tick sets Icolor to 0 and halts the timer. OnPaint fills a grey border,
''' a translucent white inner area and a rounded path from CreatePath.CreateRound.
''' </summary>
Class StopButton

    Inherits Control
    Enum RecordingStatus
        StarRecording = 0
        StopRecording = 1
    End Enum

    ''' <summary>
    ''' The parity of this counter picks the face colour: even is red, odd is blue.
    ''' </summary>
    Dim Icolor As Integer = 0
    Dim WithEvents Tmr As New Timer With {.Interval = 300}
    Private RecordingStatus_ As RecordingStatus
    Private Sub Tmr_Tick() Handles Tmr.Tick
        ' On a stop the face is repainted red at once.
        If SetRecordingStatus = RecordingStatus.StopRecording Then
            Icolor = 0
            Refresh()
            Tmr.Stop()
        ElseIf SetRecordingStatus = RecordingStatus.StarRecording Then
            Icolor += 1
            Refresh()
        End If
    End Sub
    Public Sub New()
        MyBase.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        Me.Size = New Size(100, 40)
        Font = New Font("Arial", 11)
        Me.DoubleBuffered = True
        Me.RecordingStatus_ = RecordingStatus.StopRecording
        BackColor = Color.FromArgb(35, 30, 35)
        ForeColor = Color.FromArgb(195, 230, 255)
        CheckForIllegalCrossThreadCalls = False
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)
        Invalidate()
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
    Public Sub StartRecording()
        Select Case Me.RecordingStatus_
            Case RecordingStatus.StopRecording
                RecordingStatus_ = RecordingStatus.StarRecording
                Tmr.Start()
            Case RecordingStatus.StarRecording
                ' Only the status changes here; the timer runs on until its next tick, within 300
                ' ms, sees StopRecording.
                RecordingStatus_ = RecordingStatus.StopRecording
        End Select
    End Sub

    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        Dim G As Graphics = e.Graphics
        G.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

        ' Overfilling by 2 px on each side covers the whole client area in grey.
        G.FillRectangle(Brushes.Gray, -2, -2, Width + 4, Height + 4)

        G.FillRectangle(New SolidBrush(Color.FromArgb(200, Color.White)), New Rectangle(1, 1, Width - 2, Height - 2))

        Dim FBrush As Brush = New SolidBrush(Color.Red)
        ' For counts of zero or more, Mod 2 is 0 or 1, and Is > 0 catches the 1. For example,
        ' Icolor 3 gives blue.
        Select Case Icolor Mod 2
            Case 0
                FBrush = New SolidBrush(Color.Red)
            Case Is > 0
                FBrush = New SolidBrush(Color.FromArgb(91, 192, 248))
        End Select
        ' The face is inset 4 px on each side, with 8 as the corner argument.
        G.FillPath(FBrush, CreatePath.CreateRound(New Rectangle(4, 4, Width - 8, Height - 8), 8))

    End Sub

End Class
