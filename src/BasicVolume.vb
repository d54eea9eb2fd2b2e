' A horizontal 0 to 100 slider whose only position state is the knob offset x in pixels. Mouse
' down and drag move x to the pointer. The value property and the painted label derive the number
' from x through CalculValue, while Setvalue turns a number back into x; both use a track of Width
' - 15 pixels. ValueChanged is raised on mouse down only, not while dragging or on release.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Windows.Forms

<DefaultEvent("ValueChanged")>
Friend Class BasicVolume
    Inherits Control

    Public Event ValueChanged(sender As Object)
    Private IsDown As Boolean = False
    Private IsMouve As Boolean = False
    Private x As Integer = 1
    Private MouseState As MouseState
    Private Value_ As Integer = 50
    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)

        IsDown = True
        x = e.X
        RaiseEvent ValueChanged(Me)
        Invalidate()

    End Sub
    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If IsDown = True Then
            IsMouve = True
            x = e.X
        End If

        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        IsDown = False
        IsMouve = False
        Invalidate()
    End Sub

    ''' <summary>
    ''' Reads back through CalculValue from x, so after a set the getter can return a slightly
    ''' different number (see Setvalue).
    ''' </summary>
    Property value As Integer
        Get
            Return CalculValue()
        End Get
        Set(value As Integer)
            Value_ = value
            Setvalue(value)
            Invalidate()
        End Set
    End Property

    Public Sub New()
        MyBase.New
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
        Size = New Drawing.Size(100, 40)
        Font = New Drawing.Font("Arial", 11)
        BackColor = Drawing.Color.FromArgb(35, 30, 35)
        ForeColor = Drawing.Color.FromArgb(195, 230, 255)
        ' CheckForIllegalCrossThreadCalls is a shared Control property, so this setting applies to
        ' every control in the process.
        CheckForIllegalCrossThreadCalls = False


    End Sub
    Protected Overrides Sub OnPaint(e As PaintEventArgs)


        Dim G As Graphics = e.Graphics

        With G

            .SmoothingMode = SmoothingMode.HighQuality
            .Clear(Drawing.Color.FromArgb(56, 54, 53))
            Dim LinePen As New Pen(Drawing.Color.FromArgb(91, 192, 248), 4)
            Dim LineColor As New SolidBrush(Drawing.Color.FromArgb(190, 91, 192, 248))

            ' While dragging, the knob's inner dot switches to solid DodgerBlue.
            If IsMouve = True Then
                LineColor.Dispose()
                LineColor = New SolidBrush(Color.DodgerBlue)
            End If

            Using LineBack As New Pen(Drawing.Color.FromArgb(60, 91, 192, 248), 4)

                LineBack.StartCap = LineCap.Round
                LineBack.EndCap = LineCap.Round
                LinePen.StartCap = LineCap.Round
                .DrawLine(LineBack, New Point(5, 16), New Point(Width - 5, 16))
                ' The knob is clamped to the track ends. Below 2 it sits at the left edge, and
                ' above Width - 16 it sits at Width - 15, so with Width 115 any x over 99 draws
                ' the knob at 100.
                If x < 2 Then
                    .FillEllipse(Brushes.White, New Rectangle(2, 9, 14, 14))
                    .FillEllipse(LineColor, New Rectangle(5, 12, 8, 8))
                    .DrawLine(LinePen, New Point(4, 16), New Point(4, 16))
                ElseIf x > Width - 16 Then
                    .FillEllipse(Brushes.White, New Rectangle(Width - 15, 9, 14, 14))
                    .FillEllipse(LineColor, New Rectangle(Width - 12, 12, 8, 8))
                    .DrawLine(LinePen, New Point(4, 16), New Point(Width - 15, 16))
                Else
                    .FillEllipse(Brushes.White, New Rectangle(x, 9, 14, 14))
                    .FillEllipse(LineColor, New Rectangle(x + 3, 12, 8, 8))
                    .DrawLine(LinePen, New Point(4, 16), New Point(x, 16))

                End If

                Dim Valuex As Integer = CalculValue()
                If Valuex >= 0 AndAlso Valuex <= 100 Then
                    .DrawString(CalculValue(), New Font("Segoe", 6.5F), Brushes.White, New Point(0, 0))
                ElseIf Valuex < 0 Then
                    .DrawString("0", New Font("Segoe", 6.5F), Brushes.White, New Point(0, 0))
                ElseIf Valuex > 100 Then
                    .DrawString("100", New Font("Segoe", 6.5F), Brushes.White, New Point(0, 0))
                End If
            End Using
            LinePen.Dispose() : LineColor.Dispose()

        End With


    End Sub

    Sub Setvalue(Value As Decimal)
        ' Maps 0 to 100 onto 0 to Width - 15 pixels. With Width 100 the factor is 0.85, and 50
        ' gives 42.5, which Convert.ToInt32 rounds to even, so x = 42.
        Dim PourCent As Decimal = Convert.ToDecimal((Width - 15) / 100)
        x = Convert.ToInt32(Value * PourCent)

        Invalidate()
    End Sub
    Private Function CalculValue() As Integer
        ' The inverse of Setvalue, clamped to 0 to 100: x = 42 on Width 100 gives 4200 / 85 =
        ' 49.4, stored as 49. A Width of exactly 15 makes the divisor zero, and converting the
        ' result to Integer throws.
        Dim Restx As Integer = x * 100 / (Width - 15)
        If Restx < 0 Then
            Restx = 0
        End If
        If Restx > 100 Then
            Restx = 100
        End If

        Return Restx
    End Function

End Class
