' Builds and exports a skin and handles the menu commands of the main form. The export handler
' writes the embedded converter program beside the executable and copies the project's bitmaps
' there. It starts the converter with a fixed image list, polls WMI until the process is gone,
' then moves skin.mbm to the chosen path and removes the copies. After that it runs a second
' embedded converter from tempDir and waits for it to exit. The view toggles flip their own
' Checked state, resize and relayout the tabs, and store the choice as a 0/1 DWord under the
' current user's registry key.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so handlers can bind with Handles; the status bar menu toggle drives its
    ''' Visible.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Undo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAll As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Shown only while the dev mode menu item is checked.
    ''' </summary>
    Friend WithEvents DevEditor As System.Windows.Forms.TextBox
    Friend WithEvents StatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DevModeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Centred in TabPage1 with PictureBoxes 13, 16 and 18 whenever the text editor is toggled.
    ''' </summary>
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox

    Private Sub ExportBitmapsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportBitmapsToolStripMenuItem.Click
        Dim SaveFileDialog1 As New SaveFileDialog

        SaveFileDialog1.InitialDirectory = 0
        SaveFileDialog1.Filter = "Multibitmap file (*.mbm)|*.mbm"
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.RestoreDirectory = True

        FileName = SaveFileDialog1.FileName
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            ' OpenFile creates or truncates the chosen file, so it exists afterwards; the delete
            ' before File.Move is needed because Move throws when the target exists.
            Dim fs As System.IO.Stream = SaveFileDialog1.OpenFile()
            If (fs IsNot Nothing) Then
                fs.Close()
            End If
            FileName = SaveFileDialog1.FileName
            System.IO.Directory.CreateDirectory(tempDir)

            Dim wmi, task, i
            Dim procName, progress
            ' FileMode.Create overwrites any converter left over from an earlier run, so the
            ' embedded bytes are always the ones executed.
            Dim fileStream As System.IO.FileStream = New System.IO.FileStream(Application.StartupPath & "\bmconv.exe", System.IO.FileMode.Create)
            fileStream.Write(My.Resources.bmconv, 0, My.Resources.bmconv.Length)
            fileStream.Close()
            progress = 0
            Try
                ' Copies overwrite same-named files already in the startup folder. A missing
                ' projectDir raises here, is reported, and the Finally block still runs the
                ' converter.
                Dim bitmapFiles As String() = System.IO.Directory.GetFiles(projectDir, "*.bmp")
                For Each bitmapFile As String In bitmapFiles
                    If System.IO.File.Exists(bitmapFile) Then
                        System.IO.File.Copy(bitmapFile, Application.StartupPath & "\" & System.IO.Path.GetFileName(bitmapFile), True)
                    End If
                Next
            Catch Ex As Exception
                MsgBox(Ex.Message, MsgBoxStyle.Critical)
            Finally
                ' The bitmaps must be named image0.bmp to image83.bmp, because this list fixes
                ' their order in skin.mbm and gives each one its own flag. Because this runs in
                ' Finally, the converter starts even if copying failed and whatever .bmp files are
                ' already there get packed. The Move further down expects skin.mbm in the startup
                ' folder, so bmconv runs there.
                ChDir(Application.StartupPath)
                ' Shell returns as soon as the process starts and does not wait for it to finish,
                ' which is why the WMI polling loop below is needed before skin.mbm can be moved.
                Call Shell("bmconv.exe skin.mbm /c16image0.bmp /8image1.bmp /c16image2.bmp /8image3.bmp /c16image4.bmp /8image5.bmp /c16image6.bmp /8image7.bmp /c16image8.bmp /8image9.bmp /c16image10.bmp /8image11.bmp /c16image12.bmp /8image13.bmp /c16image14.bmp /8image15.bmp /c16image16.bmp /8image17.bmp /c16image18.bmp /c16image19.bmp /c16image20.bmp /c16image21.bmp /c16image22.bmp /c16image23.bmp /c16image24.bmp /c16image25.bmp /c4image26.bmp /c4image27.bmp /c16image28.bmp /c16image29.bmp /c4image30.bmp /c4image31.bmp /c4image32.bmp /c4image33.bmp /c4image34.bmp /c4image35.bmp /c16image36.bmp /8image37.bmp /c16image38.bmp /8image39.bmp /c16image40.bmp /8image41.bmp /c16image42.bmp /8image43.bmp /c16image44.bmp /8image45.bmp /c16image46.bmp /8image47.bmp /c16image48.bmp /8image49.bmp /c16image50.bmp /8image51.bmp /c16image52.bmp /8image53.bmp /c16image54.bmp /8image55.bmp /c16image56.bmp /8image57.bmp /c16image58.bmp /8image59.bmp /c16image60.bmp /8image61.bmp /c16image62.bmp /8image63.bmp /c16image64.bmp /c8image65.bmp /c16image66.bmp /c16image67.bmp /c16image68.bmp /c16image69.bmp /8image70.bmp /c16image71.bmp /c16image72.bmp /c8image73.bmp /c16image74.bmp /c8image75.bmp /c16image76.bmp /c8image77.bmp /c16image78.bmp /8image79.bmp /c16image80.bmp /8image81.bmp /c16image82.bmp /c8image83.bmp", AppWinStyle.Hide)
            End Try


            i = False
            ' Late-bound WMI connection to the local machine; the untyped Dim variables above hold
            ' these COM objects.
            wmi = GetObject("winmgmts://.")
            ' Within a pass, a process named bmconv.exe sets i to False and exits the For, so the
            ' pass repeats. A pass that sees no such process leaves i True, and the loop ends. The
            ' name comparison ignores case through UCase.
            Do While i = False
                task = wmi.ExecQuery("Select * from win32_Process")
                For Each procName In task
                    If UCase(procName.Name) <> UCase("bmconv.exe") Then
                        i = True
                    Else
                        i = False
                        Exit For
                    End If
                Next
                ' progress grows by 0.1 per pass and is passed to Increment as a whole number. The
                ' first passes add nothing, and by the tenth pass (progress 1.0) each pass adds
                ' one step. Updates stop once progress reaches 100.
                progress = progress + 0.1
                If progress < 100 Then
                    ToolStripProgressBar1.Increment(progress)
                End If
            Loop
            Try
                ' Removes the empty file created by OpenFile, or an older export, so the Move can
                ' succeed.
                If System.IO.File.Exists(FileName) Then
                    System.IO.File.Delete(FileName)
                End If
                System.IO.File.Move(Application.StartupPath & "\skin.mbm", FileName)
                ' Deletes every .bmp in the startup folder, not only the ones copied from
                ' projectDir. If any step throws, the remaining cleanup is skipped and the message
                ' is shown.
                For Each bitmapFile As String In System.IO.Directory.GetFiles(Application.StartupPath, "*.bmp")
                    If System.IO.File.Exists(bitmapFile) Then
                        System.IO.File.Delete(bitmapFile)
                    End If
                Next
                System.IO.File.Delete(Application.StartupPath & "\bmconv.exe")
            Catch Ex As Exception
                MsgBox(Ex.Message, MsgBoxStyle.Critical)
            End Try
            Me.Cursor = Cursors.Default
            MsgBox("Convert the MBM to TTB manually.", MsgBoxStyle.Information)


            ' CreateDirectory does nothing if tempDir already exists.
            System.IO.Directory.CreateDirectory(tempDir)
            Try
                Dim fileStream2 As New System.IO.FileStream(tempDir & "\ttbconverter.exe", System.IO.FileMode.Create)
                fileStream2.Write(My.Resources.ttbconverter, 0, My.Resources.ttbconverter.Length)
                fileStream2.Close()
                ' Process.Start returns immediately, so the same WMI poll as above waits for
                ' ttbconverter.exe to leave the process list. It reuses the wmi object and does
                ' not update the progress bar.
                System.Diagnostics.Process.Start(tempDir & "\ttbconverter.exe")
                i = False
                Do While i = False
                    task = wmi.ExecQuery("Select * from win32_Process")
                    For Each procName In task
                        If UCase(procName.Name) <> UCase("ttbconverter.exe") Then
                            i = True
                        Else
                            i = False
                            Exit For
                        End If
                    Next
                Loop
            Catch Ex As Exception
                MsgBox(Ex.Message, MsgBoxStyle.Critical)
            Finally
                ' Runs whether or not the converter started. Deleting tempDir recursively removes
                ' it entirely, so later code that needs it must create it again, as this handler
                ' does with CreateDirectory.
                System.IO.File.Delete(tempDir & "\ttbconverter.exe")
                System.IO.Directory.Delete(tempDir, True)
            End Try

        End If
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub
    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        TextEditor.Undo()
    End Sub
    Private Sub RedoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedoToolStripMenuItem.Click
        TextEditor.Undo()
    End Sub
    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        TextEditor.SelectAll()
    End Sub
    ''' <summary>
    ''' The handler flips Checked itself, then resizes the tab control and re-places the bitmaps,
    ''' because hiding the strip changes the space available.
    ''' </summary>
    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        StatusBarToolStripMenuItem.Checked = Not StatusBarToolStripMenuItem.Checked
        StatusStrip1.Visible = StatusBarToolStripMenuItem.Checked
        SetTabControlSize()
        TabControl.Refresh()
        placeBitmaps()
        If StatusBarToolStripMenuItem.Checked Then
            ' The string "1" or "0" is stored with DWord kind, so the registry holds the number.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "StatusBar", "1", Microsoft.Win32.RegistryValueKind.DWord)
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "StatusBar", "0", Microsoft.Win32.RegistryValueKind.DWord)
        End If
    End Sub
    Private Sub TextEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextEditorToolStripMenuItem.Click
        ' Toggling the editor changes the tab page size, so the pictures are re-centred after
        ' SetTabControlSize.
        TextEditorToolStripMenuItem.Checked = Not TextEditorToolStripMenuItem.Checked
        TextEditor.Visible = TextEditorToolStripMenuItem.Checked
        SetTabControlSize()
        TabControl.Refresh()
        ' Centring formula: for a page 400 wide and a box 100 wide, Left = 200 - 50 = 150. The
        ' same is done for Top with the heights.
        PictureBox13.Left = TabPage1.Width / 2 - PictureBox13.Width / 2
        PictureBox13.Top = TabPage1.Height / 2 - PictureBox13.Height / 2
        PictureBox16.Left = TabPage1.Width / 2 - PictureBox16.Width / 2
        PictureBox16.Top = TabPage1.Height / 2 - PictureBox16.Height / 2
        PictureBox18.Left = TabPage1.Width / 2 - PictureBox18.Width / 2
        PictureBox18.Top = TabPage1.Height / 2 - PictureBox18.Height / 2
        PictureBox20.Left = TabPage1.Width / 2 - PictureBox20.Width / 2
        PictureBox20.Top = TabPage1.Height / 2 - PictureBox20.Height / 2
        placeBitmaps()
        If TextEditorToolStripMenuItem.Checked Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "TextEditor", "1", Microsoft.Win32.RegistryValueKind.DWord)
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "TextEditor", "0", Microsoft.Win32.RegistryValueKind.DWord)
        End If
    End Sub
    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        Options.Show()
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AboutBox.Show()
    End Sub
    ''' <summary>
    ''' Same toggle-and-persist pattern as the other view items, under the DevMode value.
    ''' </summary>
    Private Sub DevModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DevModeToolStripMenuItem1.Click
        DevModeToolStripMenuItem1.Checked = Not DevModeToolStripMenuItem1.Checked
        DevEditor.Visible = DevModeToolStripMenuItem1.Checked
        ' Scrolls the dev editor so its caret is in view once it is shown.
        DevEditor.ScrollToCaret()
        If DevModeToolStripMenuItem1.Checked Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "DevMode", "1", Microsoft.Win32.RegistryValueKind.DWord)
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "DevMode", "0", Microsoft.Win32.RegistryValueKind.DWord)
        End If
    End Sub
    ''' <summary>
    ''' Opens the same Options form as OptionsToolStripMenuItem_Click.
    ''' </summary>
    Private Sub OptionsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem1.Click
        Options.Show()
    End Sub
End Class
