''' <summary>
''' Drives the main form with real X mouse clicks: it clears the Save box, opens the folder dialog,
''' picks the tree's first inner node, presses OK, then waits for the box to show the Personal
''' folder.
''' </summary>
Public Class FolderTests
    Private Shared Sub Click(p As Point)
        ' Waits for xdotool to exit, so each click lands before the next step reads the UI.
        Process.Start("xdotool", $"mousemove {p.X} {p.Y} click 1").WaitForExit()
    End Sub

    ''' <summary>Select Directory puts the folder chosen in the dialog in the Save box.</summary>
    <Fact>
    Public Sub SelectDirectoryPutsTheChosenFolderInTheBox()
        Ui.StartMain()
        Dim main = Ui.Run(Function() Basic_Screen_Recorder.My.Forms.Frmain)
        Ui.Run(Sub()
                   main.BasicTabControl1.SelectedIndex = 0
                   main.FolderToSave.Text = ""
               End Sub)
        Click(Ui.Run(Function() main.BtnSelectDir.PointToScreen(New Point(10, 10))))
        Dim dialog As Form = Nothing
        Assert.True(Ui.WaitFor(Function()
                                   ' The dialog is found as the open modal form, and it must also
                                   ' be visible before any click is aimed at it.
                                   dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal)
                                   Return dialog IsNot Nothing AndAlso dialog.Visible
                               End Function), "dialog shown")
        ' Gives the dialog time to lay out its tree before the node bounds are read.
        Thread.Sleep(500)
        ' The user's own folder, then OK.
        Click(Ui.Run(Function()
                         Dim tree = dialog.Controls.OfType(Of TreeView).Single()
                         Dim node = tree.Nodes(0).Nodes(0)
                         Return tree.PointToScreen(New Point(node.Bounds.X + 5, node.Bounds.Y + node.Bounds.Height \ 2))
                     End Function))
        Thread.Sleep(300)
        Click(Ui.Run(Function() dialog.Controls.OfType(Of Button).Single(Function(b) b.Text = "OK").PointToScreen(New Point(10, 10))))
        Dim home = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Assert.True(Ui.WaitFor(Function() main.FolderToSave.Text = home), "folder chosen: " & Ui.Run(Function() main.FolderToSave.Text))
    End Sub
End Class
