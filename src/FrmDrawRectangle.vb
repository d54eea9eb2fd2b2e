' Turns a screen area into a see-through drawing surface: it matches the form to areaRect and sets
' BackColor equal to TransparencyKey so only strokes in other colours show. A left-button drag
' draws a rubber-band outline, and releasing after a move adds a BasicRectangle control styled
' from Frmain's colour pickers. MouseDown, MouseMove and MouseUp share the two corner points and
' the isDown/IsMove flags, and GetRect turns the corners into the rectangle that both Paint and
' MouseUp read. Ref changes the key colour at any time, and the recording module calls it with
' black before capture starts.
Imports System.Drawing.Drawing2D

Public Class FrmDrawRectangle
    ''' <summary>
    ''' IsMove tells a drag from a plain click, because MouseUp only creates a shape when at least
    ''' one move happened while the left button was down.
    ''' </summary>
    Dim IsMove As Boolean = False
    Dim isDown As Boolean = False
    ''' <summary>
    ''' LocationXY is the corner fixed at MouseDown and LocationX1Y1 is the moving corner; GetRect
    ''' orders the two, so a drag in any direction gives the same rectangle.
    ''' </summary>
    Dim LocationXY As New Point
    Dim LocationX1Y1 As New Point
    Dim BasicRectangle As New BasicRectangle
    Dim StartpointX As Integer = 0
    Dim endpointX As Integer = 0
    Dim StartpointY As Integer = 0
    Dim endpointY As Integer = 0

    Dim rect As Rectangle
    ''' <summary>
    ''' The pen starts in the key colour, so an outline drawn with it blends into the transparent
    ''' background until MouseMove switches to red.
    ''' </summary>
    Dim pen_ As Pen = New Pen(New SolidBrush(Color.FromArgb(64, 0, 0)))

    Private Sub FrmDrawRectangle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Size = areaRect.Size
        TopMost = True
        TopLevel = True
        Me.Location = areaRect.Location

        Me.BackColor = Color.FromArgb(64, 0, 0)
        TransparencyKey = Color.FromArgb(64, 0, 0)
    End Sub
    ''' <summary>
    ''' The pen, background, key and DrawColor all take keyColor, so any outline still being painted
    ''' vanishes, and Refresh repaints with the new key at once.
    ''' </summary>
    Sub Ref(keyColor As Color)
        pen_ = New Pen(New SolidBrush(keyColor))
        Me.BackColor = keyColor
        TransparencyKey = keyColor
        DrawColor = keyColor
        Refresh()
    End Sub
    Private Sub FrmDrawRectangle_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown

        ' Other buttons leave isDown unchanged, so they never start a drag.
        If e.Button = MouseButtons.Left Then
            isDown = True
            LocationXY = e.Location
            StartpointX = e.X
            StartpointY = e.Y
        End If
    End Sub

    Private Sub FrmDrawRectangle_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove

        If isDown Then
            IsMove = True

            LocationX1Y1 = e.Location
            ' A red pen makes the outline visible only while dragging; MouseUp puts back the
            ' key-coloured pen.
            pen_ = Pens.Red
            endpointX = e.X
            endpointY = e.Y
            Refresh()

        End If
    End Sub

    Private Sub FrmDrawRectangle_MouseUp(sender As Object, e As MouseEventArgs) Handles MyBase.MouseUp

        ' isDown is cleared first, so a click without movement ends the gesture and creates
        ' nothing.
        isDown = False
        If IsMove Then
            LocationX1Y1 = e.Location
            IsMove = False
            isDown = False
            ' A new instance for each gesture means every finished drag adds its own control
            ' instead of moving the last one.
            BasicRectangle = New BasicRectangle

            ' GetRect also stores into the rect field, so rect.Width and rect.Height below are
            ' current; pressing at (50,40) and releasing at (10,100) gives X=10, Y=40, Width=40,
            ' Height=60.
            GetRect()
            BasicRectangle.Width = rect.Width
            BasicRectangle.Height = rect.Height
            BasicRectangle.Location = GetRect.Location
            BasicRectangle.Draw_Type = DrawType()
            BasicRectangle.Line_Type = DashStyle_()
            ' Black is swapped for (0,0,1) because once the key is black, black strokes would vanish.
            If Frmain.Line_Color.BackColor.ToArgb <> Color.Black.ToArgb Then
                BasicRectangle.LineColor = Color.FromArgb(Frmain.Line_Color.BackColor.ToArgb)
            Else
                BasicRectangle.LineColor = Color.FromArgb(0, 0, 1)
            End If

            If Frmain.Text_Color.BackColor.ToArgb <> Color.Black.ToArgb Then
                BasicRectangle.ForeColor = Color.FromArgb(Frmain.Text_Color.BackColor.ToArgb)
            Else
                BasicRectangle.ForeColor = Color.FromArgb(0, 0, 1)
            End If

            If Frmain.Fill_Color.BackColor.ToArgb <> Color.Black.ToArgb Then
                BasicRectangle.fillcolor = Color.FromArgb(Frmain.Fill_Color.BackColor.ToArgb)
            Else
                BasicRectangle.fillcolor = Color.FromArgb(0, 0, 1)
            End If

            ' For draw type 2 the shorter side is fixed at 16: a 200×30 drag becomes 200×16 and
            ' 30×200 becomes 16×200, and a square drag takes the Else branch and becomes 16 wide.
            If DrawType() = 2 Then
                BasicRectangle.StartPoint = New Point(StartpointX, endpointX)
                BasicRectangle.EndPoint = New Point(StartpointY, endpointY)
                If rect.Width > rect.Height Then
                    BasicRectangle.Width = rect.Width
                    BasicRectangle.Height = 16
                Else
                    BasicRectangle.Width = 16
                    BasicRectangle.Height = rect.Height

                End If
            End If
            BasicRectangle.Draw_Mode = DrawMode()
            ' As a child control the shape stays on screen after the outline itself is cleared.
            Me.Controls.Add(BasicRectangle)
            rect = Nothing
            ' Paint still rebuilds the rectangle from the last two corners, but with the
            ' key-coloured pen that outline cannot be seen.
            pen_ = New Pen(New SolidBrush(Color.FromArgb(64, 0, 0)))
            Refresh()
        End If

    End Sub

    Private Sub FrmDrawRectangle_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint

        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        ' A zero size, as before any drag, skips drawing.
        If GetRect.Size <> New Size(0, 0) Then
            e.Graphics.DrawRectangle(pen_, GetRect)
        End If
        ' The button is pinned to the top-right corner of the area on every paint.
        BasicButton1.Location = New Point(areaRect.Width - BasicButton1.Width, 0)
    End Sub

    ''' <summary>
    ''' Width and height come from Math.Abs, so they are never negative; as a side effect the result
    ''' also replaces the rect field.
    ''' </summary>
    Private Function GetRect() As Rectangle
        Me.rect = New Rectangle

        rect.X = Math.Min(LocationXY.X, LocationX1Y1.X)
        rect.Y = Math.Min(LocationXY.Y, LocationX1Y1.Y)
        rect.Width = Math.Abs(LocationXY.X - LocationX1Y1.X)
        rect.Height = Math.Abs(LocationXY.Y - LocationX1Y1.Y)

        Return rect
    End Function

    ''' <summary>
    ''' Switching the key to black and hiding the button hands control back to the main window,
    ''' which is restored and brought to the front.
    ''' </summary>
    Private Sub BasicButton1_Click(sender As Object, e As EventArgs) Handles BasicButton1.Click
        Ref(Color.Black)
        BasicButton1.Visible = False
        Frmain.WindowState = FormWindowState.Normal
        Frmain.BringToFront()
    End Sub
End Class
