Imports System.Drawing
Imports System.Threading.Tasks

Public Class BitmapTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test and each starts
    ''' from an empty registry and test folder.
    ''' </summary>
    Public Sub New()
        ClearRegistry()
        ClearTestFolder()
    End Sub

    ' The program runs bmconv in its own folder, under the test host the host's, whatever folder it
    ' was started in.
    Private Shared Sub StartedElsewhere(job As Action)
        ' The current folder moves to TestFolder, away from Application.StartupPath, so the test
        ' passes only if bmconv.exe is found in the program's own folder and not relative to
        ' wherever the test host was started.
        Dim before = Environment.CurrentDirectory
        Environment.CurrentDirectory = TestFolder
        Try
            job()
        Finally
            Environment.CurrentDirectory = before
            ' This runs in Finally, so even a failed assertion removes the .bmp, .mbm and
            ' bmconv.exe leftovers from the startup folder before the next test.
            For Each leftover In Directory.GetFiles(Application.StartupPath).Where(Function(f) f.EndsWith(".bmp") OrElse f.EndsWith(".mbm") OrElse f.EndsWith("bmconv.exe"))
                File.Delete(leftover)
            Next
        End Try
    End Sub

    ' Stands for the user who closes the converter's window.
    Private Shared Sub CloseConverterWhenItRuns()
        ' This runs on another task because the export click does not return while the converter
        ' runs. It polls 400 times at 50 ms, about 20 seconds, then kills the first process whose
        ' command line names ttbconverter.exe.
        Task.Run(Sub()
                     For tries = 1 To 400
                         For Each running In Process.GetProcesses()
                             Try
                                 ' A process can end between GetProcesses and reading its cmdline;
                                 ' the resulting IOException is skipped.
                                 If File.ReadAllText("/proc/" & running.Id & "/cmdline").Contains("ttbconverter.exe") Then running.Kill() : Return
                             Catch ex As IOException
                             End Try
                         Next
                         Threading.Thread.Sleep(50)
                     Next
                 End Sub)
    End Sub

    <Fact>
    Public Sub ExportedBitmapsComeBackByImportIntoAProjectAndAreSaved()
        ' Both StartedElsewhere runs share these paths: the first writes the archive and the .mbm,
        ' the second reads them with a fresh form.
        Dim mbm = Path.Combine(TestFolder, "skin.mbm")
        Dim archive = Path.Combine(TestFolder, "skin.7z")
        StartedElsewhere(
            Sub()
                Using form = ShownForm()
                    form.NewToolStripMenuItem.PerformClick()
                    Using New Dialogs(archive)
                        form.SaveAsToolStripMenuItem.PerformClick()
                    End Using
                    ' A 5x6 bitmap with one red pixel at (2,3) stands apart from the other
                    ' bitmaps, so its round trip can be checked by size and colour.
                    Using marked As New Bitmap(5, 6)
                        marked.SetPixel(2, 3, Color.Red)
                        marked.Save(Path.Combine(ProjectDir, "image19.bmp"), Imaging.ImageFormat.Bmp)
                    End Using
                    CloseConverterWhenItRuns()
                    Using dialogs As New Dialogs(mbm, "OK")
                        form.ExportBitmapsToolStripMenuItem.PerformClick()
                        Assert.Equal({"Convert the MBM to TTB manually."}, dialogs.Messages)
                    End Using
                    ' This is a lower bound on the pixel data alone: 84 bitmaps × 16 × 16 pixels ×
                    ' 3 bytes = 64512 bytes.
                    Assert.True(New FileInfo(mbm).Length > 84 * 16 * 16 * 3)
                    Assert.Empty(Directory.GetFiles(Application.StartupPath).Where(Function(f) f.EndsWith(".bmp") OrElse f.EndsWith("bmconv.exe")))
                    Assert.False(Directory.Exists(TempDir))
                End Using
            End Sub)
        StartedElsewhere(
            Sub()
                Using form = ShownForm()
                    Using New Dialogs(archive)
                        form.OpenToolStripMenuItem.PerformClick()
                    End Using
                    ' The archive was saved before the marked image19 was written, so it must not
                    ' show yet; only the import brings it back.
                    Assert.NotEqual(New Size(5, 6), form.PictureBox19.Image.Size)
                    Using New Dialogs(mbm)
                        form.ImportBitmapsToolStripMenuItem.PerformClick()
                    End Using
                    Assert.Equal(84, Directory.GetFiles(ProjectDir, "image*.bmp").Length)
                    Assert.Equal(New Size(5, 6), form.PictureBox19.Image.Size)
                    Assert.Equal(Color.Red.ToArgb(), CType(form.PictureBox19.Image, Bitmap).GetPixel(2, 3).ToArgb())
                    Assert.Equal(New Size(320, 240), form.PictureBox18.Image.Size)
                    form.SaveToolStripMenuItem.PerformClick()
                End Using
                ' 7za's -o switch takes the folder with no space; this extracts only image19.bmp
                ' to prove the import was saved.
                Process.Start("7za", "e -y -o""" & TestFolder & """ """ & archive & """ image19.bmp").WaitForExit()
                Using saved As New Bitmap(Path.Combine(TestFolder, "image19.bmp"))
                    Assert.Equal(New Size(5, 6), saved.Size)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub ImportCopiesBitmapsAndReportsANameTheProjectHolds()
        Using bitmap As New Bitmap(9, 4)
            bitmap.Save(Path.Combine(TestFolder, "image84.bmp"), Imaging.ImageFormat.Bmp)
            bitmap.Save(Path.Combine(TestFolder, "image1.bmp"), Imaging.ImageFormat.Bmp)
            bitmap.Save(Path.Combine(TestFolder, "extra.bmp"), Imaging.ImageFormat.Bmp)
        End Using
        Using form = ShownForm()
            form.NewToolStripMenuItem.PerformClick()
            ' Two files are passed in one string of quoted paths.
            Using New Dialogs("""" & Path.Combine(TestFolder, "image84.bmp") & """ """ & Path.Combine(TestFolder, "extra.bmp") & """")
                form.ImportBitmapsToolStripMenuItem.PerformClick()
            End Using
            Assert.True(File.Exists(Path.Combine(ProjectDir, "extra.bmp")))
            Assert.Equal(New Size(9, 4), form.PictureBox84.Image.Size)

            ' A second import, of image1.bmp, must raise exactly one message, answered OK, and
            ' PictureBox1 keeps its 16x16 image.
            Using dialogs As New Dialogs(Path.Combine(TestFolder, "image1.bmp"), "OK")
                form.ImportBitmapsToolStripMenuItem.PerformClick()
                Assert.Single(dialogs.Messages)
            End Using
            Assert.Equal(New Size(16, 16), form.PictureBox1.Image.Size)
        End Using
    End Sub
End Class
