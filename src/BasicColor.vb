''' <summary>
''' A colour swatch with its caption: the swatch shows BackColor, and a click opens a colour
''' dialog whose choice becomes the BackColor.
''' </summary>
Class BasicColor
    Inherits ThemeControl152

    Private B1 As SolidBrush
    Private P1 As Pen

    Public Sub New()
        SetColor("Text", Color.FromArgb(234, 224, 218))
        SetColor("Border", Color.FromArgb(25, 25, 25))
    End Sub

    Protected Overrides Sub ColorHook()
        B1 = New SolidBrush(GetColor("Text"))
        P1 = New Pen(GetColor("Border"))
    End Sub

    Protected Overrides Sub OnClick(e As EventArgs)
        MyBase.OnClick(e)
        Using Dialog As New ColorDialog With {.Color = BackColor, .FullOpen = True}
            If Dialog.ShowDialog = DialogResult.OK Then BackColor = Dialog.Color
        End Using
    End Sub

    Protected Overrides Sub PaintHook()
        ' BackColor is the chosen colour, so the rest of the control takes the parent's colour.
        G.Clear(If(Parent Is Nothing, Color.FromArgb(56, 54, 53), Parent.BackColor))
        Dim Swatch As New Rectangle(0, 0, Height - 1, Height - 1)
        Using B As New SolidBrush(BackColor)
            G.FillRectangle(B, Swatch)
        End Using
        G.DrawRectangle(P1, Swatch)
        DrawText(B1, HorizontalAlignment.Left, Height + 4, 0)
    End Sub
End Class
