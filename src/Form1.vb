' Runs the main window of a skin editor that pairs a text configuration with numbered bitmaps. A
' project template embedded in the resources is unpacked into a temporary project folder; its
' skin.ini goes into TextEditor and its imageN.bmp files into the matching PictureBoxN previews on
' TabPage1. Previews can be dragged over a portrait or landscape background, and the X/Y labels
' show the position relative to that background, turning red when it is out of bounds. Picking a
' BmpCombo entry opens that bitmap in an external editor and turns Rotate into a reload button.
' Saving writes the text back to skin.ini and, for archive extensions, packs the project folder
' with an embedded 7za, waiting for it by polling the process list.
Imports System.Reflection, System.Resources, System.Text, Microsoft.Win32, System.Drawing, System.Drawing.Graphics, System.Windows.Forms, System.Diagnostics
Imports System.Xml, System.IO, System.Globalization, System.ComponentModel
Imports VB = Microsoft.VisualBasic
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Landscape picks the background and the orientation-specific images; Go is true between
    ''' MouseDown and MouseUp on a preview; TopSet and LeftSet record whether the grab offset for
    ''' the current drag has been taken; ReloadBtn makes the next Rotate click reload bitmaps
    ''' instead of rotating.
    ''' </summary>
    Dim Landscape, Go, TopSet, LeftSet, ReloadBtn As Boolean
    ''' <summary>
    ''' Holds the Rotate glyph while the button shows "F5", so Rotate_Click can put it back.
    ''' </summary>
    Dim lastBtnText As String
    Friend ImgEditor As String
    ''' <summary>
    ''' Drag state in form-relative pixels: HoldLeft/HoldTop is the cursor, OffLeft/OffTop is the
    ''' cursor's offset from the dragged box's corner, and Xpos/Ypos is the box position relative to
    ''' the current background.
    ''' </summary>
    Dim HoldLeft, HoldTop, OffLeft, OffTop, Xpos, Ypos As Integer
    ''' <summary>
    ''' One stream shared by LoadImages and changeBitmap; each use opens and closes it before the
    ''' next.
    ''' </summary>
    Dim fs As FileStream
    Dim msg, title As String
    Dim style As MsgBoxStyle
    Dim response As MsgBoxResult

    ''' <summary>
    ''' Sets the project folders and restores the editor, window, orientation and view options
    ''' kept under HKCU\Software\TTPod Skin Editor.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both folders sit under the system temp path in a subfolder named after the product;
        ' newProject deletes and refills projectDir, and tempDir exists only while 7za is needed.
        projectDir = Path.Combine(Path.GetTempPath(), Application.ProductName, "project")
        tempDir = Path.Combine(Path.GetTempPath(), Application.ProductName, "temp")
        ' Nothing when no editor has been set; BmpCombo_SelectedIndexChanged reads the same value
        ' again before launching.
        ImgEditor = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "Editor", Nothing)
        ' A missing value gives Nothing, which does not equal "1", so the window opens at normal
        ' size unless the stored value is 1.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "RunAsMaximized", Nothing) = "1" Then
            Me.WindowState = FormWindowState.Maximized
        End If
        Landscape = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "Landscape", Nothing) = "1"
        If Landscape Then Rotate.Text = ChrW(&H21BB) Else Rotate.Text = ChrW(&H21BA)
        ' The view switches test "<> 0", so a missing value counts as on: with no StatusBar value,
        ' Nothing compares as an empty string, "" <> "0" is true, and the status bar is shown.
        ' Landscape and DevMode test "= 1" and so default to off.
        StatusBarToolStripMenuItem.Checked = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "StatusBar", Nothing) <> "0"
        StatusStrip1.Visible = StatusBarToolStripMenuItem.Checked
        TextEditorToolStripMenuItem.Checked = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "TextEditor", Nothing) <> "0"
        TextEditor.Visible = TextEditorToolStripMenuItem.Checked
        DevModeToolStripMenuItem1.Checked = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "DevMode", Nothing) = "1"
        DevEditor.Visible = DevModeToolStripMenuItem1.Checked
        ' Runs after the flags are read because both calls depend on them: elementVisibility on
        ' Landscape and SetTabControlSize on the editor and status bar visibility.
        elementVisibility()
        SetTabControlSize()
    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Refits the tab area, editor and bottom row to the new form size.
        SetTabControlSize()
    End Sub

    ''' <summary>
    ''' Shows each imageN.bmp of the project in PictureBoxN. The files are read through a stream,
    ''' as in changeBitmap, so they stay free for the bitmap editor and 7za.
    ''' </summary>
    Private Sub LoadImages()
        ' Numbers with no imageN.bmp are skipped, and those boxes keep the image they already had.
        ' Example: a project with only image1 to image40 leaves boxes 41 to 84 unchanged.
        For i As Integer = 1 To 84
            Dim bmpFile As String = projectDir & "\image" & i & ".bmp"
            If File.Exists(bmpFile) Then
                fs = New FileStream(bmpFile, FileMode.Open, FileAccess.Read)
                ' The box is looked up by name in TabPage1.Controls, so the file number and the
                ' control number must match.
                CType(TabPage1.Controls("PictureBox" & i), PictureBox).Image = System.Drawing.Bitmap.FromStream(fs)
                fs.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the portrait control bar (PictureBox19) or the landscape background (PictureBox18).
    ''' </summary>
    Private Sub elementVisibility()
        ' Exactly one of the two backgrounds is visible, and PictureBox_MouseMove measures
        ' positions against that same one.
        PictureBox19.Visible = Not Landscape
        PictureBox18.Visible = Landscape
    End Sub

    ''' <summary>
    ''' Moves the pressed preview with the cursor while Go is set. The cursor is taken relative to
    ''' the form's Left/Top, and the offset captured on the first move keeps the grabbed point under
    ''' the cursor. Example: form Left 100 and cursor X 250 give HoldLeft 150; with the box at Left
    ''' 120, OffLeft is 30; when the cursor reaches 260, HoldLeft is 160 and the box moves to 130.
    ''' </summary>
    Private Sub PictureBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox10.MouseMove, PictureBox9.MouseMove, PictureBox8.MouseMove, PictureBox7.MouseMove, PictureBox6.MouseMove, PictureBox5.MouseMove, PictureBox4.MouseMove, PictureBox3.MouseMove, PictureBox2.MouseMove, PictureBox1.MouseMove, PictureBox11.MouseMove, PictureBox12.MouseMove, PictureBox13.MouseMove, PictureBox14.MouseMove, PictureBox15.MouseMove, PictureBox16.MouseMove, PictureBox17.MouseMove, PictureBox26.MouseMove, PictureBox27.MouseMove, PictureBox28.MouseMove, PictureBox29.MouseMove, PictureBox30.MouseMove, PictureBox31.MouseMove, PictureBox32.MouseMove, PictureBox33.MouseMove, PictureBox34.MouseMove, PictureBox35.MouseMove, PictureBox36.MouseMove, PictureBox37.MouseMove, PictureBox38.MouseMove, PictureBox39.MouseMove, PictureBox40.MouseMove, PictureBox41.MouseMove, PictureBox42.MouseMove, PictureBox43.MouseMove, PictureBox44.MouseMove, PictureBox45.MouseMove, PictureBox46.MouseMove, PictureBox47.MouseMove, PictureBox48.MouseMove, PictureBox49.MouseMove, PictureBox50.MouseMove, PictureBox51.MouseMove, PictureBox52.MouseMove, PictureBox53.MouseMove, PictureBox54.MouseMove, PictureBox55.MouseMove, PictureBox56.MouseMove, PictureBox57.MouseMove, PictureBox58.MouseMove, PictureBox59.MouseMove, PictureBox60.MouseMove, PictureBox61.MouseMove, PictureBox62.MouseMove, PictureBox63.MouseMove, PictureBox64.MouseMove, PictureBox65.MouseMove, PictureBox66.MouseMove, PictureBox67.MouseMove, PictureBox68.MouseMove, PictureBox69.MouseMove, PictureBox70.MouseMove, PictureBox71.MouseMove, PictureBox72.MouseMove, PictureBox73.MouseMove, PictureBox74.MouseMove, PictureBox75.MouseMove, PictureBox76.MouseMove, PictureBox77.MouseMove, PictureBox78.MouseMove, PictureBox79.MouseMove, PictureBox80.MouseMove, PictureBox81.MouseMove, PictureBox82.MouseMove, PictureBox83.MouseMove, PictureBox84.MouseMove
        If Go = True Then

            HoldLeft = MousePosition.X - Me.Left
            HoldTop = MousePosition.Y - Me.Top
            ' Only the first move after MouseDown sets the offsets; MouseUp clears TopSet and
            ' LeftSet for the next drag.
            If TopSet = False Then
                OffTop = HoldTop - sender.Top
                TopSet = True
            End If
            If LeftSet = False Then
                OffLeft = HoldLeft - sender.Left
                LeftSet = True
            End If

            sender.Left = HoldLeft - OffLeft
            sender.Top = HoldTop - OffTop
            Xcoord.Text = Xpos
            Ycoord.Text = Ypos
            If Landscape = False Then
                ' Measured from the portrait background's corner. A label turns red when the box
                ' would leave the background: valid X runs from 0 to background width minus box
                ' width, so a width of 240 and a box of 40 allow 0 to 200, and 210 is red.
                Xpos = sender.Left - PictureBox19.Left
                Ypos = sender.Top - PictureBox19.Top

                If Xpos < 0 Or Xpos > PictureBox19.Width - sender.Width Then
                    Xcoord.ForeColor = Color.Red
                Else
                    Xcoord.ForeColor = Color.Black
                End If

                If Ypos < 0 Or Ypos > PictureBox19.Height - sender.Height Then
                    Ycoord.ForeColor = Color.Red
                Else
                    Ycoord.ForeColor = Color.Black
                End If
            Else
                ' Same bounds test, against the landscape background.
                Xpos = sender.Left - PictureBox18.Left
                Ypos = sender.Top - PictureBox18.Top

                If Xpos < 0 Or Xpos > PictureBox18.Width - sender.Width Then
                    Xcoord.ForeColor = Color.Red
                Else
                    Xcoord.ForeColor = Color.Black
                End If

                If Ypos < 0 Or Ypos > PictureBox18.Height - sender.Height Then
                    Ycoord.ForeColor = Color.Red
                Else
                    Ycoord.ForeColor = Color.Black
                End If
            End If
            Try
                ' Takes the text after the first "x" in the control name. For "PictureBox12",
                ' IndexOf("x") is 9, so the substring starts at 10 with length 12 - 10 = 2, giving
                ' "[image 12]". sender is Object, so these calls are late bound, and a failure is
                ' written to DevEditor instead of stopping the drag.
                ToolStripStatusLabel4.Text = "[image " & sender.Name.subString(sender.Name.IndexOf("x") + 1, Len(sender.Name) - Len(sender.Name.substring(0, sender.Name.IndexOf("x") + 1))) & "]"
                ToolStripStatusLabel5.Text = sender.width & " x " & sender.height
            Catch ex As Exception
                DevEditor.AppendText("ERROR: " & ex.Message & Environment.NewLine)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Pressing on a preview image starts a drag (see PictureBox_MouseMove).
    ''' </summary>
    Private Sub PictureBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox10.MouseDown, PictureBox9.MouseDown, PictureBox8.MouseDown, PictureBox7.MouseDown, PictureBox6.MouseDown, PictureBox5.MouseDown, PictureBox4.MouseDown, PictureBox3.MouseDown, PictureBox2.MouseDown, PictureBox1.MouseDown, PictureBox11.MouseDown, PictureBox12.MouseDown, PictureBox13.MouseDown, PictureBox14.MouseDown, PictureBox15.MouseDown, PictureBox16.MouseDown, PictureBox17.MouseDown, PictureBox26.MouseDown, PictureBox27.MouseDown, PictureBox28.MouseDown, PictureBox29.MouseDown, PictureBox30.MouseDown, PictureBox31.MouseDown, PictureBox32.MouseDown, PictureBox33.MouseDown, PictureBox34.MouseDown, PictureBox35.MouseDown, PictureBox36.MouseDown, PictureBox37.MouseDown, PictureBox38.MouseDown, PictureBox39.MouseDown, PictureBox40.MouseDown, PictureBox41.MouseDown, PictureBox42.MouseDown, PictureBox43.MouseDown, PictureBox44.MouseDown, PictureBox45.MouseDown, PictureBox46.MouseDown, PictureBox47.MouseDown, PictureBox48.MouseDown, PictureBox49.MouseDown, PictureBox50.MouseDown, PictureBox51.MouseDown, PictureBox52.MouseDown, PictureBox53.MouseDown, PictureBox54.MouseDown, PictureBox55.MouseDown, PictureBox56.MouseDown, PictureBox57.MouseDown, PictureBox58.MouseDown, PictureBox59.MouseDown, PictureBox60.MouseDown, PictureBox61.MouseDown, PictureBox62.MouseDown, PictureBox63.MouseDown, PictureBox64.MouseDown, PictureBox65.MouseDown, PictureBox66.MouseDown, PictureBox67.MouseDown, PictureBox68.MouseDown, PictureBox69.MouseDown, PictureBox70.MouseDown, PictureBox71.MouseDown, PictureBox72.MouseDown, PictureBox73.MouseDown, PictureBox74.MouseDown, PictureBox75.MouseDown, PictureBox76.MouseDown, PictureBox77.MouseDown, PictureBox78.MouseDown, PictureBox79.MouseDown, PictureBox80.MouseDown, PictureBox81.MouseDown, PictureBox82.MouseDown, PictureBox83.MouseDown, PictureBox84.MouseDown
        ' MouseMove does nothing until this flag is set.
        Go = True
    End Sub
    ''' <summary>
    ''' Releasing ends the drag and clears the grab offset, so the next drag takes its own.
    ''' </summary>
    Private Sub PictureBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox10.MouseUp, PictureBox9.MouseUp, PictureBox8.MouseUp, PictureBox7.MouseUp, PictureBox6.MouseUp, PictureBox5.MouseUp, PictureBox4.MouseUp, PictureBox3.MouseUp, PictureBox2.MouseUp, PictureBox1.MouseUp, PictureBox11.MouseUp, PictureBox12.MouseUp, PictureBox13.MouseUp, PictureBox14.MouseUp, PictureBox15.MouseUp, PictureBox16.MouseUp, PictureBox17.MouseUp, PictureBox26.MouseUp, PictureBox27.MouseUp, PictureBox28.MouseUp, PictureBox29.MouseUp, PictureBox30.MouseUp, PictureBox31.MouseUp, PictureBox32.MouseUp, PictureBox33.MouseUp, PictureBox34.MouseUp, PictureBox35.MouseUp, PictureBox36.MouseUp, PictureBox37.MouseUp, PictureBox38.MouseUp, PictureBox39.MouseUp, PictureBox40.MouseUp, PictureBox41.MouseUp, PictureBox42.MouseUp, PictureBox43.MouseUp, PictureBox44.MouseUp, PictureBox45.MouseUp, PictureBox46.MouseUp, PictureBox47.MouseUp, PictureBox48.MouseUp, PictureBox49.MouseUp, PictureBox50.MouseUp, PictureBox51.MouseUp, PictureBox52.MouseUp, PictureBox53.MouseUp, PictureBox54.MouseUp, PictureBox55.MouseUp, PictureBox56.MouseUp, PictureBox57.MouseUp, PictureBox58.MouseUp, PictureBox59.MouseUp, PictureBox60.MouseUp, PictureBox61.MouseUp, PictureBox62.MouseUp, PictureBox63.MouseUp, PictureBox64.MouseUp, PictureBox65.MouseUp, PictureBox66.MouseUp, PictureBox67.MouseUp, PictureBox68.MouseUp, PictureBox69.MouseUp, PictureBox70.MouseUp, PictureBox71.MouseUp, PictureBox72.MouseUp, PictureBox73.MouseUp, PictureBox74.MouseUp, PictureBox75.MouseUp, PictureBox76.MouseUp, PictureBox77.MouseUp, PictureBox78.MouseUp, PictureBox79.MouseUp, PictureBox80.MouseUp, PictureBox81.MouseUp, PictureBox82.MouseUp, PictureBox83.MouseUp, PictureBox84.MouseUp
        Go = False
        TopSet = False
        LeftSet = False
    End Sub
    Private Sub PlayingBg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ToolStripStatusLabel4.Text = "" 'obsolete
        ToolStripStatusLabel5.Text = "" 'obsolete
        ToolStripStatusLabel6.Text = "" 'obsolete
    End Sub
    Private Sub Undo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Undo.Click
        TextEditor.Undo()
    End Sub
    Private Sub Redo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Redo.Click
        TextEditor.Undo()
    End Sub

    Private Sub Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copy.Click
        TextEditor.Copy()
    End Sub

    Private Sub SelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAll.Click
        'Select All
        TextEditor.Focus()
        TextEditor.SelectAll()
    End Sub
    ''' <summary>
    ''' Lays out the tab control, the text editor and the bottom row (Xcoord, Ycoord, BmpCombo,
    ''' Rotate) from the form size. Example: a form width of 800 with a visible 300-wide editor
    ''' gives a tab width of 800 - 300 - 14 = 486; with the editor hidden it is 786.
    ''' </summary>
    Private Sub SetTabControlSize()
        If TextEditor.Visible = False Then
            TabControl.Width = Me.Size.Width - 14
        Else
            TabControl.Width = Me.Size.Width - TextEditor.Width - 14
        End If

        ' With the status strip hidden, the tab control and the editor grow by the strip's height.
        ' A form height of 600 and a strip of 22 give a tab height of 517 instead of 495. In both
        ' branches the bottom row sits 26 pixels (Rotate 25) below the tab control's height.
        If StatusStrip1.Visible = False Then
            TabControl.Height = Me.Size.Height - 105 + StatusStrip1.Height
            TextEditor.Height = Me.Size.Height - 82 + StatusStrip1.Height
            Xcoord.Top = TabControl.Height + 26
            Ycoord.Top = TabControl.Height + 26

            Xcoord.Left = 4
            Ycoord.Left = Xcoord.Width + 8

            BmpCombo.Top = TabControl.Height + 26
            ' BmpCombo is right-aligned to the tab control, and Rotate sits to its left.
            BmpCombo.Left = TabControl.Width - BmpCombo.Width - 2
            Rotate.Top = TabControl.Height + 25
            Rotate.Left = TabControl.Width - Rotate.Width - BmpCombo.Width - 8
        Else
            TabControl.Height = Me.Size.Height - 105
            TextEditor.Height = Me.Size.Height - 82
            Xcoord.Top = TabControl.Height + 26
            Ycoord.Top = TabControl.Height + 26
            Xcoord.Left = 4
            Ycoord.Left = Xcoord.Width + 8

            BmpCombo.Top = TabControl.Height + 26
            BmpCombo.Left = TabControl.Width - BmpCombo.Width - 2
            Rotate.Top = TabControl.Height + 25
            Rotate.Left = TabControl.Width - Rotate.Width - BmpCombo.Width - 8
        End If
        ' On a narrow form the coordinate labels are pushed left. Ycoord first moves to end 4
        ' pixels before Rotate, then Xcoord moves to end 4 pixels before Ycoord's new position.
        If Ycoord.Right + 3 > Rotate.Left Then Ycoord.Left = Rotate.Left - Ycoord.Width - 4
        If Xcoord.Right + 3 > Ycoord.Left Then Xcoord.Left = Ycoord.Left - Xcoord.Width - 4
    End Sub
    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem18.Click
        AboutBox.Show()
    End Sub

    ''' <summary>
    ''' Opens the bitmap whose number equals the selected index in the external editor. Each file
    ''' name has "image" removed and is compared with SelectedIndex, so index 12 launches the editor
    ''' on image12.bmp, and an index with no matching file launches nothing. The edited image
    ''' appears only after the next Rotate click reloads the bitmaps.
    ''' </summary>
    Public Sub BmpCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BmpCombo.SelectedIndexChanged
        Dim bmpFile As String
        project = True 'Makes sure the Store file isn't set to C:\Program Files\Some Editor\program.exe for example.
        ' Marks the project as changed, since the bitmap may now be edited outside the program.
        ModifiedToolStripMenuItem.Enabled = True
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "Editor", Nothing) IsNot Nothing Then
            ' After an editor is launched, the Rotate button acts as a refresh. Its next click
            ' reloads the bitmaps instead of rotating (see Rotate_Click).
            ReloadBtn = True
            lastBtnText = Rotate.Text
            Rotate.Text = "F5"
            For Each bmpFile In Directory.GetFiles(projectDir, "*.bmp")
                Select Case BmpCombo.SelectedIndex
                    Case Replace(Path.GetFileNameWithoutExtension(bmpFile), "image", "")
                        ' The path is quoted so that a name with spaces reaches the editor as one
                        ' argument.
                        Process.Start(ImgEditor, """" & bmpFile & """")
                End Select
            Next
        Else
            ' With no editor set nothing is launched, and the Options window is opened instead.
            MsgBox("Please set the bitmap editor.", MsgBoxStyle.Information, Application.ProductName)
            Options.Show()
        End If
    End Sub

    ''' <summary>
    ''' Turns on the file and edit menu items once a project exists.
    ''' </summary>
    Private Sub enableMenuItems()
        SaveToolStripMenuItem.Enabled = True
        SaveAsToolStripMenuItem.Enabled = True
        ImportBitmapsToolStripMenuItem.Enabled = True
        ExportBitmapsToolStripMenuItem.Enabled = True
        UndoToolStripMenuItem.Enabled = True
        RedoToolStripMenuItem.Enabled = True
        SelectAllToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds a fresh project from the embedded template. It clears projectDir, writes the template
    ''' and 7za.exe into tempDir, extracts the template into projectDir, then loads skin.ini and the
    ''' bitmaps and enables the editing controls. Any error is shown in a message box and logged to
    ''' DevEditor.
    ''' </summary>
    Public Sub newProject()
        Try
            DevEditor.AppendText("Initializing..." & Environment.NewLine & Environment.NewLine)
            ' Declared without types, so these are Object and the WMI calls below are late bound.
            Dim pCollection, p, processName, finished
            ' Deleting first means no files from an earlier project carry over into the new one.
            If Directory.Exists(projectDir) Then Directory.Delete(projectDir, True)
            If Not Directory.Exists(projectDir) Then Directory.CreateDirectory(projectDir)
            If Not Directory.Exists(projectDir) Then Directory.CreateDirectory(tempDir)
            If Not Directory.Exists(tempDir) Then
                Directory.CreateDirectory(tempDir)
                Dim dir As DirectoryInfo = New DirectoryInfo(tempDir)
                ' tempDir is marked hidden and system while it holds the written tool and
                ' template.
                dir.Attributes = FileAttributes.Hidden Or FileAttributes.System
            End If
            Dim nstr As New FileStream(tempDir & "\new.ttproj", FileMode.Create)
            nstr.Write(My.Resources._new, 0, My.Resources._new.Length)
            nstr.Close()
            Dim sstr As New FileStream(tempDir & "\7za.exe", FileMode.Create)
            sstr.Write(My.Resources._7za, 0, My.Resources._7za.Length)
            sstr.Close()
            ' The e command extracts without folder paths and -y answers yes to every prompt, so
            ' all files land directly in projectDir. Shell returns as soon as the process starts,
            ' which is why the wait below is needed.
            Shell("""" & tempDir & "\7za.exe"" e -y """ & tempDir & "\new.ttproj"" -o" & """" & projectDir & """", AppWinStyle.Hide)
            finished = False
            pCollection = GetObject("winmgmts://.")
            ' Polls WMI's Win32_Process list until no process named 7za.exe (compared
            ' case-insensitively) remains. Any process of that name keeps the loop going, not only
            ' the one started here, and there is no timeout.
            While finished = False
                p = pCollection.ExecQuery("Select * from win32_Process")
                finished = True
                For Each processName In p
                    If UCase(processName.Name) = UCase("7za.exe") Then
                        finished = False
                    End If
                Next
            End While
            ' Removed only after 7za has exited, since the running executable and the template are
            ' inside it.
            Directory.Delete(tempDir, True)
            TextEditor.Text = File.ReadAllText(projectDir & "\skin.ini")
            LoadImages() 'Load them back
            Xcoord.Enabled = True
            Ycoord.Enabled = True
            Rotate.Enabled = True
            BmpCombo.Enabled = True
            TabControl.Enabled = True
            TextEditor.Enabled = True
            enableMenuItems()
            ' Clears the saved path and names the project "untitled" in the title bar.
            savedAs = Nothing
            projectName = "untitled"
            Me.Text = projectName & " - " & Application.ProductName
            TextEditor.Text = File.ReadAllText(projectDir & "\skin.ini")
            ToolStripProgressBar1.Visible = True
            LoadImages() 'Load them back
            ToolStripProgressBar1.Visible = False
            ' changeBitmap opens the image files with FileMode.Open and throws if they are
            ' missing, so it runs only when setup succeeded.
            changeBitmap()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            DevEditor.AppendText("ERROR: " & ex.Message & Environment.NewLine & Environment.NewLine)
        Finally
            ' This runs even when setup failed.
            placeBitmaps()
        End Try
    End Sub
    ''' <summary>
    ''' Sets PictureBox76 and PictureBox77 for the orientation: image36/37 in portrait and
    ''' image76/77 in landscape. FileMode.Open throws if either file is missing.
    ''' </summary>
    Private Sub changeBitmap()
        If Landscape = False Then
            fs = New FileStream(projectDir & "\image36.bmp", FileMode.Open, FileAccess.Read)
            PictureBox76.Image = System.Drawing.Bitmap.FromStream(fs)
            fs.Close()
            fs = New FileStream(projectDir & "\image37.bmp", FileMode.Open, FileAccess.Read)
            PictureBox77.Image = System.Drawing.Bitmap.FromStream(fs)
            fs.Close()
        ElseIf Landscape = True Then
            fs = New FileStream(projectDir & "\image76.bmp", FileMode.Open, FileAccess.Read)
            PictureBox76.Image = System.Drawing.Bitmap.FromStream(fs)
            fs.Close()
            fs = New FileStream(projectDir & "\image77.bmp", FileMode.Open, FileAccess.Read)
            PictureBox77.Image = System.Drawing.Bitmap.FromStream(fs)
            fs.Close()
        End If
    End Sub

    ''' <summary>
    ''' Normally toggles the orientation and stores it as a DWORD of 0 or 1, which Form1_Load reads
    ''' back. After an editor launch it instead reloads all bitmaps and restores the glyph. In both
    ''' cases the backgrounds, the orientation-specific images and the placement are refreshed
    ''' afterwards.
    ''' </summary>
    Private Sub Rotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rotate.Click
        If ReloadBtn = False Then
            If Landscape Then
                Landscape = False
                ' Each orientation has its own glyph, and Form1_Load picks the same one from the
                ' stored value.
                Rotate.Text = ChrW(&H21BA)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "Landscape", "0", RegistryValueKind.DWord)
            Else
                Landscape = True
                Rotate.Text = ChrW(&H21BB)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "Landscape", "1", RegistryValueKind.DWord)
            End If
        Else
            ReloadBtn = False
            Rotate.Text = lastBtnText
            ' Picks up changes made in the external editor.
            LoadImages()
        End If
        elementVisibility()
        changeBitmap()
        placeBitmaps()
        ToolStripProgressBar1.Visible = False
    End Sub

    ''' <summary>
    ''' The tooltip names the action the next click will take, following the same branches as
    ''' Rotate_Click.
    ''' </summary>
    Private Sub Rotate_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rotate.MouseHover
        If ReloadBtn = False Then
            If Not Landscape Then
                ToolTip1.SetToolTip(Me.Rotate, "Switch to landscape mode")
            Else
                ToolTip1.SetToolTip(Me.Rotate, "Switch to portrait mode")
            End If
        Else
            ToolTip1.SetToolTip(Me.Rotate, "Refresh bitmaps")
        End If
    End Sub
    ''' <summary>
    ''' Saves the text and, for archive extensions, the whole project. The dialog's OpenFile creates
    ''' the chosen file, which is closed at once. The writing happens in Finally, so it is attempted
    ''' even when OpenFile threw.
    ''' </summary>
    Private Sub SaveAs()
        Dim myStream As Stream = Nothing
        saveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        saveFileDialog1.Filter = "TTPod skin project (*.ttproj)|*.ttproj|TTPod skin configuration (*.skn)|*.skn|All files (*.*)|*.*"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = True
        Dim pCollection, p, pName, finished, progress

        If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                myStream = saveFileDialog1.OpenFile()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                ' Check if there is a open file.
                If Not (myStream Is Nothing) Then
                    myStream.Close()
                End If
                ' The chosen file first receives the editor text, and projectDir\skin.ini is
                ' overwritten with the same text so that the archive or copy below includes the
                ' current edits.
                File.WriteAllText(saveFileDialog1.FileName, TextEditor.Text)
                savedAs = saveFileDialog1.FileName
                ModifiedToolStripMenuItem.Enabled = False
                Me.Text = savedAs & " - " & Application.ProductName
                File.WriteAllText(projectDir & "\skin.ini", TextEditor.Text) 'Overwrite the skin.ini
                ' The extension decides the format: .ttproj, .7z and .zip are packed as 7z
                ' archives, .skn and .ini get a plain copy of skin.ini, and anything else shows a
                ' message and opens the dialog again. The comparison is case-sensitive, so
                ' ".TTPROJ" falls to the last branch.
                If Path.GetExtension(saveFileDialog1.FileName) = ".ttproj" Or Path.GetExtension(saveFileDialog1.FileName) = ".7z" Or Path.GetExtension(saveFileDialog1.FileName) = ".zip" Then
                    Directory.CreateDirectory(tempDir)
                    Dim zstr As New FileStream(tempDir & "\7za.exe", FileMode.Create)
                    zstr.Write(My.Resources._7za, 0, My.Resources._7za.Length)
                    zstr.Close()
                    ToolStripProgressBar1.Visible = True
                    FileName = saveFileDialog1.FileName
                    File.Copy(FileName, tempDir & "\temp.7z", True)
                    ' The a command adds everything in projectDir to a 7z archive in tempDir named
                    ' after the chosen file; for example, "C:\Skins\blue.ttproj" gives
                    ' tempDir\blue.7z. As in newProject, Shell does not wait for it to finish.
                    Shell("""" & tempDir & "\7za.exe"" a -t7z -mx9 -y -mm=Deflate -mx9 -mfb=128 -mpass=10 " & """" & tempDir & "\" & Path.GetFileNameWithoutExtension(saveFileDialog1.FileName) & ".7z" & """ """ & projectDir & "\*""", AppWinStyle.Hide)
                    finished = False
                    pCollection = GetObject("winmgmts://.")
                    progress = 0
                    ' Same wait as in newProject. progress grows by 0.1 per poll, and the bar only
                    ' advances while it is under 100.
                    While finished = False
                        p = pCollection.ExecQuery("Select * from win32_Process")
                        finished = True
                        For Each pName In p
                            If UCase(pName.Name) = UCase("7za.exe") Then
                                finished = False
                            End If
                        Next
                        ' progress is an untyped Object, so Increment gets it rounded to an
                        ' integer. The first polls add nothing, and after about ten polls each
                        ' poll adds about 1, so the bar speeds up the longer 7za runs.
                        progress += 0.1
                        If progress < 100 Then ToolStripProgressBar1.Increment(progress)
                    End While
                    If File.Exists(FileName) Then File.Delete(FileName)
                    ' The archive replaces the text written earlier, keeping the chosen name and
                    ' extension.
                    File.Copy(tempDir & "\" & Path.GetFileNameWithoutExtension(saveFileDialog1.FileName) & ".7z", FileName, True)
                    Directory.Delete(tempDir, True)
                    ToolStripProgressBar1.Visible = False
                    projectName = Path.GetFileNameWithoutExtension(saveFileDialog1.FileName)
                    ' FileName ends up as the full path without its extension.
                    FileName = Path.GetDirectoryName(saveFileDialog1.FileName) & "\" & Path.GetFileNameWithoutExtension(saveFileDialog1.FileName)
                ElseIf Path.GetExtension(saveFileDialog1.FileName) = ".skn" Or Path.GetExtension(saveFileDialog1.FileName) = ".ini" Then 'Only 7-Zip for now.
                    ' Only the ini text is written here; the bitmaps are not included.
                    File.Copy(projectDir & "\skin.ini", saveFileDialog1.FileName, True)
                    projectName = Path.GetFileNameWithoutExtension(saveFileDialog1.FileName)
                Else
                    MsgBox("Unknown file type.", MsgBoxStyle.Exclamation, Application.ProductName)
                    ' The recursive call opens a fresh dialog, and the file already written under
                    ' the unknown name stays on disk.
                    SaveAs()
                End If
            End Try
        End If
    End Sub

End Class
