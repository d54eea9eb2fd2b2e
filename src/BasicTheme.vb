''' <summary>
''' The window frame of the main and About windows: the background, a title bar with the form's
''' title, and two borders. It fills its form, which it moves and sizes through the theme base.
''' </summary>
Class BasicTheme
    Inherits ThemeContainer152

    Private Back, Line1, Line2 As Color
    Private P1, P2 As Pen
    Private TextBrush As New SolidBrush(Color.FromArgb(234, 224, 218))

    Public Sub New()
        ' The same order as the designer's colours, which Customization follows.
        SetColor("Back", Color.FromArgb(41, 41, 41))
        SetColor("Line1", Color.FromArgb(25, 25, 25))
        SetColor("Line2", Color.FromArgb(41, 41, 41))
        SetColor("Border1", Color.FromArgb(25, 25, 25))
        SetColor("Border2", Color.FromArgb(58, 58, 58))
        Font = New Font("Verdana", 8.0F)
    End Sub

    Protected Overrides Sub ColorHook()
        Back = GetColor("Back")
        Line1 = GetColor("Line1")
        Line2 = GetColor("Line2")
        P1 = New Pen(GetColor("Border1"))
        P2 = New Pen(GetColor("Border2"))
    End Sub

    Protected Overrides Sub PaintHook()
        G.Clear(Back)
        ' The title bar runs from Line2 at the top to Line1 at its lower edge, under a dark line.
        DrawGradient(Line2, Line1, New Rectangle(0, 0, Width, Header), 90.0F)
        G.DrawLine(New Pen(Line1), 0, Header, Width, Header)
        DrawText(TextBrush, HorizontalAlignment.Left, 10, 0)
        DrawBorders(P1, 1)
        DrawBorders(P2)
    End Sub
End Class
