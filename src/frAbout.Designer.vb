<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frAbout
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Bloom33 As Bloom = New Bloom()
        Dim Bloom9 As Bloom = New Bloom()
        Dim Bloom10 As Bloom = New Bloom()
        Dim Bloom41 As Bloom = New Bloom()
        Dim Bloom42 As Bloom = New Bloom()
        Dim Bloom1 As Bloom = New Bloom()
        Dim Bloom2 As Bloom = New Bloom()
        Dim Bloom3 As Bloom = New Bloom()
        Dim Bloom22 As Bloom = New Bloom()
        Dim Bloom23 As Bloom = New Bloom()
        Dim Bloom5 As Bloom = New Bloom()
        Dim Bloom6 As Bloom = New Bloom()
        Me.BasicTheme1 = New Basic_Screen_Recorder.BasicTheme()
        Me.BasicLabel5 = New Basic_Screen_Recorder.BasicLabel()
        Me.BasicLogo1 = New Basic_Screen_Recorder.BasicLogo()
        Me.BtnOk = New Basic_Screen_Recorder.BasicButton()
        Me.BasicLabel4 = New Basic_Screen_Recorder.BasicLabel()
        Me.BasicLabel3 = New Basic_Screen_Recorder.BasicLabel()
        Me.BasicLabel2 = New Basic_Screen_Recorder.BasicLabel()
        Me.BasicLabel1 = New Basic_Screen_Recorder.BasicLabel()
        Me.BasicTheme1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BasicTheme1
        '
        Me.BasicTheme1.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Me.BasicTheme1.BorderStyle = System.Windows.Forms.FormBorderStyle.None
        Bloom33.Name = "Back"
        Bloom33.Value = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Bloom9.Name = "Line1"
        Bloom9.Value = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Bloom10.Name = "Line2"
        Bloom10.Value = System.Drawing.Color.FromArgb(CType(CType(58, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(58, Byte), Integer))
        Bloom41.Name = "Border1"
        Bloom41.Value = System.Drawing.Color.FromArgb(CType(CType(58, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(58, Byte), Integer))
        Bloom42.Name = "Border2"
        Bloom42.Value = System.Drawing.Color.Black
        Me.BasicTheme1.Colors = New Bloom() {Bloom33, Bloom9, Bloom10, Bloom41, Bloom42}
        Me.BasicTheme1.Controls.Add(Me.BasicLabel5)
        Me.BasicTheme1.Controls.Add(Me.BasicLogo1)
        Me.BasicTheme1.Controls.Add(Me.BtnOk)
        Me.BasicTheme1.Controls.Add(Me.BasicLabel4)
        Me.BasicTheme1.Controls.Add(Me.BasicLabel3)
        Me.BasicTheme1.Controls.Add(Me.BasicLabel2)
        Me.BasicTheme1.Controls.Add(Me.BasicLabel1)
        Me.BasicTheme1.Customization = "KSkp/xkZGf86Ojr/Ojo6/wAAAP8="
        Me.BasicTheme1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BasicTheme1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.BasicTheme1.Image = Nothing
        Me.BasicTheme1.Location = New System.Drawing.Point(0, 0)
        Me.BasicTheme1.Movable = True
        Me.BasicTheme1.Name = "BasicTheme1"
        Me.BasicTheme1.NoRounding = False
        Me.BasicTheme1.Sizable = True
        Me.BasicTheme1.Size = New System.Drawing.Size(284, 282)
        Me.BasicTheme1.SmartBounds = True
        Me.BasicTheme1.TabIndex = 0
        Me.BasicTheme1.Text = "About"
        Me.BasicTheme1.TransparencyKey = System.Drawing.Color.Fuchsia
        '
        'BasicLabel5
        '
        Me.BasicLabel5.Colors = New Bloom(-1) {}
        Me.BasicLabel5.Customization = ""
        Me.BasicLabel5.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel5.Image = Nothing
        Me.BasicLabel5.Location = New System.Drawing.Point(27, 218)
        Me.BasicLabel5.Name = "BasicLabel5"
        Me.BasicLabel5.NoRounding = False
        Me.BasicLabel5.Size = New System.Drawing.Size(245, 19)
        Me.BasicLabel5.TabIndex = 9
        Me.BasicLabel5.Text = "ScreenRecorderLib v 5 by Jordan Vale"
        Me.BasicLabel5.Transparent = False
        '
        'BasicLogo1
        '
        Me.BasicLogo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(35, Byte), Integer))
        Me.BasicLogo1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BasicLogo1.Location = New System.Drawing.Point(96, 103)
        Me.BasicLogo1.Name = "BasicLogo1"
        Me.BasicLogo1.Size = New System.Drawing.Size(54, 55)
        Me.BasicLogo1.TabIndex = 8
        Me.BasicLogo1.Text = "BasicLogo1"
        '
        'BtnOk
        '
        Bloom1.Name = "DownGradient1"
        Bloom1.Value = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Bloom2.Name = "DownGradient2"
        Bloom2.Value = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Bloom3.Name = "NoneGradient1"
        Bloom3.Value = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Bloom22.Name = "NoneGradient2"
        Bloom22.Value = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Bloom23.Name = "Text"
        Bloom23.Value = System.Drawing.Color.White
        Bloom5.Name = "Border1"
        Bloom5.Value = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Bloom6.Name = "Border2"
        Bloom6.Value = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.BtnOk.Colors = New Bloom() {Bloom1, Bloom2, Bloom3, Bloom22, Bloom23, Bloom5, Bloom6}
        Me.BtnOk.Customization = "KSkp/zMzM/8zMzP/KSkp//////////8MGRkZ/w=="
        Me.BtnOk.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BtnOk.Image = Nothing
        Me.BtnOk.Location = New System.Drawing.Point(70, 244)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.NoRounding = False
        Me.BtnOk.Size = New System.Drawing.Size(128, 32)
        Me.BtnOk.TabIndex = 4
        Me.BtnOk.Text = "Ok"
        Me.BtnOk.Transparent = False
        '
        'BasicLabel4
        '
        Me.BasicLabel4.Colors = New Bloom(-1) {}
        Me.BasicLabel4.Customization = ""
        Me.BasicLabel4.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel4.Image = Nothing
        Me.BasicLabel4.Location = New System.Drawing.Point(37, 162)
        Me.BasicLabel4.Name = "BasicLabel4"
        Me.BasicLabel4.NoRounding = False
        Me.BasicLabel4.Size = New System.Drawing.Size(204, 23)
        Me.BasicLabel4.TabIndex = 3
        Me.BasicLabel4.Text = "Email : support@northwind-apps.example"
        Me.BasicLabel4.Transparent = False
        '
        'BasicLabel3
        '
        Me.BasicLabel3.Colors = New Bloom(-1) {}
        Me.BasicLabel3.Customization = ""
        Me.BasicLabel3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel3.Image = Nothing
        Me.BasicLabel3.Location = New System.Drawing.Point(42, 189)
        Me.BasicLabel3.Name = "BasicLabel3"
        Me.BasicLabel3.NoRounding = False
        Me.BasicLabel3.Size = New System.Drawing.Size(192, 23)
        Me.BasicLabel3.TabIndex = 2
        Me.BasicLabel3.Text = "WebSite : www.northwind-apps.example"
        Me.BasicLabel3.Transparent = False
        '
        'BasicLabel2
        '
        Me.BasicLabel2.Colors = New Bloom(-1) {}
        Me.BasicLabel2.Customization = ""
        Me.BasicLabel2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel2.Image = Nothing
        Me.BasicLabel2.Location = New System.Drawing.Point(156, 65)
        Me.BasicLabel2.Name = "BasicLabel2"
        Me.BasicLabel2.NoRounding = False
        Me.BasicLabel2.Size = New System.Drawing.Size(61, 23)
        Me.BasicLabel2.TabIndex = 1
        Me.BasicLabel2.Text = "V : 1.0.0.0"
        Me.BasicLabel2.Transparent = False
        '
        'BasicLabel1
        '
        Me.BasicLabel1.Colors = New Bloom(-1) {}
        Me.BasicLabel1.Customization = ""
        Me.BasicLabel1.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BasicLabel1.Image = Nothing
        Me.BasicLabel1.Location = New System.Drawing.Point(40, 45)
        Me.BasicLabel1.Name = "BasicLabel1"
        Me.BasicLabel1.NoRounding = False
        Me.BasicLabel1.Size = New System.Drawing.Size(201, 23)
        Me.BasicLabel1.TabIndex = 0
        Me.BasicLabel1.Text = "Basic Screen Recorder"
        Me.BasicLabel1.Transparent = False
        '
        'frAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 282)
        Me.Controls.Add(Me.BasicTheme1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frAbout"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frAbout"
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.BasicTheme1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BasicTheme1 As BasicTheme
    Friend WithEvents BtnOk As BasicButton
    Friend WithEvents BasicLabel4 As BasicLabel
    Friend WithEvents BasicLabel3 As BasicLabel
    Friend WithEvents BasicLabel2 As BasicLabel
    Friend WithEvents BasicLabel1 As BasicLabel
    Friend WithEvents BasicLogo1 As BasicLogo
    Friend WithEvents BasicLabel5 As BasicLabel
End Class
