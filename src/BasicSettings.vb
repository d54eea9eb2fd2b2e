Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO
Module BasicSettings
    <DllImport("kernel32.dll", EntryPoint:="GetPrivateProfileString", SetLastError:=True)>
    Private Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    End Function
    <DllImport("kernel32.dll", EntryPoint:="WritePrivateProfileString", SetLastError:=True)>
    Private Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    End Function
    Public ConfigPath As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "BasicConfig.dat")
    ''' <summary>
    ''' Writes one key under a section of the file at ConfigPath, converting Value_ to text, so a
    ''' Boolean is stored as "True" or "False" and a color as its signed ARGB number (opaque white
    ''' becomes -1). The result is 1 whenever the call returns without throwing, and 0 only if an
    ''' exception is raised; the API's own return value is not checked.
    ''' </summary>
    Public Function StatusSave(ByVal Appname As String, ByVal keyname As String, ByVal Value_ As Object)
        Try
            WritePrivateProfileString(Appname, keyname, Value_, ConfigPath)
        Catch ex As Exception
            Return 0
        End Try
        Return 1
    End Function
    ''' <summary>
    ''' Reads one key back as text into a 500-character buffer, so longer stored values come back
    ''' cut short. A missing key yields the empty default. The result is a String normally and the
    ''' Integer 0 only if an exception is raised.
    ''' </summary>
    Public Function Status(ByVal Appname As String, ByVal keyname As String)
        Dim result As New StringBuilder(500)
        Try
            GetPrivateProfileString(Appname, keyname, "", result, result.Capacity, ConfigPath)

            Return result.ToString()
        Catch ex As Exception
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Extracts the default config from resources before LoadConfig runs, so the first start has a
    ''' file to read. It also recreates the image folder on every start. Any failure in the Try
    ''' block shows its message and ends the process. The extractions after the Try are outside it,
    ''' so their exceptions reach the caller.
    ''' </summary>
    Public Sub Startup()
        Try
            If Not File.Exists(ConfigPath) Then
                File.WriteAllBytes(ConfigPath, My.Resources.BasicConfig)
            End If
            ' The recursive delete throws away everything left in the folder by an earlier run
            ' before it is recreated empty.
            If Directory.Exists(Basicimagefolder) Then
                Directory.Delete(Basicimagefolder, True)
            End If
            Dim Di As DirectoryInfo = Directory.CreateDirectory(Basicimagefolder)

            ' Assigning Attributes replaces any existing attribute flags with Hidden alone.
            Di.Attributes = FileAttributes.Hidden
        Catch ex As Exception
            MsgBox(ex.Message)
            End


        End Try


        'Soundtracks
        If Not File.Exists(ClickSound) Then
            ' FileMode.Create plus CopyTo writes the resource stream from its current position
            ' into a new file. This only happens when the file is absent, so an existing file is
            ' never overwritten.
            Using fs As New FileStream(ClickSound, FileMode.Create, FileAccess.Write)
                My.Resources.click.CopyTo(fs)
            End Using

        End If

        If Not File.Exists(DoubleClickSound) Then
            Using fs As New FileStream(DoubleClickSound, FileMode.Create, FileAccess.Write)
                My.Resources.doubleclick.CopyTo(fs)
            End Using

        End If

        If Not File.Exists(ScreenRecorderLibFile) Then
            File.WriteAllBytes(ScreenRecorderLibFile, My.Resources.ScreenRecorderLib)
        End If
        ' Runs last because it needs the config file written above and fills Frmain's controls
        ' from it.
        LoadConfig()
    End Sub
    ''' <summary>
    ''' Does nothing unless the config file already exists, which Startup ensures. Each key is the
    ''' control's Name, and LoadConfig reads it back by the same Name, so renaming a control loses
    ''' its saved value. Every StatusSave writes to disk at once, so if an exception stops the
    ''' sequence, the values written before it stay saved.
    ''' </summary>
    Public Sub SaveConfig()
        If IO.File.Exists(BasicSettings.ConfigPath) Then
            Try
                With Frmain


                    StatusSave("CursorSettings", .ShowCursor.Name, .ShowCursor.Checked)
                    StatusSave("CursorSettings", .HighlightCursor.Name, .HighlightCursor.Checked)
                    ' ToArgb gives a signed Int32; opaque red, for example, is stored as -65536,
                    ' and Color.FromArgb in LoadConfig turns it back.
                    StatusSave("CursorSettings", .RightClick_Color.Name, .RightClick_Color.BackColor.ToArgb)
                    StatusSave("CursorSettings", .LeftClick_Color.Name, .LeftClick_Color.BackColor.ToArgb)
                    StatusSave("CursorSettings", .CustomCursor.Name, .CustomCursor.Checked)

                    StatusSave("CursorSettings", .TxtCursorPath.Name, .TxtCursorPath.Text)


                    StatusSave("WatermarkSettings", .SetWatermark.Name, .SetWatermark.Checked)
                    StatusSave("WatermarkSettings", .SetWaterText.Name, .SetWaterText.Checked)
                    StatusSave("WatermarkSettings", .Setwaterimage.Name, .Setwaterimage.Checked)

                    StatusSave("WatermarkSettings", .WaterMark_Color.Name, .WaterMark_Color.BackColor.ToArgb)
                    StatusSave("WatermarkSettings", .WaterText.Name, .WaterText.Text)
                    ' Saved through Getvalue but restored by multiplying by 10 into Value, so a
                    ' stored 5 becomes Value 50; both sides must change together.
                    StatusSave("WatermarkSettings", .WatermarkOpacity.Name, .WatermarkOpacity.Getvalue)



                    StatusSave("AudioSettings", .Microphone_record.Name, .Microphone_record.Checked)
                    StatusSave("AudioSettings", .Speaker_record.Name, .Speaker_record.Checked)
                    StatusSave("AudioSettings", .Mouseclick_record.Name, .Mouseclick_record.Checked)

                    StatusSave("AudioSettings", .Monochannels.Name, .Monochannels.Checked)
                    StatusSave("AudioSettings", .StereoChannels.Name, .StereoChannels.Checked)
                    ' SelectedIndex is -1 when nothing is selected, and that -1 is stored and
                    ' restored as is.
                    StatusSave("AudioSettings", .Combo_Bitrate.Name, .Combo_Bitrate.SelectedIndex)

                    StatusSave("AudioSettings", .Microphone_volume.Name, .Microphone_volume.value)
                    StatusSave("AudioSettings", .Speaker_Volume.Name, .Speaker_Volume.value)

                    StatusSave("DrawSettings", .Radio_Rectangle.Name, .Radio_Rectangle.Checked)
                    StatusSave("DrawSettings", .Radio_Circle.Name, .Radio_Circle.Checked)
                    StatusSave("DrawSettings", .Radio_Arrow.Name, .Radio_Arrow.Checked)

                    StatusSave("DrawSettings", .Radio_Solide.Name, .Radio_Solide.Checked)
                    StatusSave("DrawSettings", .Radio_Dashed.Name, .Radio_Dashed.Checked)

                    StatusSave("DrawSettings", .FillGraphics.Name, .FillGraphics.Checked)

                    StatusSave("DrawSettings", .Fill_Color.Name, .Fill_Color.BackColor.ToArgb)
                    StatusSave("DrawSettings", .Text_Color.Name, .Text_Color.BackColor.ToArgb)
                    StatusSave("DrawSettings", .Line_Color.Name, .Line_Color.BackColor.ToArgb)

                    StatusSave("GeneralSettings", .ShowTimer.Name, .ShowTimer.Checked)
                    StatusSave("GeneralSettings", .OpenFolder.Name, .OpenFolder.Checked)
                    StatusSave("GeneralSettings", .AutoUpdate.Name, .AutoUpdate.Checked)
                    StatusSave("GeneralSettings", .ActiveHotkeys.Name, .ActiveHotkeys.Checked)
                    StatusSave("GeneralSettings", .FolderToSave.Name, .FolderToSave.Text)





                End With
            Catch ex As Exception
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Each value comes back as text and is converted implicitly to Boolean, Integer or Color. A
    ''' missing key returns an empty string, and converting that throws. Because the Catch is empty,
    ''' any such failure silently skips every assignment after it, including the auto-update check.
    ''' </summary>
    Public Sub LoadConfig()
        If IO.File.Exists(BasicSettings.ConfigPath) Then
            Try
            With Frmain

                .ShowCursor.Checked = Status("CursorSettings", .ShowCursor.Name)

                .HighlightCursor.Checked = Status("CursorSettings", .HighlightCursor.Name)

                .CustomCursor.Checked = Status("CursorSettings", .CustomCursor.Name)

                .RightClick_Color.BackColor = Color.FromArgb(Status("CursorSettings", .RightClick_Color.Name))
                .LeftClick_Color.BackColor = Color.FromArgb(Status("CursorSettings", .LeftClick_Color.Name))

                .TxtCursorPath.Text = Status("CursorSettings", .TxtCursorPath.Name)

                .SetWatermark.Checked = Status("WatermarkSettings", .SetWatermark.Name)
                .SetWaterText.Checked = Status("WatermarkSettings", .SetWaterText.Name)
                ' The MaxLength and ReadOnly limits are set before WaterText.Text is loaded. With
                ' text mode on, the box is editable up to 25 characters; otherwise it is
                ' read-only, holds up to 5000 characters and the watermark button is enabled.
                If .SetWaterText.Checked Then
                    .WaterText.MaxLength = 25
                    .WaterText.ReadOnly = False
                    .BtnSelectWatermark.Enabled = False
                Else
                    .WaterText.MaxLength = 5000
                    .WaterText.ReadOnly = True
                    .BtnSelectWatermark.Enabled = True
                End If

                .Setwaterimage.Checked = Status("WatermarkSettings", .Setwaterimage.Name)
                .WaterMark_Color.BackColor = Color.FromArgb(Status("WatermarkSettings", .WaterMark_Color.Name))
                .WaterText.Text = Status("WatermarkSettings", .WaterText.Name)
                ' Reverses the save side's scaling: a stored 7 sets Value to 70.
                .WatermarkOpacity.Value = Status("WatermarkSettings", .WatermarkOpacity.Name) * 10
                If .SetWaterText.Checked Then

                    ' MaxLength only limits typing, not assigning Text from code, so a saved text
                    ' longer than 25 characters is cleared here when text mode is on.
                    If .WaterText.Text.Length > 25 Then
                        .WaterText.Text = ""
                    End If
                End If


                .Microphone_record.Checked = Status("AudioSettings", .Microphone_record.Name)
                .Speaker_record.Checked = Status("AudioSettings", .Speaker_record.Name)
                .Mouseclick_record.Checked = Status("AudioSettings", .Mouseclick_record.Name)

                .Monochannels.Checked = Status("AudioSettings", .Monochannels.Name)
                .StereoChannels.Checked = Status("AudioSettings", .StereoChannels.Name)
                ' An index outside the combo's item range throws, which ends the rest of the load.
                .Combo_Bitrate.SelectedIndex = Status("AudioSettings", .Combo_Bitrate.Name)

                .Microphone_volume.Setvalue(Status("AudioSettings", .Microphone_volume.Name))
                .Speaker_Volume.Setvalue(Status("AudioSettings", .Speaker_Volume.Name))


                ' Mouse-click recording forces speaker recording on after both are loaded,
                ' overriding the saved speaker value.
                If .Mouseclick_record.Checked Then
                    .Speaker_record.Checked = True
                End If


                .Radio_Rectangle.Checked = Status("DrawSettings", .Radio_Rectangle.Name)
                .Radio_Circle.Checked = Status("DrawSettings", .Radio_Circle.Name)
                .Radio_Arrow.Checked = Status("DrawSettings", .Radio_Arrow.Name)

                .Radio_Solide.Checked = Status("DrawSettings", .Radio_Solide.Name)
                .Radio_Dashed.Checked = Status("DrawSettings", .Radio_Dashed.Name)

                .FillGraphics.Checked = Status("DrawSettings", .FillGraphics.Name)

                .Fill_Color.BackColor = Color.FromArgb(Status("DrawSettings", .Fill_Color.Name))
                .Text_Color.BackColor = Color.FromArgb(Status("DrawSettings", .Text_Color.Name))
                .Line_Color.BackColor = Color.FromArgb(Status("DrawSettings", .Line_Color.Name))

                .ShowTimer.Checked = Status("GeneralSettings", .ShowTimer.Name)
                .OpenFolder.Checked = Status("GeneralSettings", .OpenFolder.Name)
                .AutoUpdate.Checked = Status("GeneralSettings", .AutoUpdate.Name)
                .ActiveHotkeys.Checked = Status("GeneralSettings", .ActiveHotkeys.Name)
                .FolderToSave.Text = Status("GeneralSettings", .FolderToSave.Name)
                ' An empty or no-longer-existing saved folder falls back to BasicVideo.
                If Not Directory.Exists(.FolderToSave.Text) Then
                    .FolderToSave.Text = BasicVideo
                End If

                ' The update check runs inside the load, so it delays the load by a synchronous
                ' network request whenever AutoUpdate is checked.
                If .AutoUpdate.Checked Then
                    Autoupdate()
                End If

            End With
            Catch ex As Exception
            End Try
        End If

    End Sub
    ''' <summary>
    ''' CheckUpdate returns Nothing both when the version is current and when anything fails.
    ''' Otherwise entries 0 to 4 hold version, size, date, link and comment, in the order they are
    ''' added.
    ''' </summary>
    Sub Autoupdate()
        Dim VersionList As List(Of String) = CheckUpdate()
        If VersionList Is Nothing = False Then
            If MessageBox.Show("There are new version available : " + VersionList(0) + vbNewLine + "File Size : " + VersionList(1) + vbNewLine + "Release date : " + VersionList(2) + vbNewLine + VersionList(4), "Update", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                Dim DownloadLink As Uri = Nothing
                ' The link is only opened if it parses as an absolute http or https URI; anything
                ' else is ignored without a message.
                If Uri.TryCreate(VersionList(3), UriKind.Absolute, DownloadLink) AndAlso (DownloadLink.Scheme = Uri.UriSchemeHttp OrElse DownloadLink.Scheme = Uri.UriSchemeHttps) Then
                    ' The URI is wrapped in quotes so it reaches xdg-open as a single argument.
                    Process.Start("xdg-open", """" & DownloadLink.AbsoluteUri & """")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Downloads the update XML synchronously and compares its version with the running assembly's
    ''' version. Any missing element throws a NullReferenceException, and the Catch turns that, like
    ''' a network or parse error, into Nothing.
    ''' </summary>
    Function CheckUpdate() As List(Of String)
        Dim s As New List(Of String)
        Try
            Using Client As New Net.WebClient
                Dim ServerData As String = Client.DownloadString("https://updates.example/Update/BasicScreenRecorder/Update.xml")
                Dim xmlCtr As New Xml.XmlDocument
                ' With no resolver, LoadXml does not fetch external DTDs or entities referenced by
                ' the downloaded text.
                xmlCtr.XmlResolver = Nothing
                xmlCtr.LoadXml(ServerData)
                Dim root As Xml.XmlNode
                ' Selects the top-level element named Update; if it is absent, root is Nothing and
                ' the next line throws into the Catch.
                root = xmlCtr.SelectSingleNode("Update")
                If root.SelectNodes("version").Item(0).InnerText = Reflection.Assembly.GetEntryAssembly.GetName.Version.ToString() Then
                    Return Nothing
                Else
                    s.Add(root.SelectNodes("version").Item(0).InnerText)
                    s.Add(root.SelectNodes("Size").Item(0).InnerText)
                    s.Add(root.SelectNodes("Date").Item(0).InnerText)
                    s.Add(root.SelectNodes("Link").Item(0).InnerText)
                    s.Add(root.SelectNodes("comment").Item(0).InnerText)
                End If
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
        ' Reached only when the versions differ and all five elements were found, so the list then
        ' always holds five entries.
        Return s
    End Function

End Module
