Imports Microsoft.Win32

''' <summary>
''' Checks New, Open, Save, Save As and Rotate against the project folder, 7z archives, plain
''' configuration files and the save prompts.
''' </summary>
Public Class ProjectTests

    Public Sub New()
        ClearRegistry()
        ' Each test starts with the registry key deleted and an empty test folder for the files it
        ' saves.
        ClearTestFolder()
    End Sub

    Private Function ArchivedText(archive As String) As String
        ' 7za x -so extracts only skin.ini to standard output, and redirecting that output
        ' requires UseShellExecute to be off.
        Dim info As New ProcessStartInfo("7za", "x -so """ & archive & """ skin.ini") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using sevenZip = Process.Start(info)
            Return sevenZip.StandardOutput.ReadToEnd()
        End Using
    End Function

    <Fact>
    Public Sub NewShowsTheTemplateWithItsBitmapsLoadedAndPlaced()
        Using form = ShownForm()
            form.NewToolStripMenuItem.PerformClick()
            Assert.Equal("untitled - TTPod Skin Editor", form.Text)
            Assert.StartsWith("TTPodMain {", form.TextEditor.Text)
            ' New writes the template's skin.ini into the project folder, and the editor shows
            ' exactly that text.
            Assert.Equal(File.ReadAllText(Path.Combine(ProjectDir, "skin.ini")), form.TextEditor.Text)
            Assert.Equal(84, form.BmpCombo.Items.Count)
            Assert.NotNull(form.PictureBox1.Image)
            Assert.NotNull(form.PictureBox83.Image)
            Assert.True(form.SaveAsToolStripMenuItem.Enabled AndAlso form.TextEditor.Enabled AndAlso form.Rotate.Enabled)
            ' The template's FlipOpen Analyzer block.
            Assert.Equal(New Drawing.Rectangle(form.PictureBox19.Left + 20, form.PictureBox19.Top + 20, 200, 100), form.PictureBox72.Bounds)
            Assert.DoesNotContain("ERROR", form.DevEditor.Text)
            ' The extraction folder must not be left behind after New.
            Assert.False(Directory.Exists(TempDir))
        End Using
    End Sub

    <Fact>
    Public Sub RotateSwitchesOrientationBitmapsAndRegistry()
        Using form = ShownForm()
            form.NewToolStripMenuItem.PerformClick()
            ' Replacing image76.bmp in the project folder with a 7 by 3 bitmap shows which file
            ' each orientation loads.
            Dim bitmap As New Drawing.Bitmap(7, 3)
            bitmap.Save(Path.Combine(ProjectDir, "image76.bmp"), Drawing.Imaging.ImageFormat.Bmp)
            Dim portraitSlider = form.PictureBox36.Bounds

            form.Rotate.PerformClick()
            Assert.Equal(1, RegistryValue("Landscape"))
            Assert.Equal(ChrW(&H21BB).ToString(), form.Rotate.Text)
            Assert.True(form.PictureBox18.Visible)
            Assert.False(form.PictureBox19.Visible)
            ' Landscape loads the new 7-wide image76.bmp.
            Assert.Equal(7, form.PictureBox76.Image.Width)
            ' The slider moves because landscape places it from a different block.
            Assert.NotEqual(portraitSlider, form.PictureBox36.Bounds)

            form.Rotate.PerformClick()
            Assert.Equal(0, RegistryValue("Landscape"))
            Assert.True(form.PictureBox19.Visible)
            ' Back in portrait, the 16-wide bitmap returns and the slider gets its portrait bounds
            ' again.
            Assert.Equal(16, form.PictureBox76.Image.Width)
            Assert.Equal(portraitSlider, form.PictureBox36.Bounds)
        End Using
    End Sub

    <Fact>
    Public Sub SaveAsProjectSaveAndOpenGoThroughA7zArchive()
        Dim archive = Path.Combine(TestFolder, "mine.ttproj")
        Using form = ShownForm()
            form.NewToolStripMenuItem.PerformClick()
            ' The single answer is typed as the file name and Save is pressed, and the .ttproj
            ' name selects the archive format.
            Using New Dialogs(archive)
                form.SaveAsToolStripMenuItem.PerformClick()
            End Using
            Assert.Equal(archive & " - TTPod Skin Editor", form.Text)
            Assert.Equal(form.TextEditor.Text, ArchivedText(archive))

            form.TextEditor.Text = form.TextEditor.Text.Replace("Position 20 20 200 100", "Position 21 22 23 24")
            ' Save asks nothing and rewrites the archive named in the title.
            form.SaveToolStripMenuItem.PerformClick()
            Assert.Contains("Position 21 22 23 24", ArchivedText(archive))
        End Using
        ' A fresh form opens the archive, and the text, the placement from 21 22 23 24 and the
        ' bitmaps all come from it.
        Using form = ShownForm()
            Using New Dialogs(archive)
                form.OpenToolStripMenuItem.PerformClick()
            End Using
            Assert.Equal(archive & " - TTPod Skin Editor", form.Text)
            Assert.Contains("Position 21 22 23 24", form.TextEditor.Text)
            Assert.Equal(New Drawing.Rectangle(form.PictureBox19.Left + 21, form.PictureBox19.Top + 22, 23, 24), form.PictureBox72.Bounds)
            Assert.NotNull(form.PictureBox50.Image)
        End Using
    End Sub

    <Fact>
    Public Sub SaveAsConfigurationWritesTheTextAloneAndOpenShowsIt()
        ' A .skn file holds the configuration text alone, not an archive.
        Dim configuration = Path.Combine(TestFolder, "mine.skn")
        Using form = ShownForm()
            form.NewToolStripMenuItem.PerformClick()
            form.TextEditor.Text &= "# mine"
            Using New Dialogs(configuration)
                form.SaveAsToolStripMenuItem.PerformClick()
            End Using
            Assert.EndsWith("# mine", File.ReadAllText(configuration))
            form.TextEditor.Text = ""
            Using New Dialogs(configuration)
                form.OpenToolStripMenuItem.PerformClick()
            End Using
            Assert.EndsWith("# mine", form.TextEditor.Text)
            ' Opening clears the modified state, so the Modified item is disabled.
            Assert.False(form.ModifiedToolStripMenuItem.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub UnknownFileTypeIsRefusedAndAskedAgain()
        Dim other = Path.Combine(TestFolder, "other.abc")
        File.WriteAllText(other, "text")
        Using form = ShownForm()
            ' The answers go in order: the file name, OK for the refusal, then Cancel for the
            ' dialog that opens again.
            Using dialogs As New Dialogs(other, "OK", "Cancel")
                form.OpenToolStripMenuItem.PerformClick()
                Assert.Equal({"Unknown file type."}, dialogs.Messages)
            End Using
            Assert.Equal("", form.TextEditor.Text)
        End Using
        Using form = ShownForm()
            form.NewToolStripMenuItem.PerformClick()
            Dim configuration = Path.Combine(TestFolder, "mine.skn")
            ' The .abc name is refused and OK closes the message. The reopened dialog then gets
            ' the .skn name, which is saved and shown in the title.
            Using dialogs As New Dialogs(Path.Combine(TestFolder, "mine.abc"), "OK", configuration)
                form.SaveAsToolStripMenuItem.PerformClick()
                Assert.Equal({"Unknown file type."}, dialogs.Messages)
            End Using
            Assert.Equal(form.TextEditor.Text, File.ReadAllText(configuration))
            Assert.Equal(configuration & " - TTPod Skin Editor", form.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NewThatCannotSetUpTheProjectSaysWhyAndCarriesOn()
        Directory.CreateDirectory(Path.GetDirectoryName(ProjectDir))
        If Directory.Exists(ProjectDir) Then Directory.Delete(ProjectDir, True)
        ' A plain file where the project folder belongs keeps New from setting the folder up.
        File.WriteAllText(ProjectDir, "in the way")
        Try
            Using form = ShownForm()
                Using dialogs As New Dialogs("OK")
                    form.NewToolStripMenuItem.PerformClick()
                    ' Exactly one message is expected, and its text is not checked.
                    Assert.Single(dialogs.Messages)
                End Using
                Assert.False(form.TextEditor.Enabled)
            End Using
        Finally
            ' The blocking file is removed even when an assertion fails, so later tests can create
            ' the folder.
            File.Delete(ProjectDir)
        End Try
    End Sub

    <Fact>
    Public Sub NewWithChangesOffersToSaveThem()
        Using form = ShownForm()
            form.NewToolStripMenuItem.PerformClick()
            form.TextEditor.Text = "kept"
            Using dialogs As New Dialogs("Cancel")
                form.NewToolStripMenuItem.PerformClick()
                ' Changed text makes New ask first, and Cancel keeps the text.
                Assert.Equal({"Save changes to untitled?"}, dialogs.Messages)
            End Using
            Assert.Equal("kept", form.TextEditor.Text)
            ' Yes opens the save dialog, which gets the file name, so the text is saved and the
            ' template is loaded.
            Using New Dialogs("Yes", Path.Combine(TestFolder, "kept.skn"))
                form.NewToolStripMenuItem.PerformClick()
            End Using
            Assert.Equal("kept", File.ReadAllText(Path.Combine(TestFolder, "kept.skn")))
            Assert.StartsWith("TTPodMain {", form.TextEditor.Text)
            form.TextEditor.Text = "dropped"
            ' No discards the change and loads the template.
            Using New Dialogs("No")
                form.NewToolStripMenuItem.PerformClick()
            End Using
            Assert.StartsWith("TTPodMain {", form.TextEditor.Text)
        End Using
    End Sub
End Class
