''' <summary>
''' The capture area list: each item is drawn with its icon (full screen, custom area, active
''' window, in that order) and its text, in the list and in the closed box.
''' </summary>
Class BasicDropDownComboBox
    Inherits ComboBox

    Public Sub New()
        ' With DropDownList set first, Mono accepts the other settings in any order.
        DropDownStyle = ComboBoxStyle.DropDownList
        DrawMode = DrawMode.OwnerDrawFixed
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        BackColor = Color.FromArgb(56, 54, 53)
        ForeColor = Color.FromArgb(230, 230, 230)
    End Sub

    Private Function Icon(Index As Integer) As Image
        Select Case Index
            Case 0 : Return My.Resources.FullScreen
            Case 1 : Return My.Resources.CustomArea
            Case 2 : Return My.Resources.ActiveWindow
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' The icon is a square as tall as the row less 8 pixels, 4 in from the left; the text follows
    ''' it, centred in the height.
    ''' </summary>
    Private Sub DrawEntry(G As Graphics, Index As Integer, R As Rectangle, Selected As Boolean)
        G.FillRectangle(New SolidBrush(If(Selected, Color.FromArgb(99, 97, 94), Color.FromArgb(56, 54, 53))), R)
        If Index < 0 OrElse Index >= Items.Count Then Exit Sub
        Dim Side As Integer = R.Height - 8
        Dim Picture As Image = Icon(Index)
        If Picture IsNot Nothing Then G.DrawImage(Picture, New Rectangle(R.X + 4, R.Y + 4, Side, Side))
        TextRenderer.DrawText(G, GetItemText(Items(Index)), Font, New Rectangle(R.X + Side + 12, R.Y, R.Width - Side - 12, R.Height), ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
    End Sub

    Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
        DrawEntry(e.Graphics, e.Index, e.Bounds, (e.State And DrawItemState.Selected) = DrawItemState.Selected)
    End Sub

    ''' <summary>
    ''' The closed box: the selected item in a dark frame, with the arrow on the right.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim G As Graphics = e.Graphics
        G.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        DrawEntry(G, SelectedIndex, New Rectangle(0, 0, Width - 24, Height), False)
        G.FillRectangle(New SolidBrush(Color.FromArgb(41, 41, 41)), Width - 24, 0, 24, Height)
        Dim Middle As Integer = Height \ 2
        G.FillPolygon(New SolidBrush(Color.FromArgb(91, 192, 248)), {New Point(Width - 17, Middle - 3), New Point(Width - 7, Middle - 3), New Point(Width - 12, Middle + 3)})
        G.DrawRectangle(New Pen(Color.FromArgb(99, 97, 94)), 0, 0, Width - 1, Height - 1)
    End Sub
End Class
