' Shows a fixed picture: each paint clears to a fixed dark gray and draws the resource image
' My.Resources._1 at the top-left, so the constructor's BackColor and ForeColor never show.
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Windows.Forms

Class BasicLogo
    Inherits Control

    Public Sub New()
        MyBase.New
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
        Size = New Drawing.Size(100, 40)
        BackColor = Drawing.Color.FromArgb(35, 30, 35)
        ForeColor = Drawing.Color.FromArgb(195, 230, 255)
        CheckForIllegalCrossThreadCalls = False
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)

        Dim G As Graphics = e.Graphics

        With G
            .SmoothingMode = SmoothingMode.HighQuality
            .Clear(Drawing.Color.FromArgb(56, 54, 53))
            Using _Image As Image = My.Resources._1
                ' The target rectangle is one pixel smaller than the image each way, so the image
                ' is slightly scaled down.
                G.DrawImage(_Image, New Rectangle(0, 0, _Image.Size.Width - 1, _Image.Size.Height - 1))
            End Using

        End With
    End Sub
End Class
