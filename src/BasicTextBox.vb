''' <summary>
''' A text box inside the theme's frame: a borderless TextBox hosted inside, so typing, MaxLength
''' and ReadOnly behave as in any text box, and Text is the hosted box's text.
''' </summary>
Class BasicTextBox
    Inherits ThemeControl152

    Private WithEvents Box As New TextBox With {.BorderStyle = Windows.Forms.BorderStyle.None}
    Private P1, P2 As Pen

    Public Sub New()
        ' The same order as the designer's colours, which Customization follows.
        SetColor("Text", Color.White)
        SetColor("Back", Color.Black)
        SetColor("Border1", Color.Black)
        SetColor("Border2", Color.FromArgb(90, 90, 90))
        Controls.Add(Box)
        Size = New Size(120, 24)
    End Sub

    Public Overrides Property Text As String
        Get
            Return Box.Text
        End Get
        Set(value As String)
            Box.Text = value
        End Set
    End Property

    Property MaxLength As Integer
        Get
            Return Box.MaxLength
        End Get
        Set(value As Integer)
            Box.MaxLength = value
        End Set
    End Property

    Property [ReadOnly] As Boolean
        Get
            Return Box.ReadOnly
        End Get
        Set(value As Boolean)
            Box.ReadOnly = value
        End Set
    End Property

    Property Multiline As Boolean
        Get
            Return Box.Multiline
        End Get
        Set(value As Boolean)
            Box.Multiline = value
            LayoutBox()
        End Set
    End Property

    Property TextAlign As HorizontalAlignment
        Get
            Return Box.TextAlign
        End Get
        Set(value As HorizontalAlignment)
            Box.TextAlign = value
        End Set
    End Property

    Property UseSystemPasswordChar As Boolean
        Get
            Return Box.UseSystemPasswordChar
        End Get
        Set(value As Boolean)
            Box.UseSystemPasswordChar = value
        End Set
    End Property

    ''' <summary>
    ''' The box sits 5 pixels in from the sides, centred in the height, or filling it when
    ''' multiline.
    ''' </summary>
    Private Sub LayoutBox()
        Box.Width = Math.Max(0, Width - 10)
        If Box.Multiline Then Box.Height = Math.Max(0, Height - 10)
        Box.Location = New Point(5, (Height - Box.Height) \ 2)
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        LayoutBox()
        MyBase.OnResize(e)
    End Sub

    Protected Overrides Sub OnFontChanged(e As EventArgs)
        Box.Font = Font
        LayoutBox()
        MyBase.OnFontChanged(e)
    End Sub

    Protected Overrides Sub ColorHook()
        Box.ForeColor = GetColor("Text")
        Box.BackColor = GetColor("Back")
        P1 = New Pen(GetColor("Border1"))
        P2 = New Pen(GetColor("Border2"))
    End Sub

    Protected Overrides Sub PaintHook()
        G.Clear(GetColor("Back"))
        DrawBorders(P1, 1)
        DrawBorders(P2)
    End Sub
End Class
