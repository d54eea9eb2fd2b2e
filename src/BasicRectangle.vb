' A movable on-screen shape that paints itself as a rectangle, an ellipse or a single arrow. It is
' either outlined with LineColor or filled with fillcolor, and can carry centred text. Mouse down
' records the grab point, mouse move shifts Location by the pointer's offset from it, and mouse up
' ends the drag. A double click only raises a flag, and the following OnPaint opens an InputBox to
' edit the text.
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Windows.Forms
Class BasicRectangle
    Inherits Control

#Region " Enums "

    ''' <summary>
    ''' Fill paints the whole shape with fillcolor. Draw paints the client area with
    ''' BasicFunction.DrawColor and then strokes the outline with LineColor.
    ''' </summary>
    Enum DrawMode
        Draw
        Fill
    End Enum

    Enum LineType
        Solid
        Dashed
    End Enum

    ''' <summary>
    ''' Arrow shapes skip double-click text editing and ignore Draw_Mode.
    ''' </summary>
    Enum DrawType
        Rectangle
        Ellipse
        Arrow
    End Enum

#End Region

#Region " Fields "

    Private DrawType_ As DrawType
    Private DrawMode_ As DrawMode
    Private LineType_ As LineType
    ''' <summary>
    ''' Refreshed on every mouse move from BasicFunction.IsRecording; it gates the right-click hide
    ''' in OnMouseDown.
    ''' </summary>
    Private CanRemove_ As Boolean = True
    Private Color_ As Drawing.Color = Drawing.Color.Red

    Dim fillcolor_ As Drawing.Color = Drawing.Color.Black
    Private TextToDraw_ As String = ""


    ''' <summary>
    ''' True from mouse down to mouse up. While it is true, each mouse move drags the control by the
    ''' offset from the grab point held in _x and _y.
    ''' </summary>
    Private _isMoved As Boolean
    Private _x As Integer
    Private _y As Integer


    ''' <summary>
    ''' The arrow branch of OnPaint reads StartPoint and EndPoint only to pick the arrow's
    ''' direction; other shapes ignore them.
    ''' </summary>
    Private EndPoint_ As Drawing.Point
    Private StartPoint_ As Drawing.Point

    Private MouseState As MouseState
#End Region

#Region " properties "

    Public Property StartPoint As Point
        Get
            Return StartPoint_
        End Get
        Set(value As Point)
            StartPoint_ = value
            Invalidate()
        End Set
    End Property
    Public Property EndPoint As Point
        Get
            Return EndPoint_
        End Get
        Set(value As Point)
            EndPoint_ = value
            Invalidate()
        End Set
    End Property
    Property fillcolor As Drawing.Color
        Get
            Return fillcolor_
        End Get
        Set(value As Drawing.Color)
            fillcolor_ = value
            Invalidate()
        End Set
    End Property
    Property Draw_Type As DrawType
        Get
            Return DrawType_
        End Get
        Set(value As DrawType)
            DrawType_ = value
            Invalidate()
        End Set
    End Property
    Property Draw_Mode As DrawMode
        Get
            Return DrawMode_
        End Get
        Set(value As DrawMode)
            DrawMode_ = value
            Invalidate()
        End Set
    End Property
    Property Line_Type As LineType
        Get
            Return LineType_
        End Get
        Set(value As LineType)
            LineType_ = value
            Invalidate()
        End Set
    End Property
    Property TextDraw As String
        Get
            Return TextToDraw_
        End Get
        Set(value As String)
            TextToDraw_ = value
            Invalidate()
        End Set
    End Property
    Property LineColor As Drawing.Color
        Get
            Return Color_
        End Get
        Set(value As Drawing.Color)
            Color_ = value
            Invalidate()
        End Set
    End Property

#End Region

    Dim IsdoubleClick As Boolean = False
    Protected Overrides Sub OnDoubleClick(e As EventArgs)
        MyBase.OnDoubleClick(e)

        ' While recording, double clicks change nothing, so the shape cannot be edited during a
        ' recording.
        If BasicFunction.IsRecording Then
            Exit Sub
        End If

        Try
            Frmain.WindowState = FormWindowState.Minimized
            FrmDrawRectangle.TopMost = True
        Catch ex As Exception

        End Try
        If Draw_Type = DrawType.Arrow Then
            Exit Sub
        End If
        IsdoubleClick = True
        Invalidate()


    End Sub
    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        MyBase.OnMouseEnter(e)
        MouseState = MouseState.Over
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        MouseState = MouseState.None
        Cursor = Cursors.Default
        Invalidate()
    End Sub
    Protected Overrides Sub OnMouseHover(ByVal e As EventArgs)
        MyBase.OnMouseHover(e)
        If BasicFunction.IsRecording Then
            Exit Sub
        End If
        Cursor = Cursors.SizeAll
    End Sub
    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)

        ' Recomputed on each move, so right-click removal follows the current recording state as
        ' soon as the pointer moves.
        If BasicFunction.IsRecording Then
            CanRemove_ = False
        Else
            CanRemove_ = True
        End If
        If _isMoved Then
            Dim newLocation = Me.Location
            ' Grabbed at (10, 5) with the pointer now at (14, 5), Location shifts right by 4. The
            ' pointer is then back at (10, 5) in client coordinates, so the shape tracks the
            ' cursor without drift.
            newLocation = New Point(Me.Location.X + (e.Location.X - _x), Me.Location.Y + (e.Location.Y - _y))
            Me.Location = newLocation
        End If

        Invalidate()
    End Sub


    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        MouseState = MouseState.Over
        _isMoved = False
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)

        MouseState = MouseState.Down

        ' A right click hides the control but still falls through to start a drag below.
        If e.Button = MouseButtons.Right Then
            If CanRemove_ = True Then
                Me.Hide()
            End If
        End If
        _isMoved = True
        _x = e.Location.X
        _y = e.Location.Y
        Invalidate()
    End Sub


    Public Overrides Property Text As String
        Get
            Return MyBase.Text
        End Get
        Set(value As String)
            MyBase.Text = value
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Unlike Text, setting ForeColor does not invalidate; the text brush picks up the new color on
    ''' the next repaint.
    ''' </summary>
    Public Overrides Property ForeColor As Drawing.Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(value As Drawing.Color)
            MyBase.ForeColor = value
        End Set
    End Property
    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)
        Invalidate()
    End Sub

    Dim MaxHeight As Integer = 25
    Public Sub New()
        MyBase.New
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
        Size = New Drawing.Size(100, 40)
        Font = New Drawing.Font("Arial", 11)
        ForeColor = Drawing.Color.White
        DoubleBuffered = True

    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim G As Graphics = e.Graphics
        ' Clears with the parent's BackColor, so the control needs a parent when it is painted.
        G.Clear(Me.Parent.BackColor)

        With G
            .SmoothingMode = SmoothingMode.AntiAlias
            .InterpolationMode = InterpolationMode.HighQualityBicubic
            .PixelOffsetMode = PixelOffsetMode.HighQuality
            .CompositingQuality = CompositingQuality.GammaCorrected
            .CompositingMode = CompositingMode.SourceOver
            Dim Rectangle As Drawing.Rectangle = ClientRectangle
            Dim GP As New GraphicsPath
            Dim LineBrush As New SolidBrush(Color_)

            ' A 4-pixel pen, widened to 8 for arrows; Line_Type switches it between dashed and
            ' solid.
            Dim LinePen As New Pen(LineBrush, 4)
            If Line_Type = LineType.Dashed Then
                LinePen.DashStyle = Drawing2D.DashStyle.Dash
            Else
                LinePen.DashStyle = Drawing2D.DashStyle.Solid
            End If
            Dim ArrowHead As Point() = {New Point(Width - 30, 1), New Point(Width - 30, 23), New Point(Width - 5, 12)}
            If DrawType_ = DrawType.Ellipse Then
                ' For an ellipse, the control's Region is clipped to the ellipse, so the corners
                ' show nothing and take no clicks. The old Region is disposed only after the new
                ' one is assigned. The Rectangle and Arrow branches leave Region as it is.
                GP.AddEllipse(Rectangle)
                Dim OldRegion As Region = Region
                Region = New Region(GP)
                OldRegion?.Dispose()

                If Draw_Mode = DrawMode.Fill Then
                    .FillEllipse(New SolidBrush(fillcolor_), 2, 2, Width - 4, Height - 4)
                ElseIf Draw_Mode = DrawMode.Draw Then
                    ' Background first, then an ellipse inset by 4 pixels so the 4-pixel pen stays
                    ' inside the client area.
                    .FillRectangle(New SolidBrush(BasicFunction.DrawColor), 0, 0, Width, Height)
                    .DrawEllipse(LinePen, 4, 4, Width - 8, Height - 8)
                End If
            ElseIf DrawType_ = DrawType.Rectangle Then


                If Draw_Mode = DrawMode.Fill Then
                    .FillRectangle(New SolidBrush(fillcolor_), 0, 0, Width, Height)
                ElseIf Draw_Mode = DrawMode.Draw Then
                    .FillRectangle(New SolidBrush(BasicFunction.DrawColor), 0, 0, Width, Height)
                    ' The pen is centred on the edges, so the outer half of each stroke falls
                    ' outside the client area.
                    .DrawRectangle(LinePen, 0, 0, Width, Height)
                End If
            ElseIf DrawType_ = DrawType.Arrow Then
                LinePen.Width = 8
                ' A wide control gets a horizontal arrow at y = 8, with direction set by
                ' StartPoint.X against StartPoint.Y. (50, 20) puts the head at the left end, (10,
                ' 20) at the right end, and equal values draw no line.
                If StartPoint.X > StartPoint.Y AndAlso Width > Height Then

                    LinePen.EndCap = LineCap.Round
                    LinePen.StartCap = LineCap.ArrowAnchor
                    .DrawLine(LinePen, New Point(0, 8), New Point(Width - 4, 8))
                ElseIf StartPoint.X < StartPoint.Y AndAlso Width > Height Then

                    LinePen.EndCap = LineCap.ArrowAnchor
                    LinePen.StartCap = LineCap.Round
                    .DrawLine(LinePen, New Point(4, 8), New Point(Width, 8))
                End If

                ' A tall control gets a vertical arrow at x = 8: EndPoint.X greater than
                ' EndPoint.Y puts the head at the top, otherwise at the bottom. A square control
                ' matches neither test and draws no arrow.
                If Height > Width Then
                    If EndPoint.X > EndPoint.Y Then
                        LinePen.EndCap = LineCap.Round
                        LinePen.StartCap = LineCap.ArrowAnchor
                        .DrawLine(LinePen, New Point(8, 1), New Point(8, Height - 6))
                    Else
                        LinePen.EndCap = LineCap.ArrowAnchor
                        LinePen.StartCap = LineCap.Round
                        .DrawLine(LinePen, New Point(8, 8), New Point(8, Height))
                    End If
                End If


            End If
            'Initialisation 
            Dim f = New Font("times new roman", 15, FontStyle.Bold)

            Dim bb As Brush = Brushes.Black
            Dim rr As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)

            If IsdoubleClick = True Then
                ' Cleared before the modal InputBox, so repaints while the dialog is open do not
                ' prompt again.
                IsdoubleClick = False
                Me.Parent.SendToBack()
                Dim Save_Text As String = ""
                If TextToDraw_.Length > 0 Then
                    Save_Text = InputBox("Enter Text : @del to delete the text", "Enter Text", TextToDraw_)
                Else
                    Save_Text = InputBox("Enter Text : @del to delete the text", "Enter Text", "yes")
                End If

                ' @del in any letter case clears the text. An empty result, which is also what
                ' Cancel returns, leaves the text unchanged.
                If Save_Text.ToLower = "@del" Then
                    TextToDraw_ = ""
                ElseIf Save_Text = "" Then

                Else
                    TextToDraw_ = Save_Text
                End If
            End If

            Dim SizeText As SizeF
            If TextToDraw_.Length > 0 Then

                SizeText = e.Graphics.MeasureString(TextToDraw_, f)

                Dim myRect As New RectangleF(New PointF(0, 0), SizeText)

                ' Start and end colors are both ForeColor, so the gradient paints as a solid
                ' ForeColor.
                Dim myGradientBrush As New System.Drawing.Drawing2D.LinearGradientBrush(myRect, Me.ForeColor, Me.ForeColor, System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)


                bb = myGradientBrush

            End If
            ' Centres the text, shifted 2 pixels right. A 100×40 control with 40×23 text gives X =
            ' 50 - 20 + 2 = 32 and Y = CInt(8.5) = 8, since CInt rounds halves to even.
            .DrawString(TextToDraw_, f, bb, CInt(rr.Left + rr.Width / 2 - SizeText.Width / 2 + 2), CInt(rr.Height / 2 - SizeText.Height / 2))
            f.Dispose() : LinePen.Dispose() : LineBrush.Dispose() : GP.Dispose()

        End With
    End Sub
End Class
