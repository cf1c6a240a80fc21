Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared set-up: the program's registry key starts empty for each test.
''' </summary>
Module Helpers
    Public Const KeyPath As String = "Software\TTPod Skin Editor"

    Public Sub ClearRegistry()
        Registry.CurrentUser.DeleteSubKeyTree(KeyPath, False)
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
