Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared set-up: the program's registry key starts empty for each test.
''' </summary>
Module Helpers
    Public Const KeyPath As String = "Software\TTPod Skin Editor"
    ' The test's own files.
    Public ReadOnly TestFolder As String = Path.Combine(Path.GetTempPath(), "ttpod-tests")
    ' The program's project and extraction folders (Form1_Load).
    Public ReadOnly ProjectDir As String = Path.Combine(Path.GetTempPath(), "TTPod Skin Editor", "project")
    Public ReadOnly TempDir As String = Path.Combine(Path.GetTempPath(), "TTPod Skin Editor", "temp")

    Public Sub ClearRegistry()
        Registry.CurrentUser.DeleteSubKeyTree(KeyPath, False)
    End Sub

    Public Sub ClearTestFolder()
        If Directory.Exists(TestFolder) Then Directory.Delete(TestFolder, True)
        Directory.CreateDirectory(TestFolder)
    End Sub

    Public Function RegistryValue(name As String) As Object
        Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & KeyPath, name, Nothing)
    End Function

    Public Function ShownForm() As TTPod_Skin_Editor.Form1
        Dim form As New TTPod_Skin_Editor.Form1()
        form.Show()
        Return form
    End Function
End Module
