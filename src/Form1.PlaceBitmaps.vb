' Lays out the form's skin preview from the skin text in TextEditor. placeBitmaps finds the
' TTPodMain block and its FlipOpen or FlipClosed part, reads the Position line of each control
' section in a fixed order, and moves and sizes the matching picture boxes. TextEditor_TextChanged
' marks the project modified and then calls placeBitmaps, so the preview is rebuilt each time the
' text changes. The parse keeps its state in local variables, but it reads the form's Landscape
' flag and the placement of PictureBox18 and PictureBox19, and it writes a trace and any error to
' DevEditor. The New menu handler offers to save a modified project before starting a new one.
Imports System.IO
Imports System.IO.Path
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks a fixed chain of section names. For each name it finds the section's Position line,
    ''' splits it into X, Y, width and height, shifts X and Y by the visible control bar's origin,
    ''' and applies the rectangle to that section's picture boxes. Any exception is caught and
    ''' logged to DevEditor instead of being shown in a dialog.
    ''' </summary>
    Private Sub placeBitmaps()

        'send bottom bitmaps to back
        PictureBox18.SendToBack()
        ' Each SendToBack puts its box behind all of its siblings. After this run PictureBox25 is
        ' backmost, and PictureBox18 sits in front of the other seven but behind every other
        ' control.
        PictureBox19.SendToBack()
        PictureBox20.SendToBack()
        PictureBox21.SendToBack()
        PictureBox22.SendToBack()
        PictureBox23.SendToBack()
        PictureBox24.SendToBack()
        PictureBox25.SendToBack()

        'move special bitmaps



        Dim i As Integer
        Dim stopLooping As Boolean

        ' Headers are matched literally, including the space and the opening brace. Every later
        ' search starts after the main block header.
        Dim location As Object = "TTPodMain {"

        Dim flipLocation As Object = ""
        Dim key As Object = "Volume {"
        Dim closeKey As Object = "}"
        Dim posKey As Object = "Position "
        stopLooping = False
        ' Landscape picks which flip block supplies the positions: False reads FlipOpen and True
        ' reads FlipClosed.
        If Landscape = False Then
            flipLocation = "FlipOpen {"
        ElseIf Landscape = True Then
            flipLocation = "FlipClosed {"
        End If

        Try
            ' Each pass places one control, then moves key along the fixed chain from Volume to
            ' Analyzer. Every pass searches the whole text again from the start. The first missing
            ' section, brace or Position line sets stopLooping and stops the loop, so every later
            ' control keeps its previous position.
            While (i < 100) And (stopLooping = False)

                ' InStr is 1-based and returns 0 when the text is absent. The If below treats 0 as
                ' False, so a missing header goes to the Else branch.
                Dim locationSearch = InStr(TextEditor.Text, location)
                If locationSearch Then
                    ' The 1-based InStr result is used as a 0-based Substring start, which skips
                    ' only one character. With the header at the very start, InStr gives 1 and
                    ' start begins at "TPodMain {". The rest of the header stays in start, but it
                    ' cannot match the Flip header.
                    Dim start = TextEditor.Text.Substring(locationSearch, (TextEditor.Text.Length - locationSearch))


                    Dim flipLocationSearch = InStr(start, flipLocation)   'searches for Master Keyword location first

                    If flipLocationSearch Then
                        ' The same 1-based offset, plus the header length, skips one character
                        ' after the brace. If InStr gives 5 for "FlipOpen {" (10 chars), the brace
                        ' sits at index 13 and startFlip begins at index 15. Index 14, normally
                        ' the CR of the line break, is dropped.
                        Dim startFlip = start.Substring(flipLocationSearch + Len(flipLocation), (start.Length - flipLocationSearch) - Len(flipLocation))

                        ' The section name is searched from the Flip header to the end of the
                        ' whole text. The first later occurrence is used, even one that lies
                        ' beyond the Flip block.
                        Dim Key_Search = InStr(startFlip, key)

                        If Key_Search Then

                            ' As with the Flip header, the cut starts one character past the
                            ' section's brace and runs to the end of the text.
                            Dim startKey = startFlip.Substring(Key_Search + Len(key), (startFlip.Length - Key_Search) - Len(key))

                            ' The first closing brace after the section header ends the body. A
                            ' brace inside a section would therefore cut the body short.
                            Dim Close_Search = InStr(startKey, closeKey)

                            If Close_Search Then

                                ' Close_Search minus the one-character brace is the count of
                                ' characters before the brace. Key_Cut is the section body without
                                ' its closing brace.
                                Dim Key_Cut = startKey.Substring(0, Close_Search - Len(closeKey))


                                ' Only the first "Position " in the body is used, so any later
                                ' Position lines in the same section are ignored.
                                Dim Position_Search = InStr(Key_Cut, posKey)
                                If Position_Search Then

                                    ' This cut starts just after "Position " (9 chars) and runs
                                    ' to the end of the block body. The Position line must end
                                    ' with a line break; otherwise the next IndexOf gives -1,
                                    ' Substring throws, and the catch ends the pass.
                                    Dim Pos_Cut = Key_Cut.Substring(Position_Search + Len(posKey) - 1, (Key_Cut.Length - Position_Search) - Len(posKey) + 1)


                                    Dim Data As String = Pos_Cut.Substring(0, Pos_Cut.IndexOf(Environment.NewLine))
                                    ' Worked example for Data "10 20 30 40": the spaces are at
                                    ' indexes 2, 5 and 8. mcX is the text before index 2, "10".
                                    ' mcY takes the two characters from index 3, "20".
                                    Dim mcX As String = Data.Substring(0, Data.IndexOf(" "))
                                    ' If Data has fewer than three spaces, the second IndexOf
                                    ' returns -1 and the length goes negative. Substring then
                                    ' throws and the catch ends placement.
                                    Dim mcY As String = Data.Substring(Data.IndexOf(" ") + 1, Data.IndexOf(" ", Data.IndexOf(" ") + 1) - Data.IndexOf(" ") - 1)
                                    ' mcZ starts at the second space itself, so for "10 20 30 40"
                                    ' it is " 30" with a leading space. With more than four
                                    ' fields, all the middle ones end up in mcZ.
                                    Dim mcZ As String = Data.Substring(Data.IndexOf(" ", Data.IndexOf(" ") + 1), Data.LastIndexOf(" ") - Data.IndexOf(" ", Data.IndexOf(" ") + 1))
                                    ' mcH is everything after the last space. For the example it
                                    ' is Substring(9, 2), which gives "40".
                                    Dim mcH As String = Data.Substring(Data.LastIndexOf(" ") + 1, Len(Data) - (Data.LastIndexOf(" ") + 1))

                                    ' The log shows the raw line and the X and Y values before the
                                    ' control-bar offset is added.
                                    DevEditor.AppendText("[" & Data & "]" & Environment.NewLine & "[X=" & mcX & "] [Y=" & mcY & "]" & Environment.NewLine & "---------------" & Environment.NewLine)

                                    ' X and Y become relative to the control bar bitmap.
                                    ' PictureBox19 wins if both boxes are visible, and no offset
                                    ' is added if neither is. String plus Integer adds
                                    ' numerically, so "10" with Left 100 gives "110". Width and
                                    ' height are never shifted.
                                    If PictureBox19.Visible = True Then 'controlbar bitmap is visible
                                        mcX = mcX + PictureBox19.Left
                                        mcY = mcY + PictureBox19.Top
                                    ElseIf PictureBox18.Visible = True Then 'cbar not visible
                                        mcX = mcX + PictureBox18.Left
                                        mcY = mcY + PictureBox18.Top
                                    End If

                                    ' key is an Object, so this compares it as a string. Each
                                    ' branch copies one rectangle to several picture boxes and
                                    ' then sets key to the next section. The string values are
                                    ' converted to integers on assignment, and non-numeric text
                                    ' throws into the catch.
                                    If key = "Volume {" Then


                                        PictureBox76.Left = mcX
                                        PictureBox76.Top = mcY
                                        PictureBox76.Width = mcZ
                                        PictureBox76.Height = mcH

                                        PictureBox77.Left = mcX
                                        PictureBox77.Top = mcY
                                        PictureBox77.Width = mcZ
                                        PictureBox77.Height = mcH

                                        PictureBox74.Left = mcX
                                        PictureBox74.Top = mcY
                                        PictureBox74.Width = mcZ
                                        PictureBox74.Height = mcH

                                        PictureBox75.Left = mcX
                                        PictureBox75.Top = mcY
                                        PictureBox75.Width = mcZ
                                        PictureBox75.Height = mcH


                                        key = "Slider {"

                                    ElseIf key = "Slider {" Then

                                        ' In landscape, the Slider rectangle overwrites
                                        ' PictureBox76 and PictureBox77, which the Volume pass has
                                        ' just placed.
                                        If Landscape = True Then
                                            PictureBox76.Left = mcX
                                            PictureBox76.Top = mcY
                                            PictureBox76.Width = mcZ
                                            PictureBox76.Height = mcH

                                            PictureBox77.Left = mcX
                                            PictureBox77.Top = mcY
                                            PictureBox77.Width = mcZ
                                            PictureBox77.Height = mcH

                                        End If
                                        'flipOpen same same
                                        PictureBox36.Left = mcX
                                        PictureBox36.Top = mcY
                                        PictureBox36.Width = mcZ
                                        PictureBox36.Height = mcH

                                        PictureBox37.Left = mcX
                                        PictureBox37.Top = mcY
                                        PictureBox37.Width = mcZ
                                        PictureBox37.Height = mcH


                                        PictureBox82.Left = mcX
                                        PictureBox82.Top = mcY
                                        PictureBox82.Width = mcZ
                                        PictureBox82.Height = mcH



                                        PictureBox83.Left = mcX
                                        PictureBox83.Top = mcY
                                        PictureBox83.Width = mcZ
                                        PictureBox83.Height = mcH


                                        key = "VolumeDownButton {"

                                    ElseIf key = "VolumeDownButton {" Then

                                        PictureBox80.Left = mcX
                                        PictureBox80.Top = mcY
                                        PictureBox80.Width = mcZ
                                        PictureBox80.Height = mcH

                                        PictureBox81.Left = mcX
                                        PictureBox81.Top = mcY
                                        PictureBox81.Width = mcZ
                                        PictureBox81.Height = mcH


                                        key = "VolumeUpButton {"

                                    ElseIf key = "VolumeUpButton {" Then
                                        PictureBox78.Left = mcX
                                        PictureBox78.Top = mcY
                                        PictureBox78.Width = mcZ
                                        PictureBox78.Height = mcH

                                        PictureBox79.Left = mcX
                                        PictureBox79.Top = mcY
                                        PictureBox79.Width = mcZ
                                        PictureBox79.Height = mcH


                                        key = "PlayButton {"

                                    ElseIf key = "PlayButton {" Then
                                        PictureBox48.Left = mcX
                                        PictureBox48.Top = mcY
                                        PictureBox48.Width = mcZ
                                        PictureBox48.Height = mcH

                                        PictureBox49.Left = mcX
                                        PictureBox49.Top = mcY
                                        PictureBox49.Width = mcZ
                                        PictureBox49.Height = mcH

                                        'flipOpen same same
                                        PictureBox40.Left = mcX
                                        PictureBox40.Top = mcY
                                        PictureBox40.Width = mcZ
                                        PictureBox40.Height = mcH

                                        PictureBox41.Left = mcX
                                        PictureBox41.Top = mcY
                                        PictureBox41.Width = mcZ
                                        PictureBox41.Height = mcH

                                        key = "PauseButton {"

                                    ElseIf key = "PauseButton {" Then
                                        PictureBox46.Left = mcX
                                        PictureBox46.Top = mcY
                                        PictureBox46.Width = mcZ
                                        PictureBox46.Height = mcH

                                        PictureBox47.Left = mcX
                                        PictureBox47.Top = mcY
                                        PictureBox47.Width = mcZ
                                        PictureBox47.Height = mcH

                                        PictureBox44.Left = mcX
                                        PictureBox44.Top = mcY
                                        PictureBox44.Width = mcZ
                                        PictureBox44.Height = mcH

                                        PictureBox45.Left = mcX
                                        PictureBox45.Top = mcY
                                        PictureBox45.Width = mcZ
                                        PictureBox45.Height = mcH

                                        key = "StopButton {"

                                    ElseIf key = "StopButton {" Then

                                        PictureBox50.Left = mcX
                                        PictureBox50.Top = mcY
                                        PictureBox50.Width = mcZ
                                        PictureBox50.Height = mcH

                                        PictureBox51.Left = mcX
                                        PictureBox51.Top = mcY
                                        PictureBox51.Width = mcZ
                                        PictureBox51.Height = mcH


                                        key = "PrevSongButton {"

                                    ElseIf key = "PrevSongButton {" Then

                                        PictureBox56.Left = mcX
                                        PictureBox56.Top = mcY
                                        PictureBox56.Width = mcZ
                                        PictureBox56.Height = mcH


                                        PictureBox57.Left = mcX
                                        PictureBox57.Top = mcY
                                        PictureBox57.Width = mcZ
                                        PictureBox57.Height = mcH


                                        PictureBox58.Left = mcX
                                        PictureBox58.Top = mcY
                                        PictureBox58.Width = mcZ
                                        PictureBox58.Height = mcH


                                        key = "NextSongButton {"

                                    ElseIf key = "NextSongButton {" Then

                                        PictureBox60.Left = mcX
                                        PictureBox60.Top = mcY
                                        PictureBox60.Width = mcZ
                                        PictureBox60.Height = mcH

                                        PictureBox61.Left = mcX
                                        PictureBox61.Top = mcY
                                        PictureBox61.Width = mcZ
                                        PictureBox61.Height = mcH


                                        PictureBox62.Left = mcX
                                        PictureBox62.Top = mcY
                                        PictureBox62.Width = mcZ
                                        PictureBox62.Height = mcH
                                        ' This name has two spaces before the brace, and the
                                        ' header search is literal. The skin text must contain
                                        ' exactly "RewindButton  {" or the chain stops here.
                                        key = "RewindButton  {"

                                    ElseIf key = "RewindButton  {" Then
                                        PictureBox69.Left = mcX
                                        PictureBox69.Top = mcY
                                        PictureBox69.Width = mcZ
                                        PictureBox69.Height = mcH


                                        PictureBox70.Left = mcX
                                        PictureBox70.Top = mcY
                                        PictureBox70.Width = mcZ
                                        PictureBox70.Height = mcH

                                        PictureBox52.Left = mcX
                                        PictureBox52.Top = mcY
                                        PictureBox52.Width = mcZ
                                        PictureBox52.Height = mcH


                                        PictureBox53.Left = mcX
                                        PictureBox53.Top = mcY
                                        PictureBox53.Width = mcZ
                                        PictureBox53.Height = mcH


                                        key = "FastForwardButton {"

                                    ElseIf key = "FastForwardButton {" Then
                                        PictureBox71.Left = mcX
                                        PictureBox71.Top = mcY
                                        PictureBox71.Width = mcZ
                                        PictureBox71.Height = mcH


                                        PictureBox63.Left = mcX
                                        PictureBox63.Top = mcY
                                        PictureBox63.Width = mcZ
                                        PictureBox63.Height = mcH


                                        PictureBox54.Left = mcX
                                        PictureBox54.Top = mcY
                                        PictureBox54.Width = mcZ
                                        PictureBox54.Height = mcH


                                        PictureBox55.Left = mcX
                                        PictureBox55.Top = mcY
                                        PictureBox55.Width = mcZ
                                        PictureBox55.Height = mcH

                                        ' Analyzer is the last section in the chain. Its branch
                                        ' ends the loop instead of naming a further key.
                                        key = "Analyzer {"



                                    ElseIf key = "Analyzer {" Then

                                        PictureBox72.Left = mcX
                                        PictureBox72.Top = mcY
                                        PictureBox72.Width = mcZ
                                        PictureBox72.Height = mcH


                                        PictureBox73.Left = mcX
                                        PictureBox73.Top = mcY
                                        PictureBox73.Width = mcZ
                                        PictureBox73.Height = mcH


                                        key = "Volume {"
                                        mcX = Nothing
                                        mcY = Nothing
                                        mcZ = Nothing
                                        mcH = Nothing


                                        ' After the twelfth section the chain is complete, so a
                                        ' full successful parse takes twelve passes.
                                        stopLooping = True


                                    Else
                                        stopLooping = True

                                    End If

                                Else
                                    stopLooping = True

                                End If

                            Else
                                stopLooping = True

                            End If

                        Else
                            stopLooping = True

                        End If


                    Else
                        stopLooping = True

                    End If

                Else
                    stopLooping = True

                End If

                i = i + 1

            End While

            If i >= 100 Then

                MsgBox("Could not find necessary elements in skin configuration file.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)

            End If
        Catch ex As Exception
            ' Substring range errors and failed numeric conversions both land here. Controls
            ' placed in earlier passes keep their new positions, and the current and later
            ' sections keep their old ones.
            stopLooping = True
            ' The error message is written to DevEditor between two separator lines, in the same
            ' log as the per-section trace.
            DevEditor.AppendText("¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨" & Environment.NewLine & "ERROR: " & ex.Message() & Environment.NewLine & "¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨¨" & Environment.NewLine)
        End Try
    End Sub

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Runs on every text change, including changes made from code. It marks the project modified
    ''' before the preview is re-laid out from the new text.
    ''' </summary>
    Private Sub TextEditor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextEditor.TextChanged
        ModifiedToolStripMenuItem.Enabled = True
        project = True
        ' Called after project is set, so a parse that throws and is logged still leaves the
        ' project marked modified.
        placeBitmaps()
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        ' project is True once the text has changed. Only then does the user get a Yes/No/Cancel
        ' prompt to save first.
        If project Then
            msg = "Save changes to " + projectName + "?"
            style = MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel

            title = Application.ProductName
            response = MsgBox(msg, style, title)
            If response = MsgBoxResult.Yes Then ' User chose Yes.
                SaveAs()
                ' In a VB string comparison Nothing equals the empty string. If the dialog's file
                ' name is still empty after SaveAs, the current project stays open.
                If saveFileDialog1.FileName <> Nothing Then
                    newProject()
                End If
            Else
                ' No discards the changes and starts a new project. Cancel matches neither branch,
                ' so nothing happens.
                If response = MsgBoxResult.No Then ' nunca.
                    newProject()
                End If
            End If
        Else
            ' With no changes pending, a new project starts at once, and only this path fills
            ' BmpCombo.
            newProject()

            ' Adds the 84 numbers 0 through 83. Add appends without clearing, so any items already
            ' in the combo stay.
            For I As Integer = 0 To 83
                BmpCombo.Items.Add(I)
            Next
        End If


    End Sub

End Class
