''' <summary>
''' Horizontal slider on ThemeControl152. Value is clamped to 0.._Maximum and raises ValueChanged
''' when it changes. PaintHook maps Value to an x position along a track inset 10 px. OnMouseDown
''' hit-tests the thumb and sets CaptureMovement. OnMouseMove then converts the mouse x back into
''' Value. Mouse up or leaving the control ends the drag.
''' </summary>
Class BasicTrackBar
    Inherits ThemeControl152

    Private _Maximum As Integer

    Public Property Maximum As Integer
        Get
            Return _Maximum
        End Get
        Set(ByVal value As Integer)
            If value > 0 Then _Maximum = value
            ' Lowering Maximum below the current value pulls _Value down directly, without raising
            ' ValueChanged.
            If value < _Value Then _Value = value
            Invalidate()
        End Set
    End Property

    Private _Value As Integer
    Public Event ValueChanged()

    Private CaptureMovement As Boolean
    Private Bar As Rectangle, Track As Size

    Private TextColor, G1, G2, Glow, Edge, BG As Color
    Private P1, P2 As Pen

    Property Value As Integer
        Get
            Return _Value
        End Get
        Set(ByVal v As Integer)
            ' An unchanged value returns early with no repaint or event. With Maximum 100, v=150
            ' stores 100 and v=-5 stores 0.
            If v = _Value Then Exit Property
            If v < 0 Then
                _Value = 0
            ElseIf v > _Maximum Then
                _Value = _Maximum
            Else
                _Value = v
            End If
            Invalidate()
            RaiseEvent ValueChanged()
        End Set
    End Property

    ReadOnly Property Getvalue As Decimal
        Get
            ' The Double quotient is converted to Decimal; for example, Value 57 gives 5.7.
            Return Value / 10.0R
        End Get
    End Property

    Protected Overrides Sub ColorHook()
        TextColor = GetColor("Text")
        G1 = Color.FromArgb(126, 217, 87)
        G2 = Color.FromArgb(112, 112, 112)
        Glow = Color.FromArgb(25, 25, 25)
        Edge = Color.FromArgb(76, 76, 76)
        BG = Color.FromArgb(56, 54, 53)
        P1 = New Pen(GetColor("Border1"))
        P2 = New Pen(GetColor("Border2"))
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Dim Rect As New Rectangle(e.Location, New Size(1, 1))
        Dim TL As New Rectangle(10, 10, Width - 21, Height - 21)

        ' The hit box is Track.Width wide and full height, centred on the thumb. Track comes from
        ' the last PaintHook. Example: Width 221, Value 50, Maximum 100 gives x 110, and R spans
        ' 106–115.
        Dim R As New Rectangle((TL.X + CInt(TL.Width * (Value / Maximum))) - CInt(Track.Width / 2 - 1), 0, Track.Width, Height)

        If R.IntersectsWith(Rect) Then CaptureMovement = True
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        CaptureMovement = False
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If CaptureMovement = True Then
            Dim mouse As New Point(e.X, e.Y)
            Dim tl As New Rectangle(10, 10, Width - 21, Height - 21)
            ' Example: Width 221, mouse.X 60 gives (60−10)/200 × 100 = 25. Points past either end
            ' of the track are clamped by Value.
            Value = CInt(Maximum * ((mouse.X - tl.X) / tl.Width))
        End If
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        CaptureMovement = False
    End Sub

    ''' <summary>
    ''' Draws the groove along the track, green up to the value, and the thumb centred on the value;
    ''' the thumb's size is the Track that OnMouseDown hit-tests.
    ''' </summary>
    Protected Overrides Sub PaintHook()
        G.Clear(BG)
        Dim TL As New Rectangle(10, 10, Width - 21, Height - 21)
        Track = New Size(10, Height - 2)
        ' When Maximum is 0, the thumb sits at the track start.
        Dim X As Integer = TL.X + If(Maximum > 0, CInt(TL.Width * (Value / Maximum)), 0)
        Bar = New Rectangle(TL.X, Height \ 2 - 3, TL.Width, 6)
        G.FillRectangle(New SolidBrush(Glow), Bar)
        ' The green part runs from the track start to the thumb centre.
        G.FillRectangle(New SolidBrush(G1), Bar.X, Bar.Y, X - Bar.X, Bar.Height)
        G.DrawRectangle(New Pen(Edge), Bar)
        Dim Thumb As New Rectangle(X - Track.Width \ 2, 1, Track.Width - 1, Track.Height - 1)
        DrawGradient(G2, Edge, Thumb, 90.0F)
        G.DrawRectangle(P2, Thumb)
        Thumb.Inflate(-1, -1)
        G.DrawRectangle(P1, Thumb)
    End Sub
End Class
