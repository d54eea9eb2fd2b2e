''' <summary>
''' A tab control painted in the theme: a dark frame, the selected tab in the pages' colour with a
''' green line on top, the others darker.
''' </summary>
Class BasicTabControl
    Inherits TabControl

    Private Frame As Color = Color.FromArgb(41, 41, 41)
    Private Page As Color = Color.FromArgb(56, 54, 53)

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim G As Graphics = e.Graphics
        G.Clear(Frame)
        For I As Integer = 0 To TabCount - 1
            Dim R As Rectangle = GetTabRect(I)
            If I = SelectedIndex Then
                G.FillRectangle(New SolidBrush(Page), R)
                G.FillRectangle(New SolidBrush(Color.FromArgb(126, 217, 87)), R.X, R.Y, R.Width, 2)
            Else
                G.FillRectangle(New SolidBrush(Color.FromArgb(33, 33, 33)), R)
            End If
            G.DrawRectangle(New Pen(Color.FromArgb(25, 25, 25)), R)
            Dim Fore As Color = If(I = SelectedIndex, Color.White, Color.FromArgb(160, 160, 160))
            TextRenderer.DrawText(G, TabPages(I).Text, Font, R, Fore, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        Next
        ' The pages' frame, one pixel outside the page area.
        Dim Area As Rectangle = DisplayRectangle
        Area.Inflate(1, 1)
        G.DrawRectangle(New Pen(Color.FromArgb(25, 25, 25)), Area)
    End Sub
End Class
