''' <summary>
''' A line of text in the theme's light text colour; the background is its BackColor, which is the
''' parent's unless set.
''' </summary>
Class BasicLabel
    Inherits ThemeControl152

    Private B1 As SolidBrush

    Public Sub New()
        SetColor("Text", Color.FromArgb(234, 224, 218))
    End Sub

    Protected Overrides Sub ColorHook()
        B1 = New SolidBrush(GetColor("Text"))
    End Sub

    Protected Overrides Sub PaintHook()
        DrawText(B1, HorizontalAlignment.Left, 0, 0)
    End Sub
End Class
