<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmDrawRectangle
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DownGradient1 As Bloom = New Bloom()
        Dim DownGradient2 As Bloom = New Bloom()
        Dim NoneGradient1 As Bloom = New Bloom()
        Dim NoneGradient2 As Bloom = New Bloom()
        Dim Text As Bloom = New Bloom()
        Dim Border1 As Bloom = New Bloom()
        Dim Border2 As Bloom = New Bloom()
        Me.BasicButton1 = New Basic_Screen_Recorder.BasicButton()
        Me.SuspendLayout()
        '
        'DownGradient1
        '
        DownGradient1.Name = "DownGradient1"
        DownGradient1.Value = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        '
        'DownGradient2
        '
        DownGradient2.Name = "DownGradient2"
        DownGradient2.Value = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        '
        'NoneGradient1
        '
        NoneGradient1.Name = "NoneGradient1"
        NoneGradient1.Value = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        '
        'NoneGradient2
        '
        NoneGradient2.Name = "NoneGradient2"
        NoneGradient2.Value = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        '
        'Text
        '
        Text.Name = "Text"
        Text.Value = System.Drawing.Color.White
        '
        'Border1
        '
        Border1.Name = "Border1"
        Border1.Value = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        '
        'Border2
        '
        Border2.Name = "Border2"
        Border2.Value = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        '
        'BasicButton1
        '
        Me.BasicButton1.Colors = New Basic_Screen_Recorder.Bloom() {DownGradient1, DownGradient2, NoneGradient1, NoneGradient2, Text, Border1, Border2}
        Me.BasicButton1.Customization = "KSkp/zMzM/8zMzP/KSkp//////////8MGRkZ/w=="
        Me.BasicButton1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicButton1.Image = Nothing
        Me.BasicButton1.Location = New System.Drawing.Point(118, 12)
        Me.BasicButton1.Name = "BasicButton1"
        Me.BasicButton1.NoRounding = False
        Me.BasicButton1.Size = New System.Drawing.Size(93, 24)
        Me.BasicButton1.TabIndex = 0
        Me.BasicButton1.Text = "Save"
        Me.BasicButton1.Transparent = False
        '
        'FrmDrawRectangle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(213, 127)
        Me.Controls.Add(Me.BasicButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmDrawRectangle"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmDrawRectangle"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BasicButton1 As BasicButton
End Class
