Imports System.Drawing.Drawing2D

Module CreatePath
    ''' <summary>
    ''' A rectangle with its corners rounded by arcs of the given radius, e.g. radius 8 on a 92 by
    ''' 32 rectangle gives 16-pixel arcs in each corner.
    ''' </summary>
    Function CreateRound(ByVal Rect As Rectangle, ByVal Radius As Integer) As GraphicsPath
        Dim Path As New GraphicsPath
        Dim D As Integer = Radius * 2
        Path.AddArc(Rect.X, Rect.Y, D, D, 180, 90)
        Path.AddArc(Rect.Right - D, Rect.Y, D, D, 270, 90)
        Path.AddArc(Rect.Right - D, Rect.Bottom - D, D, D, 0, 90)
        Path.AddArc(Rect.X, Rect.Bottom - D, D, D, 90, 90)
        Path.CloseFigure()
        Return Path
    End Function
End Module
