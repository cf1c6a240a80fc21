''' <summary>
''' A settings dialog that reads the image editor path and a start-maximized flag from the current
''' user's registry key, then shows them for editing. On OK, the path is kept in Form1.ImgEditor and
''' saved only if it names an existing file, while the maximized flag is always saved. Cancel closes
''' without writing anything.
''' </summary>
Public Class Options

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        ' The path is accepted as typed, or as a name inside the system directory with or without
        ' ".exe", so "mspaint" passes through the third test. Or does not short-circuit, so all
        ' three checks run.
        If My.Computer.FileSystem.FileExists(BmpEditor.Text) = True Or My.Computer.FileSystem.FileExists(System.Environment.SystemDirectory & "\" & BmpEditor.Text) = True Or My.Computer.FileSystem.FileExists(System.Environment.SystemDirectory & "\" & BmpEditor.Text & ".exe") = True Then
            Form1.ImgEditor = BmpEditor.Text
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "Editor", BmpEditor.Text)
        End If
        If CheckBox1.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "RunAsMaximized", "1", Microsoft.Win32.RegistryValueKind.DWord)
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "RunAsMaximized", "0", Microsoft.Win32.RegistryValueKind.DWord)
        End If
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Browse.Click
        Dim OpenFileDialog1 As OpenFileDialog
        OpenFileDialog1 = New OpenFileDialog()
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        OpenFileDialog1.Filter = "Programs (*.exe)|*.exe"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True

        'Call the ShowDialog method to show the dialog box.
        Dim UserClickedOK As Boolean = (OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK)
        If UserClickedOK = True Then
            BmpEditor.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Editor, RunAsMaximized As String
        Me.Width = 300
        Me.Height = 300
        ' Centers the dialog over Form1. For example, with Form1.Left 100 and width 800, the
        ' result is 100 + 400 - 150 = 350.
        Me.Left = Form1.Left + (Form1.Width / 2) - (Me.Width / 2)
        Me.Top = Form1.Top + (Form1.Height / 2) - (Me.Height / 2)
        ' If the key or value is absent, GetValue returns Nothing, which leaves the text box
        ' empty.
        Editor = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "Editor", Nothing)
        RunAsMaximized = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\TTPod Skin Editor", "RunAsMaximized", Nothing)
        BmpEditor.Text = Editor
        ' The flag was stored as a DWord, so it comes back as the integer 1 and converts to the
        ' string "1" for this test.
        If RunAsMaximized = "1" Then
            CheckBox1.Checked = True
        End If
    End Sub
End Class
