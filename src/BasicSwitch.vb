''' <summary>
''' An on/off switch: a click toggles Checked, and CheckedChanged is raised on every change of
''' Checked, by a click or by code.
''' </summary>
Class BasicSwitch
    Inherits Control

    Public Event CheckedChanged(sender As Object)

    Private _Checked As Boolean

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        Size = New Size(70, 17)
        Font = New Font("Verdana", 7.0F, FontStyle.Bold)
    End Sub

    Property Checked As Boolean
        Get
            Return _Checked
        End Get
        Set(value As Boolean)
            If value = _Checked Then Exit Property
            _Checked = value
            Invalidate()
            RaiseEvent CheckedChanged(Me)
        End Set
    End Property

    ''' <summary>
    ''' Toggles when the left button is let go over the switch; Mono raises no Click for the second
    ''' press of a quick pair, which must toggle back.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        If e.Button = MouseButtons.Left AndAlso ClientRectangle.Contains(e.Location) Then Checked = Not Checked
        MyBase.OnMouseUp(e)
    End Sub

    ''' <summary>
    ''' A rounded track, green with "ON" and the knob on the right when checked, dark grey with
    ''' "OFF" and the knob on the left otherwise.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim G As Graphics = e.Graphics
        G.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        G.Clear(If(Parent Is Nothing, Color.FromArgb(56, 54, 53), Parent.BackColor))
        Dim Track As New Rectangle(0, 0, Width - 1, Height - 1)
        Dim Knob As New Rectangle(If(_Checked, Width - Height, 1), 1, Height - 3, Height - 3)
        Using Path As Drawing2D.GraphicsPath = CreatePath.CreateRound(Track, Height \ 2)
            G.FillPath(New SolidBrush(If(_Checked, Color.FromArgb(126, 217, 87), Color.FromArgb(41, 41, 41))), Path)
            G.DrawPath(New Pen(Color.FromArgb(25, 25, 25)), Path)
        End Using
        G.FillEllipse(New SolidBrush(Color.FromArgb(234, 224, 218)), Knob)
        Dim Caption As String = If(_Checked, "ON", "OFF")
        Dim S As SizeF = G.MeasureString(Caption, Font)
        ' The caption is centred in the part of the track the knob leaves free.
        Dim Free As Single = If(_Checked, 0, Height)
        G.DrawString(Caption, Font, New SolidBrush(If(_Checked, Color.FromArgb(25, 25, 25), Color.FromArgb(200, 200, 200))), Free + (Width - Height - S.Width) / 2, (Height - S.Height) / 2)
    End Sub
End Class
