''' <summary>
''' A flat gradient button: the Down gradient while pressed, the None gradient otherwise, with a
''' faint inner border and a dark outer one.
''' </summary>
Class BasicButton
    Inherits ThemeControl152

    Private B1 As SolidBrush
    Private P1, P2 As Pen

    Public Sub New()
        ' The same order as the designer's colours, which Customization follows.
        SetColor("DownGradient1", Color.FromArgb(41, 41, 41))
        SetColor("DownGradient2", Color.FromArgb(51, 51, 51))
        SetColor("NoneGradient1", Color.FromArgb(51, 51, 51))
        SetColor("NoneGradient2", Color.FromArgb(41, 41, 41))
        SetColor("Text", Color.White)
        SetColor("Border1", Color.FromArgb(12, 255, 255, 255))
        SetColor("Border2", Color.FromArgb(25, 25, 25))
    End Sub

    Protected Overrides Sub ColorHook()
        B1 = New SolidBrush(GetColor("Text"))
        P1 = New Pen(GetColor("Border1"))
        P2 = New Pen(GetColor("Border2"))
    End Sub

    Protected Overrides Sub PaintHook()
        If State = MouseState.Down Then
            DrawGradient(GetColor("DownGradient1"), GetColor("DownGradient2"), ClientRectangle, 90.0F)
        Else
            DrawGradient(GetColor("NoneGradient1"), GetColor("NoneGradient2"), ClientRectangle, 90.0F)
        End If
        ' A disabled button shows its text dimmed.
        If State = MouseState.Block Then
            DrawText(New SolidBrush(Color.FromArgb(90, B1.Color)), HorizontalAlignment.Center, 0, 0)
        Else
            DrawText(B1, HorizontalAlignment.Center, 0, 0)
        End If
        DrawBorders(P1, 1)
        DrawBorders(P2)
    End Sub
End Class
