' Stand-in for ttbconverter.exe, the maker's converter from a multi-bitmap file (.mbm) to a TTB
' skin, which is not rebuilt here. The editor writes it from its resource ttbconverter, runs it and
' waits until it ends: this window says what it stands for and ends when it is closed.
Module TtbConverter
    Sub Main()
        Dim window As New Form With {.Text = "TTB converter (stand-in)", .Width = 420, .Height = 120}
        window.Controls.Add(New Label With {.Dock = DockStyle.Fill, .Padding = New Padding(8),
            .Text = "Stand-in for the TTB converter, which is not part of this build. Close this window to return to the editor."})
        Application.Run(window)
    End Sub
End Module
