''' <summary>
''' Byte-backed pointer states for a control: None, Over, Down and Block.
''' </summary>
Friend Enum MouseState As Byte
    None = 0
    Over = 1
    Down = 2
    Block = 3
End Enum
