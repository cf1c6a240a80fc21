''' <summary>
''' Checks what the Options window's OK button stores, with the registry key cleared before each
''' test. An editor path that exists goes to the Editor value and to the main form's ImgEditor,
''' while a path found nowhere leaves the earlier Editor value in place. The CheckBox1 flag is
''' stored as RunAsMaximized, 1 when checked and 0 when not.
''' </summary>
Public Class OptionsTests
    Public Sub New()
        ClearRegistry()
    End Sub

    <Fact>
    Public Sub OkStoresAFoundEditorAndTheMaximizedFlag()
        Using options As New TTPod_Skin_Editor.Options()
            options.Show()
            options.BmpEditor.Text = "/bin/sh"
            options.CheckBox1.Checked = True
            options.OK.PerformClick()
        End Using
        Assert.Equal("/bin/sh", RegistryValue("Editor"))
        Assert.Equal(1, RegistryValue("RunAsMaximized"))
        Assert.Equal("/bin/sh", TTPod_Skin_Editor.My.MyProject.Forms.Form1.ImgEditor)
    End Sub

    <Fact>
    Public Sub OkIgnoresAnEditorFoundNowhereButStoresTheFlag()
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & KeyPath, "Editor", "/bin/sh")
        Using options As New TTPod_Skin_Editor.Options()
            options.Show()
            Assert.Equal("/bin/sh", options.BmpEditor.Text)
            options.BmpEditor.Text = "/nowhere/editor"
            options.OK.PerformClick()
        End Using
        Assert.Equal("/bin/sh", RegistryValue("Editor"))
        Assert.Equal(0, RegistryValue("RunAsMaximized"))
    End Sub
End Class
