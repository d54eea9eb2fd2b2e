Public Class StartTests
    ''' <summary>A first start writes the settings and files, loads them and shows the custom area.</summary>
    <Fact>
    Public Sub FirstStartWritesAndLoadsSettingsAndShowsCustomArea()
        Ui.Run(Sub()
                   Basic_Screen_Recorder.My.Forms.Frmain = Nothing
                   File.Delete(BasicSettings.ConfigPath)
                   Directory.CreateDirectory(BasicFunction.Basicimagefolder)
                   File.WriteAllText(Path.Combine(BasicFunction.Basicimagefolder, "old.png"), "")
                   Dim main = Basic_Screen_Recorder.My.Forms.Frmain
                   main.Show()
                   Assert.Equal(Basic_Screen_Recorder.My.Resources.BasicConfig, File.ReadAllBytes(BasicSettings.ConfigPath))
                   Assert.True(File.Exists(BasicFunction.ClickSound) AndAlso File.Exists(BasicFunction.DoubleClickSound))
                   Assert.Empty(Directory.GetFiles(BasicFunction.Basicimagefolder))
                   ' LoadConfig reads to its last line, which puts the Videos folder in the box.
                   Assert.Equal(BasicFunction.BasicVideo, main.FolderToSave.Text)
                   Assert.Equal("Custom Screen", main.ComBoArea.Text)
                   Assert.True(Basic_Screen_Recorder.My.Forms.FrArea.Visible)
                   Assert.Equal("640 x 480", main.LblDimensions.Text)
                   Assert.InRange(main.Left + main.Width \ 2 - Screen.PrimaryScreen.Bounds.Width \ 2, -1, 1)
               End Sub)
    End Sub
End Class
