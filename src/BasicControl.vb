''' <summary>
''' A 16×16 caption button built on ThemeControl152's ColorHook and PaintHook. ColorHook builds the
''' gradient colour, brush and pens. Each PaintHook forces the size back to 16×16, then draws the
''' gradient, the Marlett text and two borders through the base helpers. The text brush is light
''' grey while the mouse is over the control and black otherwise.
''' </summary>
Friend Class BasicControl
    Inherits ThemeControl152


    Private C3 As Color
    Private B1 As SolidBrush
    Private P1, P2 As Pen

    Private Sub SetSize()
        If Width <> 16 Then Width = 16
        If Height <> 16 Then Height = 16
    End Sub

    Public Sub New()
        SetColor("Text", Color.White)
        Font = New Font("Marlett", 12, FontStyle.Bold)
    End Sub

    Protected Overrides Sub ColorHook()
        C3 = Color.FromArgb(234, 224, 218)
        B1 = New SolidBrush(Color.FromArgb(222, 222, 222))
        P1 = New Pen(Color.FromArgb(12, 126, 217, 87))
        P2 = New Pen(Color.FromArgb(12, 126, 217, 87))
    End Sub

    Protected Overrides Sub PaintHook()
        SetSize()
        DrawGradient(C3, Color.FromArgb(60, 60, 60), ClientRectangle, 90.0F)
        B1.Dispose()
        If State = MouseState.Over Then B1 = New SolidBrush(Color.FromArgb(222, 222, 222)) Else B1 = New SolidBrush(Color.FromArgb(0, 0, 0))
        DrawText(B1, HorizontalAlignment.Center, -3, 0)
        DrawBorders(P1, 1I)
        DrawBorders(P2)
    End Sub

End Class
