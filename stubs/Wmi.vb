' Stand-in for WMI, compiled into the program: Mono has no monikers, so Microsoft.VisualBasic's
' GetObject("winmgmts://.") fails there. This module's GetObject lies in the program's own
' namespace and is found first, so the program's calls reach it unchanged. ExecQuery answers
' "Select * from win32_Process" from /proc: the running processes in PID order, each with the Name
' that Windows would give it.
Imports System.IO
Imports System.Text
Imports System.Threading

Friend Module Wmi
    Public Function GetObject(ByVal PathName As String) As Object
        Return New WmiService()
    End Function
End Module

Public Class WmiService
    Public Function ExecQuery(ByVal query As String) As Object
        Dim processes As New List(Of Win32Process)
        Dim ownCommandLine As String = File.ReadAllText("/proc/self/cmdline", Encoding.UTF8)
        Dim ownId As String = Process.GetCurrentProcess().Id.ToString()
        Dim pid As Integer
        For Each folder As String In Directory.GetDirectories("/proc").Where(Function(d) Integer.TryParse(Path.GetFileName(d), pid)).OrderBy(Function(d) CInt(Path.GetFileName(d)))
            Try
                Dim commandLine As String = File.ReadAllText(folder & "/cmdline", Encoding.UTF8)
                ' Shell returns as soon as Mono has forked, while the child still runs this program
                ' (or, while it execs, has no command line at all). Windows lists a new process only
                ' once it runs its own file, so wait for that.
                Dim waited As Integer = 0
                While (commandLine = ownCommandLine OrElse commandLine = "") AndAlso IsStartingChild(folder, ownId) AndAlso waited < 500
                    Thread.Sleep(10)
                    waited += 1
                    commandLine = File.ReadAllText(folder & "/cmdline", Encoding.UTF8)
                End While
                Dim words As String() = commandLine.Split(ChrW(0))
                Dim name As String = Path.GetFileName(words(0))
                ' A process that Mono runs is known by the .exe it runs, as Windows knows it.
                If name.StartsWith("mono") AndAlso words.Length > 1 Then name = Path.GetFileName(words(1).Replace("\", "/"))
                ' Kernel threads have no command line: their name is all there is.
                If name = "" Then name = File.ReadAllText(folder & "/comm").Trim()
                processes.Add(New Win32Process With {.Name = name})
            Catch ex As IOException
                ' The process ended while the list was read.
            End Try
        Next
        Return processes
    End Function

    ' /proc/PID/stat holds, after the name in parentheses, the state and then the parent's PID.
    Private Function IsStartingChild(ByVal folder As String, ByVal ownId As String) As Boolean
        Dim stat As String = File.ReadAllText(folder & "/stat")
        Dim fields As String() = stat.Substring(stat.LastIndexOf(")") + 2).Split(" "c)
        Return fields(0) <> "Z" AndAlso fields(1) = ownId
    End Function
End Class

Public Class Win32Process
    Public Property Name As String
End Class
