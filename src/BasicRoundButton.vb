''' <summary>
''' The round record button: a red circle while not recording, a red rounded square while
''' recording, inside a ring in the ForeColor.
''' </summary>
Class BasicRoundButton
    Inherits Control

    Enum RecordStatus
        None = 0
        Recording = 1
    End Enum

    Private Status_ As RecordStatus = RecordStatus.None

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        ' Every press is a click, so a quick second click stops what the first started.
        SetStyle(ControlStyles.StandardDoubleClick, False)
        Size = New Size(86, 86)
        BackColor = Color.FromArgb(35, 30, 35)
        ForeColor = Color.FromArgb(195, 230, 255)
    End Sub

    Property Status As RecordStatus
        Get
            Return Status_
        End Get
        Set(value As RecordStatus)
            Status_ = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Toggles between None and Recording, as StopButton.StartRecording toggles its status.
    ''' </summary>
    Public Sub StartRecording()
        Select Case Status_
            Case RecordStatus.None
                Status = RecordStatus.Recording
            Case RecordStatus.Recording
                Status = RecordStatus.None
        End Select
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim G As Graphics = e.Graphics
        G.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        G.Clear(If(Parent Is Nothing, BackColor, Parent.BackColor))
        Dim Outer As New Rectangle(1, 1, Width - 3, Height - 3)
        G.FillEllipse(New SolidBrush(BackColor), Outer)
        G.DrawEllipse(New Pen(ForeColor, 2), Outer)
        ' The face is half the control's size, centred, e.g. 86 pixels give a 43-pixel face.
        Dim Face As New Rectangle(Width \ 4, Height \ 4, Width \ 2, Height \ 2)
        If Status_ = RecordStatus.Recording Then
            Face.Inflate(-Width \ 12, -Height \ 12)
            G.FillPath(Brushes.Red, CreatePath.CreateRound(Face, 4))
        Else
            G.FillEllipse(Brushes.Red, Face)
        End If
    End Sub
End Class
