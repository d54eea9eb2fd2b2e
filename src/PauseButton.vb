' A toggle button that shows pause bars while Pause is True, its starting state, and a red play
' triangle otherwise. Each mouse down flips the state, raises CheckedChanged and repaints. Setting
' Pause in code repaints without raising the event.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Windows.Forms

<DefaultEvent("CheckedChanged")>
Friend Class PauseButton
    Inherits Control

    Public Event CheckedChanged(sender As Object)

    Private _Pause As Boolean
    Property Pause As Boolean
        Get
            Return _Pause
        End Get
        Set(value As Boolean)
            _Pause = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If _Pause = True Then
            _Pause = False
        Else
            _Pause = True
        End If
        RaiseEvent CheckedChanged(Me)
        Invalidate()
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)
        Invalidate()
    End Sub

    Public Sub New()
        MyBase.New
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
        Size = New Drawing.Size(100, 40)
        Font = New Drawing.Font("Arial", 11)
        BackColor = Drawing.Color.FromArgb(35, 30, 35)
        ForeColor = Drawing.Color.FromArgb(195, 230, 255)
        CheckForIllegalCrossThreadCalls = False
        _Pause = True
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)

        Dim G As Graphics = e.Graphics

        With G

            'Background
            .SmoothingMode = SmoothingMode.HighQuality
            ' A gray fill slightly larger than the control, then a translucent white panel inset
            ' by one pixel, leaves a 1-pixel gray border.
            .FillRectangle(Brushes.Gray, -2, -2, Width + 4, Height + 4)
            .FillRectangle(New SolidBrush(Drawing.Color.FromArgb(200, Drawing.Color.White)), New Rectangle(1, 1, Width - 2, Height - 2))
            If _Pause = True Then
                ' The bars sit at fixed x offsets 4 and 17, each 9 wide, so they need a control at
                ' least 26 pixels wide; only their height follows the control.
                .FillRectangle(New SolidBrush(Drawing.Color.FromArgb(91, 192, 248)), 4, 3, 9, Height - 6)
                .FillRectangle(New SolidBrush(Drawing.Color.FromArgb(91, 192, 248)), 17, 3, 9, Height - 6)
            Else

                ' The triangle runs from the left edge to the middle of the right edge, pointing
                ' right.
                Dim P As Point() = {New Point(4, 2), New Point(4, Height - 2), New Point(Width - 2, CInt(Height / 2))}
                .FillPolygon(Drawing.Brushes.Red, P)
            End If

        End With
    End Sub
End Class
