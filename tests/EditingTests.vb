Imports System.Drawing
Imports System.Reflection
Imports Microsoft.Win32

Public Class EditingTests

    ''' <summary>
    ''' xUnit makes a new instance per test, so each test starts with the registry key deleted and
    ''' an empty test folder.
    ''' </summary>
    Public Sub New()
        ClearRegistry()
        ClearTestFolder()
    End Sub

    ' Moves the pointer: X then hands a move to the control under it, or to the one that holds the mouse.
    Private Shared Sub MoveTo(screen As Point)
        Cursor.Position = screen
        Application.DoEvents()
    End Sub

    ' A press or release of the left button over a preview image, as Windows Forms hands it on: a
    ' press captures the mouse, so the image gets every move until the release.
    Private Shared Sub Button(box As PictureBox, name As String, screen As Point)
        MoveTo(screen)
        box.Capture = (name = "MouseDown")
        ' Mouse event arguments use client coordinates, so a grip made from client point (5, 5)
        ' arrives as X=5, Y=5.
        Dim local = box.PointToClient(screen)
        ' OnMouseDown and OnMouseUp are protected on Control, so reflection finds the named one
        ' and calls it on the box with a single left click.
        GetType(Control).GetMethod("On" & name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New MouseEventArgs(MouseButtons.Left, 1, local.X, local.Y, 0)})
    End Sub

    <Fact>
    Public Sub DragMovesAnImageShowsWhereAndEachDragTakesItsOwnGrip()
        Using form = ShownForm()
            form.NewToolStripMenuItem.PerformClick()
            Dim play = form.PictureBox48
            Dim start = play.Location
            Dim grip = play.PointToScreen(New Point(5, 5))
            Button(play, "MouseDown", grip)
            ' After the move onto the grip, a move of 20 by 10 must shift the image by exactly
            ' that.
            MoveTo(grip)
            MoveTo(grip + New Size(20, 10))
            Assert.Equal(start + New Size(20, 10), play.Location)
            Assert.Equal("[image 48]", form.ToolStripStatusLabel4.Text)
            Assert.Equal("30 x 30", form.ToolStripStatusLabel5.Text)
            Assert.Equal(Color.Black, form.Xcoord.ForeColor)
            ' The image moving under the pointer brings one more move, so the place shown is the new one.
            MoveTo(grip + New Size(50, 40))
            Assert.Equal(start + New Size(50, 40), play.Location)
            ' Shown coordinates are relative to PictureBox19, so X is play.Left minus
            ' PictureBox19.Left.
            Assert.Equal((play.Left - form.PictureBox19.Left).ToString(), form.Xcoord.Text)
            Assert.Equal((play.Top - form.PictureBox19.Top).ToString(), form.Ycoord.Text)
            ' Moving 400 pixels to the right turns only X red, while Y, unchanged at 40, stays
            ' black.
            MoveTo(grip + New Size(400, 40))
            Assert.Equal(Color.Red, form.Xcoord.ForeColor)
            Assert.Equal(Color.Black, form.Ycoord.ForeColor)
            Button(play, "MouseUp", grip + New Size(400, 40))

            Dim moved = play.Location
            MoveTo(grip)
            Assert.Equal(moved, play.Location)
            ' This press is at client (2, 2), not (5, 5), and the -7, 3 shift applies to the moved
            ' location, so each press takes a fresh grip.
            Dim secondGrip = play.PointToScreen(New Point(2, 2))
            Button(play, "MouseDown", secondGrip)
            MoveTo(secondGrip)
            MoveTo(secondGrip + New Size(-7, 3))
            Assert.Equal(moved + New Size(-7, 3), play.Location)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingABitmapWithoutAnEditorAsksForOneAndStartsNone()
        Using form = ShownForm()
            form.NewToolStripMenuItem.PerformClick()
            Dim caption = form.Rotate.Text
            Using dialogs As New Dialogs("OK")
                form.BmpCombo.SelectedIndex = 3
                ' The cleared registry holds no editor, so choosing index 3 shows this message
                ' instead of starting one.
                Assert.Equal({"Please set the bitmap editor."}, dialogs.Messages)
            End Using
            Assert.Equal(caption, form.Rotate.Text)
            ' The Options window opened as well; Single checks that there is exactly one before it
            ' is closed.
            Dim options = Application.OpenForms.OfType(Of TTPod_Skin_Editor.Options).Single()
            options.Close()
        End Using
    End Sub

    <Fact>
    Public Sub EditorOpensTheChosenBitmapAndF5ShowsTheChange()
        Dim edited = Path.Combine(TestFolder, "edited.bmp")
        Using bitmap As New Bitmap(11, 7)
            bitmap.Save(edited, Imaging.ImageFormat.Bmp)
        End Using
        Dim editor = Path.Combine(TestFolder, "editor")
        ' The editor is a shell script that copies the 11 by 7 bitmap over the file given as its
        ' first argument.
        File.WriteAllText(editor, "#!/bin/sh" & vbLf & "cp """ & edited & """ ""$1""" & vbLf)
        Process.Start("chmod", "+x """ & editor & """").WaitForExit()
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & KeyPath, "Editor", editor)
        Using form = ShownForm()
            form.NewToolStripMenuItem.PerformClick()
            Dim caption = form.Rotate.Text
            form.BmpCombo.SelectedIndex = 3
            Assert.Equal("F5", form.Rotate.Text)
            Dim target = Path.Combine(ProjectDir, "image3.bmp")
            ' The script runs on its own, so this waits up to 100 tries of 50 ms for image3.bmp to
            ' reach the edited file's length.
            For tries = 1 To 100
                If New FileInfo(target).Length = New FileInfo(edited).Length Then Exit For
                Threading.Thread.Sleep(50)
            Next
            Assert.Equal(New Size(16, 16), form.PictureBox3.Image.Size)
            ' With an editor running, the button reloads instead of rotating: the new size shows,
            ' the caption returns and Landscape stays unset.
            form.Rotate.PerformClick()
            Assert.Equal(New Size(11, 7), form.PictureBox3.Image.Size)
            Assert.Equal(caption, form.Rotate.Text)
            Assert.Equal(Nothing, RegistryValue("Landscape"))
        End Using
    End Sub

    <Fact>
    Public Sub SelectAllAndCopyActOnTheText()
        Using form = ShownForm()
            form.NewToolStripMenuItem.PerformClick()
            form.TextEditor.Text = "Position 1 2 3 4"
            form.SelectAllToolStripMenuItem.PerformClick()
            Assert.Equal(16, form.TextEditor.SelectionLength)
            ' Index 9 of the 16-character text is "1", so three characters give "1 2".
            form.TextEditor.Select(9, 3)
            form.Copy.PerformClick()
            Assert.Equal("1 2", Clipboard.GetText())
            form.SelectAll.PerformClick()
            Assert.Equal(16, form.TextEditor.SelectionLength)
        End Using
    End Sub
End Class
