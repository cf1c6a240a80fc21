' Stand-in for one member of Microsoft.VisualBasic, compiled into the program: under Mono,
' Interaction.Shell runs only a program given by its full path, while Windows also finds one named
' relative to the current folder (the program's own, where it writes bmconv.exe). This Shell lies in
' the program's own namespace and is found first; it gives such a program its full path and hands
' the command line on to Interaction.Shell.
Imports System.IO

Friend Module VisualBasicShell
    Public Function Shell(ByVal PathName As String, Optional ByVal Style As AppWinStyle = AppWinStyle.MinimizedFocus, Optional ByVal Wait As Boolean = False, Optional ByVal Timeout As Integer = -1) As Integer
        If Not PathName.StartsWith("""") Then
            Dim program As String = PathName.Split(" "c)(0)
            If File.Exists(program) Then PathName = """" & Path.GetFullPath(program) & """" & PathName.Substring(program.Length)
        End If
        Return Interaction.Shell(PathName, Style, Wait, Timeout)
    End Function
End Module
