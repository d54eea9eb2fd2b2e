''' <summary>
''' Owner-drawn dark drop-down list. The constructor turns on OwnerDrawFixed, DropDownList and
''' UserPaint, so OnPaint draws the closed box and ReplaceItem, through DrawItem, draws each list
''' row. ItemHighlightColor sets the fill of the selected row. StartIndex stores a starting
''' selection and passes it to the base SelectedIndex. Both setters invalidate, so the change shows
''' on the next paint. OnPaint draws the base fill, border, arrow, gloss overlay and text onto an
''' off-screen bitmap, then copies that bitmap to the screen in one call.
''' </summary>
Public Class BasicComboBox
    Inherits ComboBox
    Private _StartIndex As Integer = 0

    Public Sub ReplaceItem(sender As Object, e As DrawItemEventArgs) Handles Me.DrawItem

        e.DrawBackground()
        Try

            If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            e.Graphics.FillRectangle(New SolidBrush(_highlightColor), e.Bounds)

                Dim GradientTop = New Drawing2D.LinearGradientBrush(e.Bounds, Color.FromArgb(20, Color.White), Color.FromArgb(0, Color.White), 90.0F)

                e.Graphics.FillRectangle(GradientTop, New Rectangle(New Point(e.Bounds.X, e.Bounds.Y), New Size(e.Bounds.Width, e.Bounds.Height)))


                e.Graphics.DrawRectangle(New Pen(Color.FromArgb(90, Color.Black)) With {.DashStyle = Drawing2D.DashStyle.Solid}, New Rectangle(e.Bounds.X, e.Bounds.Y, e.Bounds.Width - 1, e.Bounds.Height - 1))
            Else
            e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(56, 54, 53)), e.Bounds)
            End If

        Using foreBrush = New SolidBrush(Color.FromArgb(230, 230, 230))
            e.Graphics.DrawString(GetItemText(Items.Item(e.Index)), e.Font, foreBrush, New Rectangle(e.Bounds.X + 2, e.Bounds.Y, e.Bounds.Width - 4, e.Bounds.Height), New StringFormat() With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Center})
        End Using
        Catch
        End Try

        e.DrawFocusRectangle()

    End Sub
    Private _highlightColor As Color = Color.FromArgb(99, 97, 94)
    Public Property ItemHighlightColor As Color
        Get
            Return _highlightColor
        End Get
        Set
            _highlightColor = Value
            Invalidate()
        End Set
    End Property


    Public Sub New()

        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer Or ControlStyles.SupportsTransparentBackColor, True)

        DrawMode = DrawMode.OwnerDrawFixed
        DropDownStyle = ComboBoxStyle.DropDownList
        BackColor = Color.Transparent
        ForeColor = Color.Silver
        Font = New Font("Arial", 9, FontStyle.Bold)

        DoubleBuffered = True

        Size = New Size(Width + 1, 21)
        ItemHeight = 16
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)

        Dim B As New Bitmap(Width, Height)
        Dim G As Graphics = Graphics.FromImage(B)

        G.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

        G.Clear(BackColor)


        G.FillRectangle(New SolidBrush(Color.FromArgb(56, 54, 53)), New Rectangle(0, 0, Width, Height - 1))

        G.DrawLine(New Pen(Color.FromArgb(99, 97, 94)), 1, 1, Width - 2, 1)
        G.DrawRectangle(New Pen(Color.FromArgb(99, 97, 94)), New Rectangle(1, 1, Width - 3, Height - 3))

        Dim arrow() As Point = New Point(2) {}
        arrow(0) = New Point(Width - 20, 5)
        arrow(1) = New Point(Width - 20, 15)
        arrow(2) = New Point(Width - 10, 10)


        G.FillPolygon(New SolidBrush(Color.FromArgb(91, 192, 248)), arrow)
        G.DrawRectangle(Pens.Black, New Rectangle(0, 0, Width - 1, Height - 1))

        Dim CBlend As Drawing2D.ColorBlend = New Drawing2D.ColorBlend()
        CBlend.Colors = New Color() {Color.FromArgb(15, Color.White), Color.FromArgb(10, Color.Black), Color.FromArgb(10, Color.White)}
        CBlend.Positions = New Single() {0.0F, 0.75F, 1.0F}

        Using LGB As New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Width, Height - 1), Color.White, Color.Black, Drawing2D.LinearGradientMode.Vertical)
            LGB.InterpolationColors = CBlend
            G.FillRectangle(LGB, New Rectangle(0, 0, Width, Height - 1))
        End Using


        Try
            G.DrawString(Text, Font, New SolidBrush(Color.FromArgb(200, Color.White)), New Rectangle(5, 0, Width - 20, Height), New StringFormat() With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Center})
        Catch
        End Try

        e.Graphics.DrawImage(B, 0, 0)

        G.Dispose()
        B.Dispose()

    End Sub

    Public Overrides ReadOnly Property DisplayRectangle As Rectangle
        Get
            Return MyBase.DisplayRectangle
        End Get
    End Property

    Public Property StartIndex As Integer
        Get
            Return _StartIndex
        End Get
        Set

            _StartIndex = value
            Try
                MyBase.SelectedIndex = value
            Catch
            End Try
            Invalidate()
        End Set
    End Property
End Class
