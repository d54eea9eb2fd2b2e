<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Frmain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Bloom1 As Bloom = New Bloom()
        Dim Bloom2 As Bloom = New Bloom()
        Dim Bloom30 As Bloom = New Bloom()
        Dim Bloom31 As Bloom = New Bloom()
        Dim Bloom3 As Bloom = New Bloom()
        Dim Bloom4 As Bloom = New Bloom()
        Dim Bloom5 As Bloom = New Bloom()
        Dim Bloom6 As Bloom = New Bloom()
        Dim Bloom7 As Bloom = New Bloom()
        Dim Bloom8 As Bloom = New Bloom()
        Dim Bloom9 As Bloom = New Bloom()
        Dim Bloom10 As Bloom = New Bloom()
        Dim Bloom11 As Bloom = New Bloom()
        Dim Bloom12 As Bloom = New Bloom()
        Dim Bloom13 As Bloom = New Bloom()
        Dim Bloom14 As Bloom = New Bloom()
        Dim Bloom38 As Bloom = New Bloom()
        Dim Bloom39 As Bloom = New Bloom()
        Dim Bloom40 As Bloom = New Bloom()
        Dim Bloom41 As Bloom = New Bloom()
        Dim Bloom15 As Bloom = New Bloom()
        Dim Bloom16 As Bloom = New Bloom()
        Dim Bloom17 As Bloom = New Bloom()
        Dim Bloom18 As Bloom = New Bloom()
        Dim Bloom19 As Bloom = New Bloom()
        Dim Bloom20 As Bloom = New Bloom()
        Dim Bloom21 As Bloom = New Bloom()
        Dim Bloom22 As Bloom = New Bloom()
        Dim Bloom23 As Bloom = New Bloom()
        Dim Bloom24 As Bloom = New Bloom()
        Dim Bloom25 As Bloom = New Bloom()
        Dim Bloom42 As Bloom = New Bloom()
        Dim Bloom43 As Bloom = New Bloom()
        Dim Bloom44 As Bloom = New Bloom()
        Dim Bloom45 As Bloom = New Bloom()
        Dim Bloom46 As Bloom = New Bloom()
        Dim Bloom47 As Bloom = New Bloom()
        Dim Bloom48 As Bloom = New Bloom()
        Dim Bloom50 As Bloom = New Bloom()
        Dim Bloom51 As Bloom = New Bloom()
        Dim Bloom49 As Bloom = New Bloom()
        Dim Bloom26 As Bloom = New Bloom()
        Dim Bloom27 As Bloom = New Bloom()
        Dim Bloom28 As Bloom = New Bloom()
        Dim Bloom52 As Bloom = New Bloom()
        Dim Bloom53 As Bloom = New Bloom()
        Dim Bloom54 As Bloom = New Bloom()
        Dim Bloom55 As Bloom = New Bloom()
        Dim Bloom56 As Bloom = New Bloom()
        Dim Bloom57 As Bloom = New Bloom()
        Dim Bloom58 As Bloom = New Bloom()
        Dim Bloom59 As Bloom = New Bloom()
        Dim Bloom60 As Bloom = New Bloom()
        Dim Bloom61 As Bloom = New Bloom()
        Dim Bloom62 As Bloom = New Bloom()
        Dim Bloom63 As Bloom = New Bloom()
        Dim Bloom64 As Bloom = New Bloom()
        Dim Bloom65 As Bloom = New Bloom()
        Dim Bloom66 As Bloom = New Bloom()
        Dim Bloom67 As Bloom = New Bloom()
        Dim Bloom68 As Bloom = New Bloom()
        Dim Bloom69 As Bloom = New Bloom()
        Dim Bloom70 As Bloom = New Bloom()
        Dim Bloom71 As Bloom = New Bloom()
        Dim Bloom72 As Bloom = New Bloom()
        Dim Bloom29 As Bloom = New Bloom()
        Dim Bloom32 As Bloom = New Bloom()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frmain))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BasicTheme1 = New Basic_Screen_Recorder.BasicTheme()
        Me.BasicControl2 = New Basic_Screen_Recorder.BasicControl()
        Me.BasicControl1 = New Basic_Screen_Recorder.BasicControl()
        Me.BasicTabControl1 = New Basic_Screen_Recorder.BasicTabControl()
        Me.TabRecord = New System.Windows.Forms.TabPage()
        Me.LblDimensions = New Basic_Screen_Recorder.BasicLabel()
        Me.BasicLabel1 = New Basic_Screen_Recorder.BasicLabel()
        Me.FolderToSave = New Basic_Screen_Recorder.BasicTextBox()
        Me.BtnSelectDir = New Basic_Screen_Recorder.BasicButton()
        Me.BasicRoundButton1 = New Basic_Screen_Recorder.BasicRoundButton()
        Me.ComBoArea = New Basic_Screen_Recorder.BasicDropDownComboBox()
        Me.TabCursor = New System.Windows.Forms.TabPage()
        Me.LeftClick_Color = New Basic_Screen_Recorder.BasicColor()
        Me.RightClick_Color = New Basic_Screen_Recorder.BasicColor()
        Me.BtnSelectCursor = New Basic_Screen_Recorder.BasicButton()
        Me.TxtCursorPath = New Basic_Screen_Recorder.BasicTextBox()
        Me.BasicLabel5 = New Basic_Screen_Recorder.BasicLabel()
        Me.BasicLabel4 = New Basic_Screen_Recorder.BasicLabel()
        Me.BasicLabel3 = New Basic_Screen_Recorder.BasicLabel()
        Me.BasicLabel2 = New Basic_Screen_Recorder.BasicLabel()
        Me.CustomCursor = New Basic_Screen_Recorder.BasicSwitch()
        Me.HighlightCursor = New Basic_Screen_Recorder.BasicSwitch()
        Me.ShowCursor = New Basic_Screen_Recorder.BasicSwitch()
        Me.TabWatermark = New System.Windows.Forms.TabPage()
        Me.WaterMark_Color = New Basic_Screen_Recorder.BasicColor()
        Me.BasicLabel7 = New Basic_Screen_Recorder.BasicLabel()
        Me.WatermarkOpacity = New Basic_Screen_Recorder.BasicTrackBar()
        Me.BtnSelectWatermark = New Basic_Screen_Recorder.BasicButton()
        Me.WaterText = New Basic_Screen_Recorder.BasicTextBox()
        Me.SetWaterText = New Basic_Screen_Recorder.BasicRadioButton()
        Me.Setwaterimage = New Basic_Screen_Recorder.BasicRadioButton()
        Me.BasicLabel6 = New Basic_Screen_Recorder.BasicLabel()
        Me.SetWatermark = New Basic_Screen_Recorder.BasicSwitch()
        Me.TabAudio = New System.Windows.Forms.TabPage()
        Me.Speaker_Volume = New Basic_Screen_Recorder.BasicVolume()
        Me.Microphone_volume = New Basic_Screen_Recorder.BasicVolume()
        Me.BasicLabel12 = New Basic_Screen_Recorder.BasicLabel()
        Me.Combo_Bitrate = New Basic_Screen_Recorder.BasicComboBox()
        Me.StereoChannels = New Basic_Screen_Recorder.BasicRadioButton()
        Me.Monochannels = New Basic_Screen_Recorder.BasicRadioButton()
        Me.BasicLabel11 = New Basic_Screen_Recorder.BasicLabel()
        Me.BasicLabel10 = New Basic_Screen_Recorder.BasicLabel()
        Me.BasicLabel9 = New Basic_Screen_Recorder.BasicLabel()
        Me.BasicLabel8 = New Basic_Screen_Recorder.BasicLabel()
        Me.Mouseclick_record = New Basic_Screen_Recorder.BasicSwitch()
        Me.Speaker_record = New Basic_Screen_Recorder.BasicSwitch()
        Me.Microphone_record = New Basic_Screen_Recorder.BasicSwitch()
        Me.TabDraw = New System.Windows.Forms.TabPage()
        Me.BtnStartDraw = New Basic_Screen_Recorder.BasicButton()
        Me.Line_Color = New Basic_Screen_Recorder.BasicColor()
        Me.Text_Color = New Basic_Screen_Recorder.BasicColor()
        Me.Fill_Color = New Basic_Screen_Recorder.BasicColor()
        Me.BasicLabel15 = New Basic_Screen_Recorder.BasicLabel()
        Me.FillGraphics = New Basic_Screen_Recorder.BasicSwitch()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Radio_Dashed = New Basic_Screen_Recorder.BasicRadioButton()
        Me.Radio_Solide = New Basic_Screen_Recorder.BasicRadioButton()
        Me.Radio_Arrow = New Basic_Screen_Recorder.BasicRadioButton()
        Me.Radio_Circle = New Basic_Screen_Recorder.BasicRadioButton()
        Me.Radio_Rectangle = New Basic_Screen_Recorder.BasicRadioButton()
        Me.BasicLabel14 = New Basic_Screen_Recorder.BasicLabel()
        Me.BasicLabel13 = New Basic_Screen_Recorder.BasicLabel()
        Me.TabGeneral = New System.Windows.Forms.TabPage()
        Me.BtnAbout = New Basic_Screen_Recorder.BasicButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BasicLabel21 = New Basic_Screen_Recorder.BasicLabel()
        Me.BasicLabel20 = New Basic_Screen_Recorder.BasicLabel()
        Me.BasicLabel22 = New Basic_Screen_Recorder.BasicLabel()
        Me.AutoUpdate = New Basic_Screen_Recorder.BasicSwitch()
        Me.ActiveHotkeys = New Basic_Screen_Recorder.BasicSwitch()
        Me.OpenFolder = New Basic_Screen_Recorder.BasicSwitch()
        Me.ShowTimer = New Basic_Screen_Recorder.BasicSwitch()
        Me.BasicLabel19 = New Basic_Screen_Recorder.BasicLabel()
        Me.BasicLabel18 = New Basic_Screen_Recorder.BasicLabel()
        Me.BasicLabel17 = New Basic_Screen_Recorder.BasicLabel()
        Me.BasicLabel16 = New Basic_Screen_Recorder.BasicLabel()
        Me.BasicTheme1.SuspendLayout()
        Me.BasicTabControl1.SuspendLayout()
        Me.TabRecord.SuspendLayout()
        Me.TabCursor.SuspendLayout()
        Me.TabWatermark.SuspendLayout()
        Me.TabAudio.SuspendLayout()
        Me.TabDraw.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabGeneral.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'BasicTheme1
        '
        Me.BasicTheme1.BackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Me.BasicTheme1.BorderStyle = System.Windows.Forms.FormBorderStyle.None
        Bloom1.Name = "Back"
        Bloom1.Value = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Bloom2.Name = "Line1"
        Bloom2.Value = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Bloom30.Name = "Line2"
        Bloom30.Value = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Bloom31.Name = "Border1"
        Bloom31.Value = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Bloom3.Name = "Border2"
        Bloom3.Value = System.Drawing.Color.FromArgb(CType(CType(58, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(58, Byte), Integer))
        Me.BasicTheme1.Colors = New Bloom() {Bloom1, Bloom2, Bloom30, Bloom31, Bloom3}
        Me.BasicTheme1.Controls.Add(Me.BasicControl2)
        Me.BasicTheme1.Controls.Add(Me.BasicControl1)
        Me.BasicTheme1.Controls.Add(Me.BasicTabControl1)
        Me.BasicTheme1.Customization = "KSkp/xkZGf8pKSn/GRkZ/zo6Ov8="
        Me.BasicTheme1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BasicTheme1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.BasicTheme1.Image = Nothing
        Me.BasicTheme1.Location = New System.Drawing.Point(0, 0)
        Me.BasicTheme1.Movable = True
        Me.BasicTheme1.Name = "BasicTheme1"
        Me.BasicTheme1.NoRounding = False
        Me.BasicTheme1.Sizable = False
        Me.BasicTheme1.Size = New System.Drawing.Size(459, 201)
        Me.BasicTheme1.SmartBounds = True
        Me.BasicTheme1.TabIndex = 0
        Me.BasicTheme1.Text = "Basic Screen Recorder"
        Me.BasicTheme1.TransparencyKey = System.Drawing.Color.Fuchsia
        '
        'BasicControl2
        '
        Bloom4.Name = "Text"
        Bloom4.Value = System.Drawing.Color.White
        Me.BasicControl2.Colors = New Bloom() {Bloom4}
        Me.BasicControl2.Customization = "/////w=="
        Me.BasicControl2.Font = New System.Drawing.Font("Marlett", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BasicControl2.Image = Nothing
        Me.BasicControl2.Location = New System.Drawing.Point(415, 6)
        Me.BasicControl2.Name = "BasicControl2"
        Me.BasicControl2.NoRounding = False
        Me.BasicControl2.Size = New System.Drawing.Size(16, 16)
        Me.BasicControl2.TabIndex = 2
        Me.BasicControl2.Text = "0"
        Me.BasicControl2.Transparent = False
        '
        'BasicControl1
        '
        Bloom5.Name = "Text"
        Bloom5.Value = System.Drawing.Color.White
        Me.BasicControl1.Colors = New Bloom() {Bloom5}
        Me.BasicControl1.Customization = "/////w=="
        Me.BasicControl1.Font = New System.Drawing.Font("Marlett", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BasicControl1.Image = Nothing
        Me.BasicControl1.Location = New System.Drawing.Point(435, 6)
        Me.BasicControl1.Name = "BasicControl1"
        Me.BasicControl1.NoRounding = False
        Me.BasicControl1.Size = New System.Drawing.Size(16, 16)
        Me.BasicControl1.TabIndex = 1
        Me.BasicControl1.Text = "r"
        Me.BasicControl1.Transparent = False
        '
        'BasicTabControl1
        '
        Me.BasicTabControl1.Controls.Add(Me.TabRecord)
        Me.BasicTabControl1.Controls.Add(Me.TabCursor)
        Me.BasicTabControl1.Controls.Add(Me.TabWatermark)
        Me.BasicTabControl1.Controls.Add(Me.TabAudio)
        Me.BasicTabControl1.Controls.Add(Me.TabDraw)
        Me.BasicTabControl1.Controls.Add(Me.TabGeneral)
        Me.BasicTabControl1.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.BasicTabControl1.ItemSize = New System.Drawing.Size(0, 34)
        Me.BasicTabControl1.Location = New System.Drawing.Point(3, 32)
        Me.BasicTabControl1.Name = "BasicTabControl1"
        Me.BasicTabControl1.Padding = New System.Drawing.Point(12, 0)
        Me.BasicTabControl1.SelectedIndex = 0
        Me.BasicTabControl1.Size = New System.Drawing.Size(449, 166)
        Me.BasicTabControl1.TabIndex = 0
        '
        'TabRecord
        '
        Me.TabRecord.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.TabRecord.Controls.Add(Me.LblDimensions)
        Me.TabRecord.Controls.Add(Me.BasicLabel1)
        Me.TabRecord.Controls.Add(Me.FolderToSave)
        Me.TabRecord.Controls.Add(Me.BtnSelectDir)
        Me.TabRecord.Controls.Add(Me.BasicRoundButton1)
        Me.TabRecord.Controls.Add(Me.ComBoArea)
        Me.TabRecord.Location = New System.Drawing.Point(4, 38)
        Me.TabRecord.Name = "TabRecord"
        Me.TabRecord.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRecord.Size = New System.Drawing.Size(441, 124)
        Me.TabRecord.TabIndex = 0
        Me.TabRecord.Text = "Record"
        '
        'LblDimensions
        '
        Me.LblDimensions.Colors = New Bloom(-1) {}
        Me.LblDimensions.Customization = ""
        Me.LblDimensions.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LblDimensions.Image = Nothing
        Me.LblDimensions.Location = New System.Drawing.Point(235, 47)
        Me.LblDimensions.Name = "LblDimensions"
        Me.LblDimensions.NoRounding = False
        Me.LblDimensions.Size = New System.Drawing.Size(78, 18)
        Me.LblDimensions.TabIndex = 6
        Me.LblDimensions.Text = "..."
        Me.LblDimensions.Transparent = False
        '
        'BasicLabel1
        '
        Me.BasicLabel1.Colors = New Bloom(-1) {}
        Me.BasicLabel1.Customization = ""
        Me.BasicLabel1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel1.Image = Nothing
        Me.BasicLabel1.Location = New System.Drawing.Point(6, 73)
        Me.BasicLabel1.Name = "BasicLabel1"
        Me.BasicLabel1.NoRounding = False
        Me.BasicLabel1.Size = New System.Drawing.Size(104, 22)
        Me.BasicLabel1.TabIndex = 4
        Me.BasicLabel1.Text = "Save video to :"
        Me.BasicLabel1.Transparent = False
        '
        'FolderToSave
        '
        Bloom38.Name = "Text"
        Bloom38.Value = System.Drawing.Color.White
        Bloom39.Name = "Back"
        Bloom39.Value = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Bloom40.Name = "Border1"
        Bloom40.Value = System.Drawing.Color.Black
        Bloom41.Name = "Border2"
        Bloom41.Value = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.FolderToSave.Colors = New Bloom() {Bloom38, Bloom39, Bloom40, Bloom41}
        Me.FolderToSave.Customization = "/////wAAAP8AAAD/Wlpa/w=="
        Me.FolderToSave.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.FolderToSave.Image = Nothing
        Me.FolderToSave.Location = New System.Drawing.Point(6, 96)
        Me.FolderToSave.MaxLength = 32767
        Me.FolderToSave.Multiline = False
        Me.FolderToSave.Name = "FolderToSave"
        Me.FolderToSave.NoRounding = False
        Me.FolderToSave.ReadOnly = True
        Me.FolderToSave.Size = New System.Drawing.Size(326, 24)
        Me.FolderToSave.TabIndex = 3
        Me.FolderToSave.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.FolderToSave.Transparent = False
        Me.FolderToSave.UseSystemPasswordChar = False
        '
        'BtnSelectDir
        '
        Bloom6.Name = "DownGradient1"
        Bloom6.Value = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Bloom7.Name = "DownGradient2"
        Bloom7.Value = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Bloom8.Name = "NoneGradient1"
        Bloom8.Value = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Bloom9.Name = "NoneGradient2"
        Bloom9.Value = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Bloom10.Name = "Text"
        Bloom10.Value = System.Drawing.Color.White
        Bloom11.Name = "Border1"
        Bloom11.Value = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Bloom12.Name = "Border2"
        Bloom12.Value = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.BtnSelectDir.Colors = New Bloom() {Bloom6, Bloom7, Bloom8, Bloom9, Bloom10, Bloom11, Bloom12}
        Me.BtnSelectDir.Customization = "KSkp/zMzM/8zMzP/KSkp//////////8MGRkZ/w=="
        Me.BtnSelectDir.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.BtnSelectDir.Image = Nothing
        Me.BtnSelectDir.Location = New System.Drawing.Point(338, 95)
        Me.BtnSelectDir.Name = "BtnSelectDir"
        Me.BtnSelectDir.NoRounding = False
        Me.BtnSelectDir.Size = New System.Drawing.Size(97, 25)
        Me.BtnSelectDir.TabIndex = 2
        Me.BtnSelectDir.Text = "Select Direcroty"
        Me.BtnSelectDir.Transparent = False
        '
        'BasicRoundButton1
        '
        Me.BasicRoundButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(35, Byte), Integer))
        Me.BasicRoundButton1.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.BasicRoundButton1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BasicRoundButton1.Location = New System.Drawing.Point(338, 3)
        Me.BasicRoundButton1.Name = "BasicRoundButton1"
        Me.BasicRoundButton1.Size = New System.Drawing.Size(86, 86)
        Me.BasicRoundButton1.Status = Basic_Screen_Recorder.BasicRoundButton.RecordStatus.None
        Me.BasicRoundButton1.TabIndex = 1
        Me.BasicRoundButton1.Text = "BasicRoundButton1"
        '
        'ComBoArea
        '
        Me.ComBoArea.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComBoArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComBoArea.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Bold)
        Me.ComBoArea.FormattingEnabled = True
        Me.ComBoArea.ItemHeight = 60
        Me.ComBoArea.Items.AddRange(New Object() {"Full Screen", "Custom Screen", "Active window"})
        Me.ComBoArea.Location = New System.Drawing.Point(6, 3)
        Me.ComBoArea.Name = "ComBoArea"
        Me.ComBoArea.Size = New System.Drawing.Size(314, 66)
        Me.ComBoArea.TabIndex = 0
        '
        'TabCursor
        '
        Me.TabCursor.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.TabCursor.Controls.Add(Me.LeftClick_Color)
        Me.TabCursor.Controls.Add(Me.RightClick_Color)
        Me.TabCursor.Controls.Add(Me.BtnSelectCursor)
        Me.TabCursor.Controls.Add(Me.TxtCursorPath)
        Me.TabCursor.Controls.Add(Me.BasicLabel5)
        Me.TabCursor.Controls.Add(Me.BasicLabel4)
        Me.TabCursor.Controls.Add(Me.BasicLabel3)
        Me.TabCursor.Controls.Add(Me.BasicLabel2)
        Me.TabCursor.Controls.Add(Me.CustomCursor)
        Me.TabCursor.Controls.Add(Me.HighlightCursor)
        Me.TabCursor.Controls.Add(Me.ShowCursor)
        Me.TabCursor.Location = New System.Drawing.Point(4, 38)
        Me.TabCursor.Name = "TabCursor"
        Me.TabCursor.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCursor.Size = New System.Drawing.Size(441, 124)
        Me.TabCursor.TabIndex = 1
        Me.TabCursor.Text = "Cursor"
        '
        'LeftClick_Color
        '
        Me.LeftClick_Color.BackColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.LeftClick_Color.Colors = New Bloom(-1) {}
        Me.LeftClick_Color.Customization = ""
        Me.LeftClick_Color.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LeftClick_Color.Image = Nothing
        Me.LeftClick_Color.Location = New System.Drawing.Point(222, 69)
        Me.LeftClick_Color.Name = "LeftClick_Color"
        Me.LeftClick_Color.NoRounding = False
        Me.LeftClick_Color.Size = New System.Drawing.Size(119, 16)
        Me.LeftClick_Color.TabIndex = 10
        Me.LeftClick_Color.Text = "Left Click Color"
        Me.LeftClick_Color.Transparent = False
        '
        'RightClick_Color
        '
        Me.RightClick_Color.BackColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.RightClick_Color.Colors = New Bloom(-1) {}
        Me.RightClick_Color.Customization = ""
        Me.RightClick_Color.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.RightClick_Color.Image = Nothing
        Me.RightClick_Color.Location = New System.Drawing.Point(222, 45)
        Me.RightClick_Color.Name = "RightClick_Color"
        Me.RightClick_Color.NoRounding = False
        Me.RightClick_Color.Size = New System.Drawing.Size(119, 16)
        Me.RightClick_Color.TabIndex = 9
        Me.RightClick_Color.Text = "Right Click Color"
        Me.RightClick_Color.Transparent = False
        '
        'BtnSelectCursor
        '
        Bloom13.Name = "DownGradient1"
        Bloom13.Value = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Bloom14.Name = "DownGradient2"
        Bloom14.Value = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Bloom15.Name = "NoneGradient1"
        Bloom15.Value = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Bloom16.Name = "NoneGradient2"
        Bloom16.Value = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Bloom17.Name = "Text"
        Bloom17.Value = System.Drawing.Color.White
        Bloom18.Name = "Border1"
        Bloom18.Value = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Bloom19.Name = "Border2"
        Bloom19.Value = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.BtnSelectCursor.Colors = New Bloom() {Bloom13, Bloom14, Bloom15, Bloom16, Bloom17, Bloom18, Bloom19}
        Me.BtnSelectCursor.Customization = "KSkp/zMzM/8zMzP/KSkp//////////8MGRkZ/w=="
        Me.BtnSelectCursor.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.BtnSelectCursor.Image = Nothing
        Me.BtnSelectCursor.Location = New System.Drawing.Point(338, 95)
        Me.BtnSelectCursor.Name = "BtnSelectCursor"
        Me.BtnSelectCursor.NoRounding = False
        Me.BtnSelectCursor.Size = New System.Drawing.Size(97, 25)
        Me.BtnSelectCursor.TabIndex = 8
        Me.BtnSelectCursor.Text = "Select Cursor"
        Me.BtnSelectCursor.Transparent = False
        '
        'TxtCursorPath
        '
        Bloom20.Name = "Text"
        Bloom20.Value = System.Drawing.Color.White
        Bloom21.Name = "Back"
        Bloom21.Value = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Bloom22.Name = "Border1"
        Bloom22.Value = System.Drawing.Color.Black
        Bloom23.Name = "Border2"
        Bloom23.Value = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.TxtCursorPath.Colors = New Bloom() {Bloom20, Bloom21, Bloom22, Bloom23}
        Me.TxtCursorPath.Customization = "/////wAAAP8AAAD/Wlpa/w=="
        Me.TxtCursorPath.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.TxtCursorPath.Image = Nothing
        Me.TxtCursorPath.Location = New System.Drawing.Point(6, 96)
        Me.TxtCursorPath.MaxLength = 32767
        Me.TxtCursorPath.Multiline = False
        Me.TxtCursorPath.Name = "TxtCursorPath"
        Me.TxtCursorPath.NoRounding = False
        Me.TxtCursorPath.ReadOnly = True
        Me.TxtCursorPath.Size = New System.Drawing.Size(326, 24)
        Me.TxtCursorPath.TabIndex = 7
        Me.TxtCursorPath.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TxtCursorPath.Transparent = False
        Me.TxtCursorPath.UseSystemPasswordChar = False
        '
        'BasicLabel5
        '
        Me.BasicLabel5.Colors = New Bloom(-1) {}
        Me.BasicLabel5.Customization = ""
        Me.BasicLabel5.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel5.Image = Nothing
        Me.BasicLabel5.Location = New System.Drawing.Point(6, 73)
        Me.BasicLabel5.Name = "BasicLabel5"
        Me.BasicLabel5.NoRounding = False
        Me.BasicLabel5.Size = New System.Drawing.Size(111, 18)
        Me.BasicLabel5.TabIndex = 6
        Me.BasicLabel5.Text = "Select cursor file :"
        Me.BasicLabel5.Transparent = False
        '
        'BasicLabel4
        '
        Me.BasicLabel4.Colors = New Bloom(-1) {}
        Me.BasicLabel4.Customization = ""
        Me.BasicLabel4.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel4.Image = Nothing
        Me.BasicLabel4.Location = New System.Drawing.Point(80, 47)
        Me.BasicLabel4.Name = "BasicLabel4"
        Me.BasicLabel4.NoRounding = False
        Me.BasicLabel4.Size = New System.Drawing.Size(113, 15)
        Me.BasicLabel4.TabIndex = 5
        Me.BasicLabel4.Text = "Custom Cursor"
        Me.BasicLabel4.Transparent = False
        '
        'BasicLabel3
        '
        Me.BasicLabel3.Colors = New Bloom(-1) {}
        Me.BasicLabel3.Customization = ""
        Me.BasicLabel3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel3.Image = Nothing
        Me.BasicLabel3.Location = New System.Drawing.Point(295, 13)
        Me.BasicLabel3.Name = "BasicLabel3"
        Me.BasicLabel3.NoRounding = False
        Me.BasicLabel3.Size = New System.Drawing.Size(113, 15)
        Me.BasicLabel3.TabIndex = 4
        Me.BasicLabel3.Text = "Highlight Cursor"
        Me.BasicLabel3.Transparent = False
        '
        'BasicLabel2
        '
        Me.BasicLabel2.Colors = New Bloom(-1) {}
        Me.BasicLabel2.Customization = ""
        Me.BasicLabel2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel2.Image = Nothing
        Me.BasicLabel2.Location = New System.Drawing.Point(80, 13)
        Me.BasicLabel2.Name = "BasicLabel2"
        Me.BasicLabel2.NoRounding = False
        Me.BasicLabel2.Size = New System.Drawing.Size(97, 15)
        Me.BasicLabel2.TabIndex = 3
        Me.BasicLabel2.Text = "Show Cursor"
        Me.BasicLabel2.Transparent = False
        '
        'CustomCursor
        '
        Me.CustomCursor.Checked = False
        Me.CustomCursor.Location = New System.Drawing.Point(6, 45)
        Me.CustomCursor.Name = "CustomCursor"
        Me.CustomCursor.Size = New System.Drawing.Size(70, 17)
        Me.CustomCursor.TabIndex = 2
        '
        'HighlightCursor
        '
        Me.HighlightCursor.Checked = True
        Me.HighlightCursor.Location = New System.Drawing.Point(222, 11)
        Me.HighlightCursor.Name = "HighlightCursor"
        Me.HighlightCursor.Size = New System.Drawing.Size(70, 17)
        Me.HighlightCursor.TabIndex = 1
        '
        'ShowCursor
        '
        Me.ShowCursor.Checked = True
        Me.ShowCursor.Location = New System.Drawing.Point(6, 11)
        Me.ShowCursor.Name = "ShowCursor"
        Me.ShowCursor.Size = New System.Drawing.Size(70, 17)
        Me.ShowCursor.TabIndex = 0
        '
        'TabWatermark
        '
        Me.TabWatermark.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.TabWatermark.Controls.Add(Me.WaterMark_Color)
        Me.TabWatermark.Controls.Add(Me.BasicLabel7)
        Me.TabWatermark.Controls.Add(Me.WatermarkOpacity)
        Me.TabWatermark.Controls.Add(Me.BtnSelectWatermark)
        Me.TabWatermark.Controls.Add(Me.WaterText)
        Me.TabWatermark.Controls.Add(Me.SetWaterText)
        Me.TabWatermark.Controls.Add(Me.Setwaterimage)
        Me.TabWatermark.Controls.Add(Me.BasicLabel6)
        Me.TabWatermark.Controls.Add(Me.SetWatermark)
        Me.TabWatermark.Location = New System.Drawing.Point(4, 38)
        Me.TabWatermark.Name = "TabWatermark"
        Me.TabWatermark.Size = New System.Drawing.Size(441, 124)
        Me.TabWatermark.TabIndex = 2
        Me.TabWatermark.Text = "Watermark"
        '
        'WaterMark_Color
        '
        Me.WaterMark_Color.BackColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.WaterMark_Color.Colors = New Bloom(-1) {}
        Me.WaterMark_Color.Customization = ""
        Me.WaterMark_Color.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.WaterMark_Color.Image = Nothing
        Me.WaterMark_Color.Location = New System.Drawing.Point(174, 78)
        Me.WaterMark_Color.Name = "WaterMark_Color"
        Me.WaterMark_Color.NoRounding = False
        Me.WaterMark_Color.Size = New System.Drawing.Size(79, 12)
        Me.WaterMark_Color.TabIndex = 9
        Me.WaterMark_Color.Text = "Text Color"
        Me.WaterMark_Color.Transparent = False
        '
        'BasicLabel7
        '
        Me.BasicLabel7.Colors = New Bloom(-1) {}
        Me.BasicLabel7.Customization = ""
        Me.BasicLabel7.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel7.Image = Nothing
        Me.BasicLabel7.Location = New System.Drawing.Point(174, 46)
        Me.BasicLabel7.Name = "BasicLabel7"
        Me.BasicLabel7.NoRounding = False
        Me.BasicLabel7.Size = New System.Drawing.Size(79, 19)
        Me.BasicLabel7.TabIndex = 8
        Me.BasicLabel7.Text = "Opacity :"
        Me.BasicLabel7.Transparent = False
        '
        'WatermarkOpacity
        '
        Bloom24.Name = "Text"
        Bloom24.Value = System.Drawing.Color.Black
        Bloom25.Name = "Border1"
        Bloom25.Value = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Bloom42.Name = "Border2"
        Bloom42.Value = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.WatermarkOpacity.Colors = New Bloom() {Bloom24, Bloom25, Bloom42}
        Me.WatermarkOpacity.Customization = "AAAA/////wwZGRn/"
        Me.WatermarkOpacity.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.WatermarkOpacity.Image = Nothing
        Me.WatermarkOpacity.Location = New System.Drawing.Point(259, 46)
        Me.WatermarkOpacity.Maximum = 10
        Me.WatermarkOpacity.Name = "WatermarkOpacity"
        Me.WatermarkOpacity.NoRounding = False
        Me.WatermarkOpacity.Size = New System.Drawing.Size(175, 18)
        Me.WatermarkOpacity.TabIndex = 7
        Me.WatermarkOpacity.Text = "BasicTrackBar1"
        Me.WatermarkOpacity.Transparent = False
        Me.WatermarkOpacity.Value = 5
        '
        'BtnSelectWatermark
        '
        Bloom43.Name = "DownGradient1"
        Bloom43.Value = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Bloom44.Name = "DownGradient2"
        Bloom44.Value = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Bloom45.Name = "NoneGradient1"
        Bloom45.Value = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Bloom46.Name = "NoneGradient2"
        Bloom46.Value = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Bloom47.Name = "Text"
        Bloom47.Value = System.Drawing.Color.White
        Bloom48.Name = "Border1"
        Bloom48.Value = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Bloom50.Name = "Border2"
        Bloom50.Value = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.BtnSelectWatermark.Colors = New Bloom() {Bloom43, Bloom44, Bloom45, Bloom46, Bloom47, Bloom48, Bloom50}
        Me.BtnSelectWatermark.Customization = "KSkp/zMzM/8zMzP/KSkp//////////8MGRkZ/w=="
        Me.BtnSelectWatermark.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.BtnSelectWatermark.Image = Nothing
        Me.BtnSelectWatermark.Location = New System.Drawing.Point(338, 95)
        Me.BtnSelectWatermark.Name = "BtnSelectWatermark"
        Me.BtnSelectWatermark.NoRounding = False
        Me.BtnSelectWatermark.Size = New System.Drawing.Size(97, 25)
        Me.BtnSelectWatermark.TabIndex = 6
        Me.BtnSelectWatermark.Text = "Select image"
        Me.BtnSelectWatermark.Transparent = False
        '
        'WaterText
        '
        Bloom51.Name = "Text"
        Bloom51.Value = System.Drawing.Color.White
        Bloom49.Name = "Back"
        Bloom49.Value = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Bloom26.Name = "Border1"
        Bloom26.Value = System.Drawing.Color.Black
        Bloom27.Name = "Border2"
        Bloom27.Value = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.WaterText.Colors = New Bloom() {Bloom51, Bloom49, Bloom26, Bloom27}
        Me.WaterText.Customization = "/////wAAAP8AAAD/Wlpa/w=="
        Me.WaterText.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.WaterText.Image = Nothing
        Me.WaterText.Location = New System.Drawing.Point(6, 96)
        Me.WaterText.MaxLength = 32767
        Me.WaterText.Multiline = False
        Me.WaterText.Name = "WaterText"
        Me.WaterText.NoRounding = False
        Me.WaterText.ReadOnly = False
        Me.WaterText.Size = New System.Drawing.Size(326, 24)
        Me.WaterText.TabIndex = 4
        Me.WaterText.Text = "Basic Screen Recorder"
        Me.WaterText.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.WaterText.Transparent = False
        Me.WaterText.UseSystemPasswordChar = False
        '
        'SetWaterText
        '
        Me.SetWaterText.Checked = True
        Bloom52.Name = "Text"
        Bloom52.Value = System.Drawing.Color.Black
        Me.SetWaterText.Colors = New Bloom() {Bloom52}
        Me.SetWaterText.Customization = "AAAA/w=="
        Me.SetWaterText.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.SetWaterText.Image = Nothing
        Me.SetWaterText.Location = New System.Drawing.Point(6, 71)
        Me.SetWaterText.Name = "SetWaterText"
        Me.SetWaterText.NoRounding = False
        Me.SetWaterText.Size = New System.Drawing.Size(124, 19)
        Me.SetWaterText.TabIndex = 3
        Me.SetWaterText.Text = "Watermark Text"
        Me.SetWaterText.Transparent = False
        '
        'Setwaterimage
        '
        Me.Setwaterimage.Checked = False
        Bloom53.Name = "Text"
        Bloom53.Value = System.Drawing.Color.Black
        Me.Setwaterimage.Colors = New Bloom() {Bloom53}
        Me.Setwaterimage.Customization = "AAAA/w=="
        Me.Setwaterimage.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Setwaterimage.Image = Nothing
        Me.Setwaterimage.Location = New System.Drawing.Point(6, 45)
        Me.Setwaterimage.Name = "Setwaterimage"
        Me.Setwaterimage.NoRounding = False
        Me.Setwaterimage.Size = New System.Drawing.Size(136, 20)
        Me.Setwaterimage.TabIndex = 2
        Me.Setwaterimage.Text = "Watermark image"
        Me.Setwaterimage.Transparent = False
        '
        'BasicLabel6
        '
        Me.BasicLabel6.Colors = New Bloom(-1) {}
        Me.BasicLabel6.Customization = ""
        Me.BasicLabel6.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel6.Image = Nothing
        Me.BasicLabel6.Location = New System.Drawing.Point(80, 10)
        Me.BasicLabel6.Name = "BasicLabel6"
        Me.BasicLabel6.NoRounding = False
        Me.BasicLabel6.Size = New System.Drawing.Size(101, 20)
        Me.BasicLabel6.TabIndex = 1
        Me.BasicLabel6.Text = "Add Watermark"
        Me.BasicLabel6.Transparent = False
        '
        'SetWatermark
        '
        Me.SetWatermark.Checked = False
        Me.SetWatermark.Location = New System.Drawing.Point(6, 11)
        Me.SetWatermark.Name = "SetWatermark"
        Me.SetWatermark.Size = New System.Drawing.Size(70, 17)
        Me.SetWatermark.TabIndex = 0
        '
        'TabAudio
        '
        Me.TabAudio.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.TabAudio.Controls.Add(Me.Speaker_Volume)
        Me.TabAudio.Controls.Add(Me.Microphone_volume)
        Me.TabAudio.Controls.Add(Me.BasicLabel12)
        Me.TabAudio.Controls.Add(Me.Combo_Bitrate)
        Me.TabAudio.Controls.Add(Me.StereoChannels)
        Me.TabAudio.Controls.Add(Me.Monochannels)
        Me.TabAudio.Controls.Add(Me.BasicLabel11)
        Me.TabAudio.Controls.Add(Me.BasicLabel10)
        Me.TabAudio.Controls.Add(Me.BasicLabel9)
        Me.TabAudio.Controls.Add(Me.BasicLabel8)
        Me.TabAudio.Controls.Add(Me.Mouseclick_record)
        Me.TabAudio.Controls.Add(Me.Speaker_record)
        Me.TabAudio.Controls.Add(Me.Microphone_record)
        Me.TabAudio.Location = New System.Drawing.Point(4, 38)
        Me.TabAudio.Name = "TabAudio"
        Me.TabAudio.Size = New System.Drawing.Size(441, 124)
        Me.TabAudio.TabIndex = 3
        Me.TabAudio.Text = "Audio"
        '
        'Speaker_Volume
        '
        Me.Speaker_Volume.BackColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(35, Byte), Integer))
        Me.Speaker_Volume.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.Speaker_Volume.ForeColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Speaker_Volume.Location = New System.Drawing.Point(250, 40)
        Me.Speaker_Volume.Name = "Speaker_Volume"
        Me.Speaker_Volume.Size = New System.Drawing.Size(175, 25)
        Me.Speaker_Volume.TabIndex = 14
        Me.Speaker_Volume.value = 1
        '
        'Microphone_volume
        '
        Me.Microphone_volume.BackColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(35, Byte), Integer))
        Me.Microphone_volume.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.Microphone_volume.ForeColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Microphone_volume.Location = New System.Drawing.Point(250, 4)
        Me.Microphone_volume.Name = "Microphone_volume"
        Me.Microphone_volume.Size = New System.Drawing.Size(175, 25)
        Me.Microphone_volume.TabIndex = 13
        Me.Microphone_volume.value = 1
        '
        'BasicLabel12
        '
        Me.BasicLabel12.Colors = New Bloom(-1) {}
        Me.BasicLabel12.Customization = ""
        Me.BasicLabel12.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel12.Image = Nothing
        Me.BasicLabel12.Location = New System.Drawing.Point(6, 96)
        Me.BasicLabel12.Name = "BasicLabel12"
        Me.BasicLabel12.NoRounding = False
        Me.BasicLabel12.Size = New System.Drawing.Size(54, 19)
        Me.BasicLabel12.TabIndex = 12
        Me.BasicLabel12.Text = "Bitrate :"
        Me.BasicLabel12.Transparent = False
        '
        'Combo_Bitrate
        '
        Me.Combo_Bitrate.BackColor = System.Drawing.Color.Transparent
        Me.Combo_Bitrate.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Combo_Bitrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Bitrate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Combo_Bitrate.ForeColor = System.Drawing.Color.Silver
        Me.Combo_Bitrate.FormattingEnabled = True
        Me.Combo_Bitrate.ItemHeight = 16
        Me.Combo_Bitrate.ItemHighlightColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.Combo_Bitrate.Items.AddRange(New Object() {"96 kbps", "128 kbps", "160 kbps", "192 kbps"})
        Me.Combo_Bitrate.Location = New System.Drawing.Point(70, 96)
        Me.Combo_Bitrate.Name = "Combo_Bitrate"
        Me.Combo_Bitrate.Size = New System.Drawing.Size(120, 22)
        Me.Combo_Bitrate.StartIndex = 0
        Me.Combo_Bitrate.TabIndex = 11
        '
        'StereoChannels
        '
        Me.StereoChannels.Checked = False
        Bloom54.Name = "Text"
        Bloom54.Value = System.Drawing.Color.Black
        Me.StereoChannels.Colors = New Bloom() {Bloom54}
        Me.StereoChannels.Customization = "AAAA/w=="
        Me.StereoChannels.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.StereoChannels.Image = Nothing
        Me.StereoChannels.Location = New System.Drawing.Point(358, 96)
        Me.StereoChannels.Name = "StereoChannels"
        Me.StereoChannels.NoRounding = False
        Me.StereoChannels.Size = New System.Drawing.Size(66, 19)
        Me.StereoChannels.TabIndex = 10
        Me.StereoChannels.Text = "Stereo"
        Me.StereoChannels.Transparent = False
        '
        'Monochannels
        '
        Me.Monochannels.Checked = True
        Bloom55.Name = "Text"
        Bloom55.Value = System.Drawing.Color.Black
        Me.Monochannels.Colors = New Bloom() {Bloom55}
        Me.Monochannels.Customization = "AAAA/w=="
        Me.Monochannels.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Monochannels.Image = Nothing
        Me.Monochannels.Location = New System.Drawing.Point(293, 96)
        Me.Monochannels.Name = "Monochannels"
        Me.Monochannels.NoRounding = False
        Me.Monochannels.Size = New System.Drawing.Size(58, 19)
        Me.Monochannels.TabIndex = 9
        Me.Monochannels.Text = "Mono"
        Me.Monochannels.Transparent = False
        '
        'BasicLabel11
        '
        Me.BasicLabel11.Colors = New Bloom(-1) {}
        Me.BasicLabel11.Customization = ""
        Me.BasicLabel11.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel11.Image = Nothing
        Me.BasicLabel11.Location = New System.Drawing.Point(226, 96)
        Me.BasicLabel11.Name = "BasicLabel11"
        Me.BasicLabel11.NoRounding = False
        Me.BasicLabel11.Size = New System.Drawing.Size(65, 19)
        Me.BasicLabel11.TabIndex = 8
        Me.BasicLabel11.Text = "Channels :"
        Me.BasicLabel11.Transparent = False
        '
        'BasicLabel10
        '
        Me.BasicLabel10.Colors = New Bloom(-1) {}
        Me.BasicLabel10.Customization = ""
        Me.BasicLabel10.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel10.Image = Nothing
        Me.BasicLabel10.Location = New System.Drawing.Point(80, 69)
        Me.BasicLabel10.Name = "BasicLabel10"
        Me.BasicLabel10.NoRounding = False
        Me.BasicLabel10.Size = New System.Drawing.Size(130, 17)
        Me.BasicLabel10.TabIndex = 5
        Me.BasicLabel10.Text = "Mouse click record"
        Me.BasicLabel10.Transparent = False
        '
        'BasicLabel9
        '
        Me.BasicLabel9.Colors = New Bloom(-1) {}
        Me.BasicLabel9.Customization = ""
        Me.BasicLabel9.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel9.Image = Nothing
        Me.BasicLabel9.Location = New System.Drawing.Point(80, 42)
        Me.BasicLabel9.Name = "BasicLabel9"
        Me.BasicLabel9.NoRounding = False
        Me.BasicLabel9.Size = New System.Drawing.Size(110, 17)
        Me.BasicLabel9.TabIndex = 4
        Me.BasicLabel9.Text = "Speaker record"
        Me.BasicLabel9.Transparent = False
        '
        'BasicLabel8
        '
        Me.BasicLabel8.Colors = New Bloom(-1) {}
        Me.BasicLabel8.Customization = ""
        Me.BasicLabel8.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel8.Image = Nothing
        Me.BasicLabel8.Location = New System.Drawing.Point(80, 13)
        Me.BasicLabel8.Name = "BasicLabel8"
        Me.BasicLabel8.NoRounding = False
        Me.BasicLabel8.Size = New System.Drawing.Size(122, 17)
        Me.BasicLabel8.TabIndex = 3
        Me.BasicLabel8.Text = "Microphone record"
        Me.BasicLabel8.Transparent = False
        '
        'Mouseclick_record
        '
        Me.Mouseclick_record.Checked = False
        Me.Mouseclick_record.Location = New System.Drawing.Point(6, 69)
        Me.Mouseclick_record.Name = "Mouseclick_record"
        Me.Mouseclick_record.Size = New System.Drawing.Size(70, 17)
        Me.Mouseclick_record.TabIndex = 2
        Me.Mouseclick_record.Text = "BasicSwitch3"
        '
        'Speaker_record
        '
        Me.Speaker_record.Checked = False
        Me.Speaker_record.Location = New System.Drawing.Point(6, 40)
        Me.Speaker_record.Name = "Speaker_record"
        Me.Speaker_record.Size = New System.Drawing.Size(70, 17)
        Me.Speaker_record.TabIndex = 1
        Me.Speaker_record.Text = "BasicSwitch2"
        '
        'Microphone_record
        '
        Me.Microphone_record.Checked = False
        Me.Microphone_record.Location = New System.Drawing.Point(6, 11)
        Me.Microphone_record.Name = "Microphone_record"
        Me.Microphone_record.Size = New System.Drawing.Size(70, 17)
        Me.Microphone_record.TabIndex = 0
        Me.Microphone_record.Text = "BasicSwitch1"
        '
        'TabDraw
        '
        Me.TabDraw.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.TabDraw.Controls.Add(Me.BtnStartDraw)
        Me.TabDraw.Controls.Add(Me.Line_Color)
        Me.TabDraw.Controls.Add(Me.Text_Color)
        Me.TabDraw.Controls.Add(Me.Fill_Color)
        Me.TabDraw.Controls.Add(Me.BasicLabel15)
        Me.TabDraw.Controls.Add(Me.FillGraphics)
        Me.TabDraw.Controls.Add(Me.Panel1)
        Me.TabDraw.Controls.Add(Me.Radio_Arrow)
        Me.TabDraw.Controls.Add(Me.Radio_Circle)
        Me.TabDraw.Controls.Add(Me.Radio_Rectangle)
        Me.TabDraw.Controls.Add(Me.BasicLabel14)
        Me.TabDraw.Controls.Add(Me.BasicLabel13)
        Me.TabDraw.Location = New System.Drawing.Point(4, 38)
        Me.TabDraw.Name = "TabDraw"
        Me.TabDraw.Size = New System.Drawing.Size(441, 124)
        Me.TabDraw.TabIndex = 4
        Me.TabDraw.Text = "Draw"
        '
        'BtnStartDraw
        '
        Bloom56.Name = "DownGradient1"
        Bloom56.Value = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Bloom57.Name = "DownGradient2"
        Bloom57.Value = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Bloom58.Name = "NoneGradient1"
        Bloom58.Value = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Bloom59.Name = "NoneGradient2"
        Bloom59.Value = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Bloom60.Name = "Text"
        Bloom60.Value = System.Drawing.Color.White
        Bloom61.Name = "Border1"
        Bloom61.Value = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Bloom62.Name = "Border2"
        Bloom62.Value = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.BtnStartDraw.Colors = New Bloom() {Bloom56, Bloom57, Bloom58, Bloom59, Bloom60, Bloom61, Bloom62}
        Me.BtnStartDraw.Customization = "KSkp/zMzM/8zMzP/KSkp//////////8MGRkZ/w=="
        Me.BtnStartDraw.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BtnStartDraw.Image = Nothing
        Me.BtnStartDraw.Location = New System.Drawing.Point(338, 95)
        Me.BtnStartDraw.Name = "BtnStartDraw"
        Me.BtnStartDraw.NoRounding = False
        Me.BtnStartDraw.Size = New System.Drawing.Size(97, 25)
        Me.BtnStartDraw.TabIndex = 11
        Me.BtnStartDraw.Text = "Begin Draw"
        Me.BtnStartDraw.Transparent = False
        '
        'Line_Color
        '
        Me.Line_Color.BackColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Line_Color.Colors = New Bloom(-1) {}
        Me.Line_Color.Customization = ""
        Me.Line_Color.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Line_Color.Image = Nothing
        Me.Line_Color.Location = New System.Drawing.Point(250, 105)
        Me.Line_Color.Name = "Line_Color"
        Me.Line_Color.NoRounding = False
        Me.Line_Color.Size = New System.Drawing.Size(78, 15)
        Me.Line_Color.TabIndex = 10
        Me.Line_Color.Text = "Line Color"
        Me.Line_Color.Transparent = False
        '
        'Text_Color
        '
        Me.Text_Color.BackColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Text_Color.Colors = New Bloom(-1) {}
        Me.Text_Color.Customization = ""
        Me.Text_Color.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Text_Color.Image = Nothing
        Me.Text_Color.Location = New System.Drawing.Point(160, 105)
        Me.Text_Color.Name = "Text_Color"
        Me.Text_Color.NoRounding = False
        Me.Text_Color.Size = New System.Drawing.Size(85, 15)
        Me.Text_Color.TabIndex = 9
        Me.Text_Color.Text = "Text Color"
        Me.Text_Color.Transparent = False
        '
        'Fill_Color
        '
        Me.Fill_Color.BackColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Fill_Color.Colors = New Bloom(-1) {}
        Me.Fill_Color.Customization = ""
        Me.Fill_Color.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Fill_Color.Image = Nothing
        Me.Fill_Color.Location = New System.Drawing.Point(80, 105)
        Me.Fill_Color.Name = "Fill_Color"
        Me.Fill_Color.NoRounding = False
        Me.Fill_Color.Size = New System.Drawing.Size(74, 15)
        Me.Fill_Color.TabIndex = 8
        Me.Fill_Color.Text = "Fill Color"
        Me.Fill_Color.Transparent = False
        '
        'BasicLabel15
        '
        Me.BasicLabel15.Colors = New Bloom(-1) {}
        Me.BasicLabel15.Customization = ""
        Me.BasicLabel15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BasicLabel15.Image = Nothing
        Me.BasicLabel15.Location = New System.Drawing.Point(80, 73)
        Me.BasicLabel15.Name = "BasicLabel15"
        Me.BasicLabel15.NoRounding = False
        Me.BasicLabel15.Size = New System.Drawing.Size(98, 17)
        Me.BasicLabel15.TabIndex = 7
        Me.BasicLabel15.Text = "Fill graphics"
        Me.BasicLabel15.Transparent = False
        '
        'FillGraphics
        '
        Me.FillGraphics.Checked = True
        Me.FillGraphics.Location = New System.Drawing.Point(6, 73)
        Me.FillGraphics.Name = "FillGraphics"
        Me.FillGraphics.Size = New System.Drawing.Size(70, 17)
        Me.FillGraphics.TabIndex = 6
        Me.FillGraphics.Text = "BasicSwitch1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Radio_Dashed)
        Me.Panel1.Controls.Add(Me.Radio_Solide)
        Me.Panel1.Location = New System.Drawing.Point(80, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(174, 24)
        Me.Panel1.TabIndex = 5
        '
        'Radio_Dashed
        '
        Me.Radio_Dashed.Checked = False
        Bloom63.Name = "Text"
        Bloom63.Value = System.Drawing.Color.Black
        Me.Radio_Dashed.Colors = New Bloom() {Bloom63}
        Me.Radio_Dashed.Customization = "AAAA/w=="
        Me.Radio_Dashed.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Radio_Dashed.Image = Nothing
        Me.Radio_Dashed.Location = New System.Drawing.Point(95, 2)
        Me.Radio_Dashed.Name = "Radio_Dashed"
        Me.Radio_Dashed.NoRounding = False
        Me.Radio_Dashed.Size = New System.Drawing.Size(72, 19)
        Me.Radio_Dashed.TabIndex = 6
        Me.Radio_Dashed.Text = "Dashed"
        Me.Radio_Dashed.Transparent = False
        '
        'Radio_Solide
        '
        Me.Radio_Solide.Checked = True
        Bloom64.Name = "Text"
        Bloom64.Value = System.Drawing.Color.Black
        Me.Radio_Solide.Colors = New Bloom() {Bloom64}
        Me.Radio_Solide.Customization = "AAAA/w=="
        Me.Radio_Solide.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Radio_Solide.Image = Nothing
        Me.Radio_Solide.Location = New System.Drawing.Point(5, 2)
        Me.Radio_Solide.Name = "Radio_Solide"
        Me.Radio_Solide.NoRounding = False
        Me.Radio_Solide.Size = New System.Drawing.Size(66, 19)
        Me.Radio_Solide.TabIndex = 6
        Me.Radio_Solide.Text = "Solide"
        Me.Radio_Solide.Transparent = False
        '
        'Radio_Arrow
        '
        Me.Radio_Arrow.Checked = False
        Bloom65.Name = "Text"
        Bloom65.Value = System.Drawing.Color.Black
        Me.Radio_Arrow.Colors = New Bloom() {Bloom65}
        Me.Radio_Arrow.Customization = "AAAA/w=="
        Me.Radio_Arrow.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Radio_Arrow.Image = Nothing
        Me.Radio_Arrow.Location = New System.Drawing.Point(248, 11)
        Me.Radio_Arrow.Name = "Radio_Arrow"
        Me.Radio_Arrow.NoRounding = False
        Me.Radio_Arrow.Size = New System.Drawing.Size(57, 19)
        Me.Radio_Arrow.TabIndex = 4
        Me.Radio_Arrow.Text = "Arrow"
        Me.Radio_Arrow.Transparent = False
        '
        'Radio_Circle
        '
        Me.Radio_Circle.Checked = False
        Bloom66.Name = "Text"
        Bloom66.Value = System.Drawing.Color.Black
        Me.Radio_Circle.Colors = New Bloom() {Bloom66}
        Me.Radio_Circle.Customization = "AAAA/w=="
        Me.Radio_Circle.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Radio_Circle.Image = Nothing
        Me.Radio_Circle.Location = New System.Drawing.Point(175, 11)
        Me.Radio_Circle.Name = "Radio_Circle"
        Me.Radio_Circle.NoRounding = False
        Me.Radio_Circle.Size = New System.Drawing.Size(57, 19)
        Me.Radio_Circle.TabIndex = 3
        Me.Radio_Circle.Text = "Circle"
        Me.Radio_Circle.Transparent = False
        '
        'Radio_Rectangle
        '
        Me.Radio_Rectangle.Checked = True
        Bloom67.Name = "Text"
        Bloom67.Value = System.Drawing.Color.Black
        Me.Radio_Rectangle.Colors = New Bloom() {Bloom67}
        Me.Radio_Rectangle.Customization = "AAAA/w=="
        Me.Radio_Rectangle.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Radio_Rectangle.Image = Nothing
        Me.Radio_Rectangle.Location = New System.Drawing.Point(85, 11)
        Me.Radio_Rectangle.Name = "Radio_Rectangle"
        Me.Radio_Rectangle.NoRounding = False
        Me.Radio_Rectangle.Size = New System.Drawing.Size(81, 19)
        Me.Radio_Rectangle.TabIndex = 2
        Me.Radio_Rectangle.Text = "Rectangle"
        Me.Radio_Rectangle.Transparent = False
        '
        'BasicLabel14
        '
        Me.BasicLabel14.Colors = New Bloom(-1) {}
        Me.BasicLabel14.Customization = ""
        Me.BasicLabel14.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel14.Image = Nothing
        Me.BasicLabel14.Location = New System.Drawing.Point(6, 42)
        Me.BasicLabel14.Name = "BasicLabel14"
        Me.BasicLabel14.NoRounding = False
        Me.BasicLabel14.Size = New System.Drawing.Size(78, 19)
        Me.BasicLabel14.TabIndex = 1
        Me.BasicLabel14.Text = "Line Style :"
        Me.BasicLabel14.Transparent = False
        '
        'BasicLabel13
        '
        Me.BasicLabel13.Colors = New Bloom(-1) {}
        Me.BasicLabel13.Customization = ""
        Me.BasicLabel13.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel13.Image = Nothing
        Me.BasicLabel13.Location = New System.Drawing.Point(6, 11)
        Me.BasicLabel13.Name = "BasicLabel13"
        Me.BasicLabel13.NoRounding = False
        Me.BasicLabel13.Size = New System.Drawing.Size(78, 19)
        Me.BasicLabel13.TabIndex = 0
        Me.BasicLabel13.Text = "Draw type :"
        Me.BasicLabel13.Transparent = False
        '
        'TabGeneral
        '
        Me.TabGeneral.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.TabGeneral.Controls.Add(Me.BtnAbout)
        Me.TabGeneral.Controls.Add(Me.Panel2)
        Me.TabGeneral.Controls.Add(Me.AutoUpdate)
        Me.TabGeneral.Controls.Add(Me.ActiveHotkeys)
        Me.TabGeneral.Controls.Add(Me.OpenFolder)
        Me.TabGeneral.Controls.Add(Me.ShowTimer)
        Me.TabGeneral.Controls.Add(Me.BasicLabel19)
        Me.TabGeneral.Controls.Add(Me.BasicLabel18)
        Me.TabGeneral.Controls.Add(Me.BasicLabel17)
        Me.TabGeneral.Controls.Add(Me.BasicLabel16)
        Me.TabGeneral.Location = New System.Drawing.Point(4, 38)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.Size = New System.Drawing.Size(441, 124)
        Me.TabGeneral.TabIndex = 5
        Me.TabGeneral.Text = "General"
        '
        'BtnAbout
        '
        Bloom68.Name = "DownGradient1"
        Bloom68.Value = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Bloom69.Name = "DownGradient2"
        Bloom69.Value = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Bloom70.Name = "NoneGradient1"
        Bloom70.Value = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Bloom71.Name = "NoneGradient2"
        Bloom71.Value = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Bloom72.Name = "Text"
        Bloom72.Value = System.Drawing.Color.White
        Bloom29.Name = "Border1"
        Bloom29.Value = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Bloom32.Name = "Border2"
        Bloom32.Value = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.BtnAbout.Colors = New Bloom() {Bloom68, Bloom69, Bloom70, Bloom71, Bloom72, Bloom29, Bloom32}
        Me.BtnAbout.Customization = "KSkp/zMzM/8zMzP/KSkp//////////8MGRkZ/w=="
        Me.BtnAbout.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BtnAbout.Image = Nothing
        Me.BtnAbout.Location = New System.Drawing.Point(338, 95)
        Me.BtnAbout.Name = "BtnAbout"
        Me.BtnAbout.NoRounding = False
        Me.BtnAbout.Size = New System.Drawing.Size(97, 25)
        Me.BtnAbout.TabIndex = 13
        Me.BtnAbout.Text = "About"
        Me.BtnAbout.Transparent = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BasicLabel21)
        Me.Panel2.Controls.Add(Me.BasicLabel20)
        Me.Panel2.Controls.Add(Me.BasicLabel22)
        Me.Panel2.Location = New System.Drawing.Point(292, 11)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(143, 55)
        Me.Panel2.TabIndex = 12
        '
        'BasicLabel21
        '
        Me.BasicLabel21.Colors = New Bloom(-1) {}
        Me.BasicLabel21.Customization = ""
        Me.BasicLabel21.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BasicLabel21.Image = Nothing
        Me.BasicLabel21.Location = New System.Drawing.Point(3, 19)
        Me.BasicLabel21.Name = "BasicLabel21"
        Me.BasicLabel21.NoRounding = False
        Me.BasicLabel21.Size = New System.Drawing.Size(139, 18)
        Me.BasicLabel21.TabIndex = 5
        Me.BasicLabel21.Text = "Pause & Resume : CTRL+P"
        Me.BasicLabel21.Transparent = False
        '
        'BasicLabel20
        '
        Me.BasicLabel20.Colors = New Bloom(-1) {}
        Me.BasicLabel20.Customization = ""
        Me.BasicLabel20.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BasicLabel20.Image = Nothing
        Me.BasicLabel20.Location = New System.Drawing.Point(4, 34)
        Me.BasicLabel20.Name = "BasicLabel20"
        Me.BasicLabel20.NoRounding = False
        Me.BasicLabel20.Size = New System.Drawing.Size(129, 18)
        Me.BasicLabel20.TabIndex = 4
        Me.BasicLabel20.Text = "End Recording : CTRL+E"
        Me.BasicLabel20.Transparent = False
        '
        'BasicLabel22
        '
        Me.BasicLabel22.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.BasicLabel22.Colors = New Bloom(-1) {}
        Me.BasicLabel22.Customization = ""
        Me.BasicLabel22.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BasicLabel22.Image = Nothing
        Me.BasicLabel22.Location = New System.Drawing.Point(3, 1)
        Me.BasicLabel22.Name = "BasicLabel22"
        Me.BasicLabel22.NoRounding = False
        Me.BasicLabel22.Size = New System.Drawing.Size(136, 22)
        Me.BasicLabel22.TabIndex = 6
        Me.BasicLabel22.Text = "Start Recording : CTRL+S"
        Me.BasicLabel22.Transparent = False
        '
        'AutoUpdate
        '
        Me.AutoUpdate.Checked = False
        Me.AutoUpdate.Location = New System.Drawing.Point(15, 63)
        Me.AutoUpdate.Name = "AutoUpdate"
        Me.AutoUpdate.Size = New System.Drawing.Size(70, 17)
        Me.AutoUpdate.TabIndex = 10
        Me.AutoUpdate.Text = "BasicSwitch4"
        '
        'ActiveHotkeys
        '
        Me.ActiveHotkeys.Checked = False
        Me.ActiveHotkeys.Location = New System.Drawing.Point(15, 89)
        Me.ActiveHotkeys.Name = "ActiveHotkeys"
        Me.ActiveHotkeys.Size = New System.Drawing.Size(70, 17)
        Me.ActiveHotkeys.TabIndex = 9
        Me.ActiveHotkeys.Text = "BasicSwitch3"
        '
        'OpenFolder
        '
        Me.OpenFolder.Checked = False
        Me.OpenFolder.Location = New System.Drawing.Point(15, 37)
        Me.OpenFolder.Name = "OpenFolder"
        Me.OpenFolder.Size = New System.Drawing.Size(70, 17)
        Me.OpenFolder.TabIndex = 8
        Me.OpenFolder.Text = "BasicSwitch2"
        '
        'ShowTimer
        '
        Me.ShowTimer.Checked = True
        Me.ShowTimer.Location = New System.Drawing.Point(15, 11)
        Me.ShowTimer.Name = "ShowTimer"
        Me.ShowTimer.Size = New System.Drawing.Size(70, 17)
        Me.ShowTimer.TabIndex = 7
        Me.ShowTimer.Text = "BasicSwitch1"
        '
        'BasicLabel19
        '
        Me.BasicLabel19.Colors = New Bloom(-1) {}
        Me.BasicLabel19.Customization = ""
        Me.BasicLabel19.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel19.Image = Nothing
        Me.BasicLabel19.Location = New System.Drawing.Point(92, 63)
        Me.BasicLabel19.Name = "BasicLabel19"
        Me.BasicLabel19.NoRounding = False
        Me.BasicLabel19.Size = New System.Drawing.Size(197, 17)
        Me.BasicLabel19.TabIndex = 3
        Me.BasicLabel19.Text = "Automatically search for update"
        Me.BasicLabel19.Transparent = False
        '
        'BasicLabel18
        '
        Me.BasicLabel18.Colors = New Bloom(-1) {}
        Me.BasicLabel18.Customization = ""
        Me.BasicLabel18.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel18.Image = Nothing
        Me.BasicLabel18.Location = New System.Drawing.Point(92, 11)
        Me.BasicLabel18.Name = "BasicLabel18"
        Me.BasicLabel18.NoRounding = False
        Me.BasicLabel18.Size = New System.Drawing.Size(183, 17)
        Me.BasicLabel18.TabIndex = 2
        Me.BasicLabel18.Text = "Show Timer while recording"
        Me.BasicLabel18.Transparent = False
        '
        'BasicLabel17
        '
        Me.BasicLabel17.Colors = New Bloom(-1) {}
        Me.BasicLabel17.Customization = ""
        Me.BasicLabel17.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel17.Image = Nothing
        Me.BasicLabel17.Location = New System.Drawing.Point(91, 89)
        Me.BasicLabel17.Name = "BasicLabel17"
        Me.BasicLabel17.NoRounding = False
        Me.BasicLabel17.Size = New System.Drawing.Size(98, 17)
        Me.BasicLabel17.TabIndex = 1
        Me.BasicLabel17.Text = "Active Hotkeys"
        Me.BasicLabel17.Transparent = False
        '
        'BasicLabel16
        '
        Me.BasicLabel16.Colors = New Bloom(-1) {}
        Me.BasicLabel16.Customization = ""
        Me.BasicLabel16.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BasicLabel16.Image = Nothing
        Me.BasicLabel16.Location = New System.Drawing.Point(92, 37)
        Me.BasicLabel16.Name = "BasicLabel16"
        Me.BasicLabel16.NoRounding = False
        Me.BasicLabel16.Size = New System.Drawing.Size(206, 17)
        Me.BasicLabel16.TabIndex = 0
        Me.BasicLabel16.Text = "Open folder after end recording"
        Me.BasicLabel16.Transparent = False
        '
        'Frmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(459, 201)
        Me.Controls.Add(Me.BasicTheme1)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frmain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Basic Screen Recorder"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.BasicTheme1.ResumeLayout(False)
        Me.BasicTabControl1.ResumeLayout(False)
        Me.TabRecord.ResumeLayout(False)
        Me.TabCursor.ResumeLayout(False)
        Me.TabWatermark.ResumeLayout(False)
        Me.TabAudio.ResumeLayout(False)
        Me.TabDraw.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabGeneral.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BasicTheme1 As Basic_Screen_Recorder.BasicTheme
    Friend WithEvents BasicTabControl1 As Basic_Screen_Recorder.BasicTabControl
    Friend WithEvents TabRecord As TabPage
    Friend WithEvents TabCursor As TabPage
    Friend WithEvents ComBoArea As Basic_Screen_Recorder.BasicDropDownComboBox
    Friend WithEvents BasicRoundButton1 As Basic_Screen_Recorder.BasicRoundButton
    Friend WithEvents TabWatermark As TabPage
    Friend WithEvents TabAudio As TabPage
    Friend WithEvents TabDraw As TabPage
    Friend WithEvents TabGeneral As TabPage
    Friend WithEvents BtnSelectDir As Basic_Screen_Recorder.BasicButton
    Friend WithEvents FolderToSave As Basic_Screen_Recorder.BasicTextBox
    Friend WithEvents BasicLabel1 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents CustomCursor As Basic_Screen_Recorder.BasicSwitch
    Friend WithEvents HighlightCursor As Basic_Screen_Recorder.BasicSwitch
    Friend WithEvents ShowCursor As Basic_Screen_Recorder.BasicSwitch
    Friend WithEvents BasicLabel4 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents BasicLabel3 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents BasicLabel2 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents BasicLabel5 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents BtnSelectCursor As Basic_Screen_Recorder.BasicButton
    Friend WithEvents TxtCursorPath As Basic_Screen_Recorder.BasicTextBox
    Friend WithEvents RightClick_Color As Basic_Screen_Recorder.BasicColor
    Friend WithEvents LeftClick_Color As Basic_Screen_Recorder.BasicColor
    Friend WithEvents BasicLabel6 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents SetWatermark As Basic_Screen_Recorder.BasicSwitch
    Friend WithEvents BtnSelectWatermark As Basic_Screen_Recorder.BasicButton
    Friend WithEvents WaterText As Basic_Screen_Recorder.BasicTextBox
    Friend WithEvents SetWaterText As Basic_Screen_Recorder.BasicRadioButton
    Friend WithEvents Setwaterimage As Basic_Screen_Recorder.BasicRadioButton
    Friend WithEvents BasicLabel7 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents WatermarkOpacity As Basic_Screen_Recorder.BasicTrackBar
    Friend WithEvents WaterMark_Color As Basic_Screen_Recorder.BasicColor
    Friend WithEvents BasicLabel10 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents BasicLabel9 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents BasicLabel8 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents Mouseclick_record As Basic_Screen_Recorder.BasicSwitch
    Friend WithEvents Speaker_record As Basic_Screen_Recorder.BasicSwitch
    Friend WithEvents Microphone_record As Basic_Screen_Recorder.BasicSwitch
    Friend WithEvents BasicLabel11 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents StereoChannels As Basic_Screen_Recorder.BasicRadioButton
    Friend WithEvents Monochannels As Basic_Screen_Recorder.BasicRadioButton
    Friend WithEvents BasicLabel12 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents Combo_Bitrate As Basic_Screen_Recorder.BasicComboBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Radio_Dashed As Basic_Screen_Recorder.BasicRadioButton
    Friend WithEvents Radio_Solide As Basic_Screen_Recorder.BasicRadioButton
    Friend WithEvents Radio_Arrow As Basic_Screen_Recorder.BasicRadioButton
    Friend WithEvents Radio_Circle As Basic_Screen_Recorder.BasicRadioButton
    Friend WithEvents Radio_Rectangle As Basic_Screen_Recorder.BasicRadioButton
    Friend WithEvents BasicLabel14 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents BasicLabel13 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents BasicLabel15 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents FillGraphics As Basic_Screen_Recorder.BasicSwitch
    Friend WithEvents Line_Color As Basic_Screen_Recorder.BasicColor
    Friend WithEvents Text_Color As Basic_Screen_Recorder.BasicColor
    Friend WithEvents Fill_Color As Basic_Screen_Recorder.BasicColor
    Friend WithEvents BtnStartDraw As Basic_Screen_Recorder.BasicButton
    Friend WithEvents AutoUpdate As Basic_Screen_Recorder.BasicSwitch
    Friend WithEvents ActiveHotkeys As Basic_Screen_Recorder.BasicSwitch
    Friend WithEvents OpenFolder As Basic_Screen_Recorder.BasicSwitch
    Friend WithEvents ShowTimer As Basic_Screen_Recorder.BasicSwitch
    Friend WithEvents BasicLabel22 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents BasicLabel21 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents BasicLabel20 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents BasicLabel19 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents BasicLabel18 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents BasicLabel17 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents BasicLabel16 As Basic_Screen_Recorder.BasicLabel
    Friend WithEvents BasicControl2 As Basic_Screen_Recorder.BasicControl
    Friend WithEvents BasicControl1 As Basic_Screen_Recorder.BasicControl
    Friend WithEvents LblDimensions As BasicLabel
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Microphone_volume As BasicVolume
    Friend WithEvents Speaker_Volume As BasicVolume
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnAbout As Basic_Screen_Recorder.BasicButton
End Class
