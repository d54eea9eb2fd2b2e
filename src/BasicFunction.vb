' Holds the recorder's shared settings and helpers: window geometry from Win32 calls, watermark
' image building, and drawing options read from Frmain. Recordparameters copies the form's
' controls into the public fields, which later code reads. ImageFontSize_ derives a font size from
' areaRect, and both Setimagesize and ConvertTextToImage use it, so areaRect must be set before
' measuring or drawing watermark text. GetActiveRectangle reads the foreground window's bounds
' into the shared myRect.
Imports System.Runtime.InteropServices
Imports ScreenRecorderLib
Module BasicFunction
    Private Declare Function SHGetKnownFolderPath Lib "shell32.dll" Alias "SHGetKnownFolderPath" (<MarshalAs(UnmanagedType.LPStruct)> ByVal rfid As Guid, ByVal dwFlags As UInteger, ByVal hToken As IntPtr, ByRef pszPath As IntPtr) As Integer
    ''' <summary>
    ''' GetAsyncKeyState is polled with VK_LBUTTON to read the left mouse button's state.
    ''' </summary>
    Public Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Keys) As Short
    Public VK_LBUTTON As Keys = Keys.LButton
    Public IdClick As Int32
    Public DrawColor As Color
    Public IsFullScreen As Boolean
    Public IsRecording As Boolean
    Public X As Integer
    Public Y As Integer
    Private Declare Function GetForegroundWindow Lib "user32.dll" _
   () As IntPtr
    Private Declare Function GetWindowThreadProcessId Lib "user32.dll" _
       (ByVal hwnd As IntPtr, ByRef lpdwProcessID As Integer) _
                                               As Integer
    Private Declare Function GetWindowText Lib "user32.dll" _
      Alias "GetWindowTextA" (ByVal hWnd As IntPtr,
                              ByVal WinTitle As String,
                              ByVal MaxLength As Integer) As Integer
    Private Declare Function GetWindowTextLength Lib "user32.dll" _
       Alias "GetWindowTextLengthA" (ByVal hwnd As IntPtr) _
                                    As Integer
    Private Declare Function GetWindowRect Lib "user32.dll" _
        (ByVal hWnd As System.Runtime.InteropServices.HandleRef,
                        ByRef lpRect As RECT) As Boolean

    ''' <summary>
    ''' areaRect is the capture region, and its area alone picks the watermark font size in
    ''' ImageFontSize_.
    ''' </summary>
    Public areaRect As Rectangle
    Public oldRect As Rectangle
    Public dragHandle As Integer
    Public dragPoint As Point
    ''' <summary>
    ''' Declared WithEvents so that Click_pause and Click_stop can bind to their Click events
    ''' through Handles.
    ''' </summary>
    Public WithEvents TimerRec As New BasicTimer With {.Size = New Size(100, 28)}
    Public WithEvents BtnStopRecording As New StopButton With {.Size = New Size(28, 28)}
    Public WithEvents btnpause As New PauseButton With {.Size = New Size(28, 28)}

    'hide cursor 
    Public Declare Function SetSystemCursor Lib "user32" (ByVal hCursor As IntPtr,
ByVal id As Int32) As Boolean
    Public Declare Function LoadCursorFromFile Lib "user32" Alias "LoadCursorFromFileA" (ByVal fileName As String) As IntPtr
    Public Declare Function CopyIcon Lib "user32" (ByVal hIcon As IntPtr) As IntPtr
    ''' <summary>
    ''' Standard identifier of the normal arrow cursor, given to SetSystemCursor as its id.
    ''' </summary>
    Public Const OCR_NORMAL As UInteger = 32512
    ' Basic Configuraton

    ' Picture_Parameters
    Public BasicVideo As String = GetvideoFolder()
    Public Basicimagefolder As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "Watermark")
    Public ScreenRecorderLibFile As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "ScreenRecorderLib.dll")

    ' Video_Parameters
    Public ClickSound As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "click.wav")
    Public DoubleClickSound As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "doubleclick.wav")
    'cursor  
    Public CursorPath As String
    Public CustomCursor As Boolean
    Public oldCursor As IntPtr
    Public HighlightCursor As Boolean
    Public MouseLeftClickColor As String
    Public MouseRightClickColor As String
    Public ShowCursor As Boolean

    Public ImageFontSize As Integer
    Public SetWatermark, Setwaterimage, SetWaterText As Boolean
    Public WatermarkPath As String
    Public WaterText As String
    Public waterTextColor As Color
    Public WaterMarkOpacity As Single
    Public InputVolume, OutputVolume As Single
    Public AudioRecord, MicrophoneRecord As Boolean
    Public Bitrate, Channels As Integer
    Public Mouseclickrecord As Boolean

    ' Apps Parameters
    Public OpenFolderAfterRecording As Boolean
    Public ShowTimer_, ActiveHotkeys_ As Boolean
    ''' <summary>
    ''' Asks shell32 for the known folder identified by the GUID and converts the returned pointer
    ''' as a Unicode string.
    ''' </summary>
    Private Function GetvideoFolder() As String

        Dim folderPath As IntPtr
        Dim result As Integer
        Dim KnownFolderVideos = Guid.Parse("{18989B1D-99B5-455B-841C-AB7C74E4DDFC}")
        result = SHGetKnownFolderPath(KnownFolderVideos, 16384, New IntPtr(0), folderPath)
        ' A result of zero means success; any other HRESULT yields an empty string rather than an
        ' exception.
        If result = 0 Then
            Return Marshal.PtrToStringUni(folderPath)
        Else
            Return ""
        End If
    End Function
    Public myRect As Rectangle
    ''' <summary>
    ''' Returns the foreground window's bounds, trimmed at the left, right and bottom edges, and
    ''' also stores them in the shared myRect.
    ''' </summary>
    Public Function GetActiveRectangle() As Rectangle
        ' Get the currently active window.
        Dim hwnd As IntPtr = GetForegroundWindow()
        If hwnd = IntPtr.Zero Then
            ' Returning the function's own name gives its still-default value, an empty Rectangle
            ' at 0,0.
            Return GetActiveRectangle
        End If
        Dim length As Integer =
           GetWindowTextLength(hwnd)
        ' The ANSI GetWindowText writes into the string's own buffer, so it is prefilled with
        ' length+1 characters; a five-character title needs six.
        Dim title As String =
           StrDup(length + 1, "*")
        GetWindowText(hwnd, title, length + 1)
        Dim pid As Integer = 0
        GetWindowThreadProcessId(hwnd, pid)
        If pid = 0 Then
            Return GetActiveRectangle
        End If
        Dim proc As Process = Process.GetProcessById(pid)
        If proc Is Nothing Then

            Return GetActiveRectangle
        End If
        proc.Dispose()
        Dim windowHandle As _
       New System.Runtime.InteropServices.HandleRef(hwnd, hwnd)
        Dim rct As RECT
        If Not GetWindowRect(windowHandle, rct) Then
            Return GetActiveRectangle
        End If
        ' Trims 7 pixels off each side and 8 off the bottom, for example Left 100, Top 50, Right
        ' 900, Bottom 650 gives X 107, Y 50, width 786, height 592.
        myRect.X = rct.Left + 7
        myRect.Y = rct.Top
        myRect.Width = rct.Right - rct.Left - 14
        myRect.Height = rct.Bottom - rct.Top - 8
        Return myRect
    End Function
    ''' <summary>
    ''' Redraws img onto a new bitmap through a color matrix whose only change from identity is the
    ''' alpha scale; at opacity 0.5, alpha 255 becomes about 128.
    ''' </summary>
    Public Function ChangeOpacity(ByVal img As Image, ByVal opacityvalue As Single) As Bitmap
        Dim bmp As New Bitmap(img.Width, img.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim colormatrix As New Imaging.ColorMatrix()
        colormatrix.Matrix33 = opacityvalue
        Dim imgAttribute As New Imaging.ImageAttributes()
        imgAttribute.SetColorMatrix(colormatrix, Imaging.ColorMatrixFlag.[Default],
                                    Imaging.ColorAdjustType.Bitmap)
        g.DrawImage(img,
        New Rectangle(0, 0, bmp.Width, bmp.Height),
        0, 0, img.Width, img.Height,
        GraphicsUnit.Pixel, imgAttribute)
        g.Dispose()
        Return bmp
    End Function
    ''' <summary>
    ''' Measures text_ on a scratch 200x100 bitmap, whose size does not limit the measurement, and
    ''' rounds the SizeF to whole pixels.
    ''' </summary>
    Public Function Setimagesize(ByVal text_ As String) As Size
        Dim bmp As New Bitmap(200, 100)
        Dim g As Graphics = Graphics.FromImage(bmp)
        ' The text is measured with the area-based ImageFontSize_, the size ConvertTextToImage draws
        ' it at.
        Dim textSize As SizeF = g.MeasureString(text_, New Font("times new roman", ImageFontSize_))
        Setimagesize = New Size(textSize.Width, textSize.Height)
    End Function
    ''' <summary>
    ''' Chooses the font size from the pixel area of areaRect; 400x300 = 120000 gives 11.
    ''' </summary>
    Public Function ImageFontSize_() As Integer

        Dim sizeRecord As Integer
        sizeRecord = areaRect.Width * areaRect.Height

        ' Bounds overlap, so an area of exactly 110000 matches this first branch and gets 10.
        If sizeRecord >= 90000 AndAlso sizeRecord <= 110000 Then
            Return 10
        ElseIf sizeRecord >= 110000 AndAlso sizeRecord <= 130000 Then
            Return 11
        ElseIf sizeRecord >= 130000 AndAlso sizeRecord <= 160000 Then
            Return 12
        ElseIf sizeRecord >= 160000 AndAlso sizeRecord <= 190000 Then
            Return 13
        ElseIf sizeRecord >= 190000 AndAlso sizeRecord <= 220000 Then
            Return 14
        ElseIf sizeRecord > 220000 Then
            Return 15
        Else
            ' Areas under 90000, including an unset areaRect of area 0, fall here and get the
            ' largest size, 16.
            Return 16
        End If


    End Function
    ''' <summary>
    ''' Paints the whole bitmap with bgcolor, then draws txt from the top-left corner at the
    ''' area-based font size; width and Height usually come from Setimagesize.
    ''' </summary>
    Public Function ConvertTextToImage(ByVal txt As String, ByVal fontname As String, _
    ByVal bgcolor As Color, ByVal fcolor As Color, ByVal width As Integer,
    ByVal Height As Integer) As Bitmap
        Dim bmp As New Bitmap(width, Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            Dim textFont As New Font(fontname, ImageFontSize_)
            g.FillRectangle(New SolidBrush(bgcolor), 0, 0, bmp.Width, bmp.Height)
            g.DrawString(txt, textFont, New SolidBrush(fcolor), 0, 0)
            g.Flush()
            textFont.Dispose()
            g.Dispose()
        End Using
        Return bmp
    End Function
    Public CustomCursor_have As Boolean

    ''' <summary>
    ''' Handles the pause button's Click and forwards it to Recordingvideo.PauseRecording.
    ''' </summary>
    Public Sub Click_pause() Handles btnpause.Click
        Recordingvideo.PauseRecording()
    End Sub
    Public Sub Click_stop() Handles BtnStopRecording.Click
        Recordingvideo.EndRecording()
    End Sub
    ''' <summary>
    ''' Returns 1 when shapes are to be filled and 0 for outlines only.
    ''' </summary>
    Public Function DrawMode() As Integer
        With Frmain
            If .FillGraphics.Checked = True Then
                Return 1
            Else
                Return 0
            End If
        End With
    End Function
    ''' <summary>
    ''' Returns 0 for rectangle, 1 for circle and 2 for arrow; if none is checked it also returns 1.
    ''' </summary>
    Public Function DrawType() As Integer
        With Frmain
            If .Radio_Rectangle.Checked = True Then
                Return 0
            ElseIf .Radio_Circle.Checked = True Then
                Return 1
            ElseIf .Radio_Arrow.Checked = True Then
                Return 2
            End If

        End With
        Return 1
    End Function
    ''' <summary>
    ''' Returns 0 for a solid line and 1 for any other line style.
    ''' </summary>
    Public Function DashStyle_() As Integer
        With Frmain
            If .Radio_Solide.Checked = True Then
                Return 0
            Else
                Return 1
            End If
        End With
    End Function

    ''' <summary>
    ''' Copies Frmain's controls into the module fields, so it must run before recording reads any
    ''' of them.
    ''' </summary>
    Public Sub Recordparameters()
        With Frmain
            ShowCursor = .ShowCursor.Checked
            CursorPath = .TxtCursorPath.Text
            CustomCursor = .CustomCursor.Checked
            HighlightCursor = .HighlightCursor.Checked
            MouseLeftClickColor = HexConverter(.LeftClick_Color.BackColor)
            MouseRightClickColor = HexConverter(.RightClick_Color.BackColor)
            SetWatermark = .SetWatermark.Checked
            Setwaterimage = .Setwaterimage.Checked
            SetWaterText = .SetWaterText.Checked
            WatermarkPath = .WaterText.Text
            WaterText = .WaterText.Text
            waterTextColor = .WaterMark_Color.BackColor
            ' Slider values are scaled: opacity 7 gives 0.7, microphone 50 gives 50/100*7 = 3.5,
            ' and speaker 50 gives 1.0.
            WaterMarkOpacity = .WatermarkOpacity.Value / 10
            InputVolume = .Microphone_volume.value / 100 * 7
            OutputVolume = .Speaker_Volume.value / 100 * 2
            ' video
            AudioRecord = .Speaker_record.Checked
            MicrophoneRecord = .Microphone_record.Checked
            ' Only indexes 0 to 3 are handled; any other index, including -1 when nothing is
            ' selected, leaves Bitrate at its previous value.
            Select Case .Combo_Bitrate.SelectedIndex
                Case 0
                    Bitrate = 12000
                Case 1
                    Bitrate = 16000
                Case 2
                    Bitrate = 20000

                Case 3
                    Bitrate = 24000

            End Select
            If .StereoChannels.Checked = True Then
                Channels = 2
            Else
                Channels = 1
            End If
            OpenFolderAfterRecording = .OpenFolder.Checked
            ' Replaces the known-folder default with whatever text the form holds.
            BasicVideo = .FolderToSave.Text
            Mouseclickrecord = .Mouseclick_record.Checked
        End With
    End Sub

    ''' <summary>
    ''' Builds a #RRGGBB string from the color and drops alpha; Color (255,128,0) gives "#FF8000".
    ''' </summary>
    Private Function HexConverter(ByVal c As Color) As String
        Dim hex As String = "#" & c.R.ToString("X2") _
            & c.G.ToString("X2") _
            & c.B.ToString("X2")
        Return hex
    End Function
    ''' <summary>
    ''' Fields stay in Left, Top, Right, Bottom order because GetWindowRect fills them in that
    ''' sequence by reference.
    ''' </summary>
    Public Structure RECT
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
    End Structure
End Module
