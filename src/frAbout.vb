''' <summary>
''' Shows a topmost About box centered on the primary screen; the OK button closes it, and clicking
''' BasicLabel5 opens a web page through the xdg-open command.
''' </summary>
Public Class frAbout
    Private Sub frAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TopMost = True
        Dim x As Integer
        Dim y As Integer
        x = ((My.Computer.Screen.Bounds.Width / 2) - (Me.Width / 2))
        y = ((My.Computer.Screen.Bounds.Height / 2) - (Me.Height / 2))
        Me.Location = New Point(x, y)
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        Me.Close()
    End Sub

    Private Sub BasicLabel5_Click(sender As Object, e As EventArgs) Handles BasicLabel5.Click
        System.Diagnostics.Process.Start("xdg-open", """https://github.com/sskodje/ScreenRecorderLib""")
    End Sub
End Class
