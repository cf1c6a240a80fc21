Imports System
Imports System.IO
Imports Microsoft.Win32
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Working folder for the open project's skin.ini or skin.txt and its .bmp files. Open, Save
    ''' and Import all read or write here.
    ''' </summary>
    Dim projectDir As String
    ''' <summary>
    ''' Scratch folder for the unpacked 7za.exe and temp.7z. It is created before each use and
    ''' deleted recursively afterwards, so nothing left in it survives.
    ''' </summary>
    Dim tempDir As String
    ''' <summary>
    ''' Name without folder or extension. The New command shows it in its save prompt.
    ''' </summary>
    Dim projectName As String
    ''' <summary>
    ''' Kept at form level so the New command can read its FileName after SaveAs returns.
    ''' </summary>
    Dim saveFileDialog1 As New SaveFileDialog
    ''' <summary>
    ''' Full path of the project archive that was opened. Save writes back to this path, and when it
    ''' is Nothing or empty, Save falls back to SaveAs.
    ''' </summary>
    Dim savedAs As String

    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents TextEditor As System.Windows.Forms.TextBox
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents ModifiedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Xcoord As System.Windows.Forms.TextBox
    Friend WithEvents Ycoord As System.Windows.Forms.TextBox
    Friend WithEvents BmpCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Rotate As System.Windows.Forms.Button

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Dim myStream As Stream = Nothing
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        openFileDialog1.Filter = "TTPod skin project (*.ttproj)|*.ttproj|TTPod skin configuration files (*.skn)|*.skn|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = True
        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Try
                ' The stream is opened only to check that the file can be read, and the Finally
                ' block closes it at once. The Finally block also enables the editing controls
                ' even when opening threw.
                myStream = openFileDialog1.OpenFile()
            Catch Ex As Exception
                MessageBox.Show(Ex.Message)
            Finally
                ' Check this again, since we need to make sure we didn't throw an exception on open.
                If (myStream IsNot Nothing) Then
                    myStream.Close()
                End If
                Xcoord.Enabled = True
                Ycoord.Enabled = True
                Rotate.Enabled = True
                BmpCombo.Enabled = True
                TabControl.Enabled = True
                TextEditor.Enabled = True
                ' Setting project here is temporary. The archive branch clears it again after
                ' loading the text, because assigning TextEditor.Text fires TextChanged, which
                ' sets it back to True.
                project = True
                LoadImages()
                Call enableMenuItems()
                Me.Text = openFileDialog1.FileName & " - " & Application.ProductName
            End Try

            Select Case Path.GetExtension(openFileDialog1.FileName)
                Case ".ttproj", ".7z", ".zip" 'opens projects
                    Directory.CreateDirectory(tempDir)
                    ' FileMode.Create overwrites any 7za.exe left from an earlier run.
                    Dim Stream As New System.IO.FileStream(tempDir & "\7za.exe", IO.FileMode.Create)
                    Stream.Write(My.Resources._7za, 0, My.Resources._7za.Length)
                    Stream.Close()
                    ' The 7-Zip e command extracts every file straight into projectDir without the
                    ' archive's folders, and -y answers yes to overwrite prompts. Shell returns as
                    ' soon as the process starts, so the loop below does the waiting.
                    Shell(Chr(34) & tempDir & "\7za.exe" & Chr(34) & " e -y " & Chr(34) & openFileDialog1.FileName & Chr(34) & " -o" & Chr(34) & projectDir & Chr(34))
                    Dim processes, objWMIService, objItem, lngX, i
                    i = False
                    objWMIService = GetObject("winmgmts://.")
                    lngX = 0
                    ' The loop ends only when a full WMI process list has no 7za.exe in it.
                    ' Increment takes an Integer, so lngX is rounded on each pass: the first
                    ' passes add 0, and by about the sixth pass 0.6 rounds to 1.
                    While i = False
                        processes = objWMIService.ExecQuery("Select * from win32_Process")
                        For Each objItem In processes
                            If UCase(objItem.Name) <> UCase("7za.exe") Then
                                i = True
                            Else
                                i = False
                                Exit For
                            End If
                        Next objItem
                        lngX = lngX + 0.1
                        If lngX < 100 Then
                            ToolStripProgressBar1.Increment(lngX)
                        End If
                    End While
                    ' Extraction flattens folders, so skin.ini must be somewhere in the archive.
                    ' If it is missing, ReadAllText throws and none of the steps below run. The
                    ' assignment fires TextChanged, which parses the text and places the previews.
                    TextEditor.Text = IO.File.ReadAllText(projectDir & "\skin.ini")
                    ' The LoadImages call in the Finally block ran before extraction. This call
                    ' runs now that the archive's bitmaps are in projectDir.
                    LoadImages()
                    Directory.Delete(tempDir, True)
                    projectName = Path.GetFileNameWithoutExtension(openFileDialog1.FileName)
                    savedAs = openFileDialog1.FileName
                    ' FileName keeps the archive path without its extension. The export and import
                    ' handlers use the same field.
                    FileName = Path.GetDirectoryName(openFileDialog1.FileName) & "\" & Path.GetFileNameWithoutExtension(openFileDialog1.FileName)
                    ' Clears the modified state that TextChanged set when the text was loaded
                    ' above.
                    ModifiedToolStripMenuItem.Enabled = False
                    project = False
                    ' Placement runs again after LoadImages, because the run triggered by
                    ' TextChanged came before the images were loaded.
                    placeBitmaps()
                Case ".skn", ".txt" 'opens configs
                    ' The old project folder is removed first so no earlier bitmaps remain. The
                    ' File.Copy below has no overwrite flag and would throw if skin.txt already
                    ' existed.
                    If Directory.Exists(projectDir) Then
                        Directory.Delete(projectDir, True)
                    End If

                    Directory.CreateDirectory(projectDir)
                    File.Copy(openFileDialog1.FileName, projectDir & "\skin.txt")
                    TextEditor.Text = IO.File.ReadAllText(projectDir & "\skin.txt")
                    projectName = Path.GetFileNameWithoutExtension(openFileDialog1.FileName)
                    ModifiedToolStripMenuItem.Enabled = False
                    project = False
                Case Else
                    MsgBox("Unknown file type.", MsgBoxStyle.Exclamation, Application.ProductName)
                    ' Reopens the dialog, and this repeats until a known type is chosen or the
                    ' user cancels. The Finally block above has already enabled the controls and
                    ' set the title.
                    OpenToolStripMenuItem_Click(sender, e)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Comparing a String with Nothing treats Nothing as "", so an empty savedAs also goes to
    ''' SaveAs.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If savedAs = Nothing Then
            SaveAs()
        Else
            ' The text is written first so that the archive picks up the current configuration.
            File.WriteAllText(projectDir & "\skin.ini", TextEditor.Text)
            Directory.CreateDirectory(tempDir)
            Dim Stream As New System.IO.FileStream(tempDir & "\7za.exe", IO.FileMode.Create)
            Stream.Write(My.Resources._7za, 0, My.Resources._7za.Length)
            Stream.Close()
            ToolStripProgressBar1.Visible = True
            ' The update works on a copy, so the original archive is untouched until 7za has
            ' finished.
            File.Copy(savedAs, (tempDir & "\temp.7z"), True)
            ' The u command adds new files and replaces changed ones from projectDir. Files
            ' already in the archive but no longer on disk are kept.
            Shell(Chr(34) & tempDir & "\7za.exe" & Chr(34) & " u -t7z -mx9 -y -mm=Deflate -mx9 -mfb=128 -mpass=10 " & Chr(34) & tempDir & "\temp.7z" & Chr(34) & " " & Chr(34) & projectDir & "\*" & Chr(34))
            Dim processes, objWMIService, objItem, lngX, i
            i = False
            objWMIService = GetObject("winmgmts://.")
            lngX = 0
            While i = False
                processes = objWMIService.ExecQuery("Select * from win32_Process")
                For Each objItem In processes
                    If UCase(objItem.Name) <> UCase("7za.exe") Then
                        i = True
                    Else
                        i = False
                        Exit For
                    End If
                Next objItem
                lngX = lngX + 0.1
                If lngX < 100 Then
                    ToolStripProgressBar1.Increment(lngX)
                End If
            End While
            ' The updated copy replaces the archive at savedAs.
            If File.Exists(savedAs) Then
                File.Delete(savedAs)
            End If
            File.Copy(tempDir & "\temp.7z", savedAs, True)
            ' This also removes temp.7z and 7za.exe.
            Directory.Delete(tempDir, True)
            ToolStripProgressBar1.Visible = False
            ' The name is taken from the form's save dialog, not from savedAs.
            projectName = Path.GetFileNameWithoutExtension(saveFileDialog1.FileName)
            ModifiedToolStripMenuItem.Enabled = False
            project = False
        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Call SaveAs()
    End Sub
    ''' <summary>
    ''' True while there are unsaved changes. TextChanged and the Open handler set it, and a
    ''' finished load or save clears it.
    ''' </summary>
    Dim project As Boolean
    ''' <summary>
    ''' Shared path: the chosen .mbm for import, the export target, or an opened archive's path
    ''' without its extension.
    ''' </summary>
    Dim FileName As String
    Private Sub ImportBitmapsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportBitmapsToolStripMenuItem.Click
        Dim myStream As Stream = Nothing
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        openFileDialog1.Filter = "Bitmap files (*.bmp)|*.bmp|Multibitmap file (*.mbm)|*.mbm"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = True
        ' The branch below is chosen by the extension of FileName, which is the first selected
        ' file. The .bmp branch then copies every selected file, whatever its type.
        openFileDialog1.Multiselect = True

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                ' With several files selected, OpenFile opens only the first one, and only as a
                ' readability check.
                myStream = openFileDialog1.OpenFile()
            Catch Ex As Exception
                MessageBox.Show(Ex.Message)
            Finally
                ' Check this again, since we need to make sure we didn't throw an exception on open.
                If (myStream IsNot Nothing) Then
                    myStream.Close()
                End If
            End Try

            Select Case Path.GetExtension(openFileDialog1.FileName)
                Case ".bmp"
                    If Directory.Exists(projectDir) = False Then
                        Directory.CreateDirectory(projectDir)
                    End If
                    For Each bmp As String In openFileDialog1.FileNames
                        Try
                            ' CopyFile without overwrite throws when the name already exists. The
                            ' message is shown and the loop goes on to the next file.
                            My.Computer.FileSystem.CopyFile(bmp, projectDir & "\" & Path.GetFileName(bmp))
                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Critical, Application.ProductName)
                        End Try
                    Next
                    LoadImages()
                Case ".mbm"
                    Cursor = Cursors.WaitCursor
                    FileName = openFileDialog1.FileName
                    Dim Stream As New System.IO.FileStream(Application.StartupPath & "\bmconv.exe", IO.FileMode.Create)
                    Stream.Write(My.Resources.bmconv, 0, My.Resources.bmconv.Length)
                    Stream.Close()
                    Dim lngX, processes, objWMIService, objItem, i
                    lngX = 0
                    ' bmconv is run from the startup folder by bare name, so the .mbm is copied
                    ' there first.
                    File.Copy(FileName, Application.StartupPath & "\" & Path.GetFileName(FileName), True)
                    Try
                        ChDir(Application.StartupPath)
                        ' The /u list names the unpacked bitmaps image0.bmp to image83.bmp in
                        ' order, the same names the export packs back. If Shell fails, only a
                        ' message is shown and the wait below still runs.
                        Shell("bmconv.exe /u " & Chr(34) & Path.GetFileName(FileName) & Chr(34) & " image0.bmp image1.bmp image2.bmp image3.bmp image4.bmp image5.bmp image6.bmp image7.bmp image8.bmp image9.bmp image10.bmp image11.bmp image12.bmp image13.bmp image14.bmp image15.bmp image16.bmp image17.bmp image18.bmp image19.bmp image20.bmp image21.bmp image22.bmp image23.bmp image24.bmp image25.bmp image26.bmp image27.bmp image28.bmp image29.bmp image30.bmp image31.bmp image32.bmp image33.bmp image34.bmp image35.bmp image36.bmp image37.bmp image38.bmp image39.bmp image40.bmp image41.bmp image42.bmp image43.bmp image44.bmp image45.bmp image46.bmp image47.bmp image48.bmp image49.bmp image50.bmp image51.bmp image52.bmp image53.bmp image54.bmp image55.bmp image56.bmp image57.bmp image58.bmp image59.bmp image60.bmp image61.bmp image62.bmp image63.bmp image64.bmp image65.bmp image66.bmp image67.bmp image68.bmp image69.bmp image70.bmp image71.bmp image72.bmp image73.bmp image74.bmp image75.bmp image76.bmp image77.bmp image78.bmp image79.bmp image80.bmp image81.bmp image82.bmp image83.bmp")
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                    End Try
                    i = False
                    objWMIService = GetObject("winmgmts://.")
                    ' Waits the same way as Open, until no bmconv.exe appears in a full process
                    ' list.
                    While i = False
                        processes = objWMIService.ExecQuery("Select * from win32_Process")
                        For Each objItem In processes
                            If UCase(objItem.Name) <> UCase("bmconv.exe") Then
                                i = True
                            Else
                                i = False
                                Exit For
                            End If
                        Next objItem
                        lngX = lngX + 0.1
                        If lngX < 100 Then
                            ToolStripProgressBar1.Increment(lngX)
                        End If
                    End While
                    ' Every .bmp in the startup folder is moved, including any that did not come
                    ' from this .mbm. Files in projectDir with the same name are overwritten.
                    For Each bmpFile As String In Directory.GetFiles(Application.StartupPath, "*.bmp")
                        If File.Exists(bmpFile) = True Then
                            My.Computer.FileSystem.MoveFile(bmpFile, projectDir & "\" & Path.GetFileName(bmpFile), True)
                        End If
                    Next
                    ' Removes the copied .mbm and the converter from the startup folder.
                    File.Delete(Application.StartupPath & "\" & Path.GetFileName(FileName))
                    File.Delete(Application.StartupPath & "\bmconv.exe")
                    LoadImages()
                    Cursor = Cursors.Default
            End Select
        End If
    End Sub

End Class
