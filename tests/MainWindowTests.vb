Imports Microsoft.Win32

''' <summary>
''' Checks how the main form starts from registry values, places preview images from the skin text,
''' logs to the developer pane and stores its view toggles.
''' </summary>
Public Class MainWindowTests
    Private ReadOnly NL As String = Environment.NewLine

    ''' <summary>
    ''' Each test starts with the registry key deleted, so settings from earlier tests cannot leak
    ''' in.
    ''' </summary>
    Public Sub New()
        ClearRegistry()
    End Sub

    <Fact>
    Public Sub StartRestoresTheViewOptionsFromTheRegistry()
        ' All six values are written before the form is shown, because the form reads them as it
        ' starts.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & KeyPath, "Landscape", 1, RegistryValueKind.DWord)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & KeyPath, "StatusBar", 0, RegistryValueKind.DWord)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & KeyPath, "TextEditor", 0, RegistryValueKind.DWord)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & KeyPath, "DevMode", 1, RegistryValueKind.DWord)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & KeyPath, "RunAsMaximized", 1, RegistryValueKind.DWord)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & KeyPath, "Editor", "/usr/bin/editor")
        Using form = ShownForm()
            Assert.Equal({"&File", "&Edit", "&View", "&Tools", "&Help"}, form.MainMenuStrip.Items.Cast(Of ToolStripItem).Take(5).Select(Function(i) i.Text).ToArray())
            ' Landscape 1 gives the landscape caption and shows PictureBox18 instead of
            ' PictureBox19.
            Assert.Equal(ChrW(&H21BB).ToString(), form.Rotate.Text)
            Assert.True(form.PictureBox18.Visible)
            Assert.False(form.PictureBox19.Visible)
            Assert.False(form.StatusBarToolStripMenuItem.Checked)
            Assert.False(form.StatusStrip1.Visible)
            Assert.False(form.TextEditor.Visible)
            Assert.True(form.DevModeToolStripMenuItem1.Checked)
            Assert.True(form.DevEditor.Visible)
            Assert.Equal("/usr/bin/editor", form.ImgEditor)
            ' No project is open yet, so Save and Rotate stay disabled.
            Assert.False(form.SaveToolStripMenuItem.Enabled)
            Assert.False(form.Rotate.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithoutRegistryShowsPortraitStatusBarAndTextEditor()
        Using form = ShownForm()
            Assert.Equal(ChrW(&H21BA).ToString(), form.Rotate.Text)
            Assert.True(form.PictureBox19.Visible)
            Assert.False(form.PictureBox18.Visible)
            Assert.True(form.StatusStrip1.Visible)
            Assert.True(form.TextEditor.Visible)
            Assert.False(form.DevEditor.Visible)
            ' With the text editor shown, the tab control's width is the form width, less the
            ' editor width, less 14.
            Assert.Equal(form.Size.Width - form.TextEditor.Width - 14, form.TabControl.Width)
        End Using
    End Sub

    <Fact>
    Public Sub PositionLinePlacesTheVolumeImagesAndIsLogged()
        Using form = ShownForm()
            ' The Volume block sits in FlipOpen, which is read in portrait. Its Position 12 34 56
            ' 78 gives all four images left 12 and top 34 from PictureBox19, 56 wide and 78 high.
            form.TextEditor.Text = "TTPodMain {" & NL & " FlipOpen {" & NL & "  Volume {" & NL & "   Position 12 34 56 78" & NL & "  }" & NL & " }" & NL & "}"
            For Each box In {form.PictureBox74, form.PictureBox75, form.PictureBox76, form.PictureBox77}
                Assert.Equal(New Drawing.Rectangle(12 + form.PictureBox19.Left, 34 + form.PictureBox19.Top, 56, 78), box.Bounds)
            Next
            ' The developer pane logs the four fields, then the X and Y that were applied.
            Assert.Contains("[12 34 56 78]" & NL & "[X=12] [Y=34]", form.DevEditor.Text)
            ' The Position line right before the block's closing brace.
            form.TextEditor.Text = "TTPodMain {" & NL & "FlipOpen {" & NL & "Volume {" & NL & "Position 9 8 7 6" & NL & "}" & NL & "}" & NL & "}"
            Assert.Equal(New Drawing.Rectangle(9 + form.PictureBox19.Left, 8 + form.PictureBox19.Top, 7, 6), form.PictureBox74.Bounds)
        End Using
    End Sub

    <Fact>
    Public Sub LandscapeReadsFlipClosedAndTheSliderOverridesVolumeOnPictureBox76()
        ' Landscape is set before the form starts, so blocks are read from FlipClosed and offset
        ' by PictureBox18, and FlipOpen's 1 1 1 1 is not used.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & KeyPath, "Landscape", 1, RegistryValueKind.DWord)
        Using form = ShownForm()
            form.TextEditor.Text = "TTPodMain {" & NL & " FlipOpen {" & NL & "  Volume {" & NL & "   Position 1 1 1 1" & NL & "  }" & NL & " }" & NL &
                " FlipClosed {" & NL & "  Volume {" & NL & "   Position 5 6 7 8" & NL & "  }" & NL & "  Slider {" & NL & "   Position 9 10 11 12" & NL & "  }" & NL & " }" & NL & "}"
            Dim origin = form.PictureBox18.Location
            Assert.Equal(New Drawing.Rectangle(origin.X + 5, origin.Y + 6, 7, 8), form.PictureBox74.Bounds)
            ' Slider comes after Volume, so it overrides PictureBox76 with 9 10 11 12 and also
            ' places PictureBox36.
            Assert.Equal(New Drawing.Rectangle(origin.X + 9, origin.Y + 10, 11, 12), form.PictureBox76.Bounds)
            Assert.Equal(New Drawing.Rectangle(origin.X + 9, origin.Y + 10, 11, 12), form.PictureBox36.Bounds)
        End Using
    End Sub

    <Fact>
    Public Sub FieldThatIsNoNumberIsLoggedAndStopsPlacementThere()
        Using form = ShownForm()
            Dim before = form.PictureBox80.Bounds
            form.TextEditor.Text = "TTPodMain {" & NL & " FlipOpen {" & NL & "  Volume {" & NL & "   Position 1 2 3 4" & NL & "  }" & NL &
                "  Slider {" & NL & "   Position x 2 3 4" & NL & "  }" & NL & "  VolumeDownButton {" & NL & "   Position 9 9 9 9" & NL & "  }" & NL & " }" & NL & "}"
            ' "x" is not a number, so an error is logged.
            Assert.Contains("ERROR: ", form.DevEditor.Text)
            ' Volume comes before the failing line, so it was still applied, giving width 3.
            Assert.Equal(3, form.PictureBox74.Width)
            ' Placement stops at the failing line, so PictureBox80 keeps its earlier bounds
            ' although a later block gives 9 9 9 9.
            Assert.Equal(before, form.PictureBox80.Bounds)
        End Using
    End Sub

    <Fact>
    Public Sub ViewTogglesFlipTheirPartLayOutAgainAndPersist()
        Using form = ShownForm()
            Dim tabHeight = form.TabControl.Height
            form.StatusBarToolStripMenuItem.PerformClick()
            Assert.False(form.StatusStrip1.Visible)
            ' Hiding the status bar lays out the form again, giving the tab control more height.
            Assert.True(form.TabControl.Height > tabHeight)
            ' Each toggle is stored at once as 0 or 1.
            Assert.Equal(0, RegistryValue("StatusBar"))

            form.TextEditorToolStripMenuItem.PerformClick()
            Assert.False(form.TextEditor.Visible)
            ' With the editor hidden, only 14 is taken from the form width.
            Assert.Equal(form.Size.Width - 14, form.TabControl.Width)
            Assert.Equal(0, RegistryValue("TextEditor"))

            form.DevModeToolStripMenuItem1.PerformClick()
            Assert.True(form.DevEditor.Visible)
            Assert.Equal(1, RegistryValue("DevMode"))

            ' Toggling again restores the status bar and stores 1.
            form.StatusBarToolStripMenuItem.PerformClick()
            Assert.True(form.StatusStrip1.Visible)
            Assert.Equal(1, RegistryValue("StatusBar"))
        End Using
    End Sub
End Class
