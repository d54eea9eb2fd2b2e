' Options and enums of the ScreenRecorderLib stand-in: only what the program sets.

Public Enum AudioDeviceSource
    InputDevices
    OutputDevices
End Enum

Public Enum RecorderMode
    Video
End Enum

Public Enum StretchMode
    None
    Fill
End Enum

Public Enum RecorderStatus
    Idle
    Recording
    Paused
End Enum

Public Enum H264BitrateControlMode
    CBR
End Enum

Public Enum H264Profile
    Main
End Enum

Public Enum MouseDetectionMode
    Hook
End Enum

Public Enum Anchor
    Center
End Enum

Public Class ScreenRect
    ''' <summary>
    ''' In this stub the four values are Friend fields, so code outside this assembly cannot read
    ''' them back; in ScreenRecorderLib they are public properties.
    ''' </summary>
    Friend Left, Top, Width, Height As Integer
    Public Sub New(left As Integer, top As Integer, width As Integer, height As Integer)
        Me.Left = left : Me.Top = top : Me.Width = width : Me.Height = height
    End Sub
End Class

Public Class ScreenSize
    ''' <summary>
    ''' As with ScreenRect, Width and Height here are Friend fields, not the public properties of
    ''' the library's ScreenSize.
    ''' </summary>
    Friend Width, Height As Integer
    Public Sub New(width As Integer, height As Integer)
        Me.Width = width : Me.Height = height
    End Sub
End Class

Public Class OutputOptions
    Public Property OutputFrameSize As ScreenSize
    Public Property SourceRect As ScreenRect
    Public Property IsVideoCaptureEnabled As Boolean
    Public Property RecorderMode As RecorderMode
    Public Property Stretch As StretchMode
End Class

Public Class AudioDevice
    Public Property DeviceName As String
End Class

Public Class AudioOptions
    Public Property IsAudioEnabled As Boolean
    Public Property IsInputDeviceEnabled As Boolean
    Public Property IsOutputDeviceEnabled As Boolean
    Public Property InputVolume As Single
    Public Property OutputVolume As Single
    Public Property Bitrate As Integer
    Public Property Channels As Integer
    Public Property AudioOutputDevice As String
End Class

Public Class VideoEncoderOptions
    Public Property Bitrate As Integer
    Public Property Framerate As Integer
    Public Property IsFixedFramerate As Boolean
    Public Property Quality As Integer
    Public Property IsFragmentedMp4Enabled As Boolean
    Public Property IsHardwareEncodingEnabled As Boolean
    Public Property IsLowLatencyEnabled As Boolean
    Public Property IsMp4FastStartEnabled As Boolean
    Public Property IsThrottlingDisabled As Boolean
End Class

Public Class H264VideoEncoder
    Public Property BitrateMode As H264BitrateControlMode
    Public Property EncoderProfile As H264Profile
End Class

Public Class MouseOptions
    Public Property IsMousePointerEnabled As Boolean
    Public Property IsMouseClicksDetected As Boolean
    Public Property MouseLeftClickDetectionColor As String
    Public Property MouseRightClickDetectionColor As String
    Public Property MouseClickDetectionRadius As Integer
    Public Property MouseClickDetectionDuration As Integer
    Public Property MouseClickDetectionMode As MouseDetectionMode
End Class

Public MustInherit Class RecordingOverlayBase
    Public Property AnchorPoint As Anchor
    Public Property Offset As ScreenSize
    Public Property Size As ScreenSize
    Public Property Stretch As StretchMode
End Class

Public Class ImageOverlay
    Inherits RecordingOverlayBase
    Public Property SourcePath As String
End Class

Public Class OverLayOptions
    Public Property Overlays As List(Of RecordingOverlayBase)
End Class

Public Class RecorderOptions
    Public Property AudioOptions As AudioOptions
    Public Property OverlayOptions As OverLayOptions
    Public Property MouseOptions As MouseOptions
    Public Property OutputOptions As OutputOptions
    Public Property VideoEncoderOptions As VideoEncoderOptions
End Class
