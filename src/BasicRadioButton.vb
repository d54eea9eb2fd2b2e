''' <summary>
''' A themed radio button. Checking it unchecks the other radio buttons of its parent, so a group
''' is one parent; CheckedChanged is raised on every change of Checked, by a click or by code.
''' </summary>
Class BasicRadioButton
    Inherits ThemeControl152

    Public Event CheckedChanged(sender As Object)

    Private _Checked As Boolean
    Private Dot As SolidBrush
    Private Ring As Pen

    Public Sub New()
        SetColor("Text", Color.Black)
    End Sub

    ''' <summary>
    ''' The new value is stored before the others are unchecked, so every handler of the group,
    ''' theirs first and then this one's, sees the group already updated.
    ''' </summary>
    Property Checked As Boolean
        Get
            Return _Checked
        End Get
        Set(value As Boolean)
            If value = _Checked Then Exit Property
            _Checked = value
            If value AndAlso Parent IsNot Nothing Then
                For Each C As Control In Parent.Controls
                    If C IsNot Me AndAlso TypeOf C Is BasicRadioButton Then DirectCast(C, BasicRadioButton).Checked = False
                Next
            End If
            Invalidate()
            RaiseEvent CheckedChanged(Me)
        End Set
    End Property

    Protected Overrides Sub OnClick(e As EventArgs)
        Checked = True
        MyBase.OnClick(e)
    End Sub

    Protected Overrides Sub ColorHook()
        ' Text is the colour of the dot, drawn on the light circle.
        Dot = New SolidBrush(GetColor("Text"))
        Ring = New Pen(Color.FromArgb(25, 25, 25))
    End Sub

    Protected Overrides Sub PaintHook()
        Dim Circle As New Rectangle(1, (Height - 14) \ 2, 13, 13)
        Using B As New Drawing2D.LinearGradientBrush(Circle, Color.FromArgb(234, 224, 218), Color.FromArgb(160, 160, 160), 90.0F)
            G.FillEllipse(B, Circle)
        End Using
        G.DrawEllipse(Ring, Circle)
        If _Checked Then
            Circle.Inflate(-3, -3)
            G.FillEllipse(Dot, Circle)
        End If
        ' The caption takes the ForeColor, which comes from the form unless set.
        Using B As New SolidBrush(If(State = MouseState.Block, Color.Gray, ForeColor))
            DrawText(B, HorizontalAlignment.Left, 18, 0)
        End Using
    End Sub
End Class
