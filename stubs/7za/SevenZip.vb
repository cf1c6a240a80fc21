' Stand-in for 7za.exe, 7-Zip's command line, which the editor writes from its resource _7za and
' runs with Shell. It hands its arguments on to Debian's 7za (package p7zip-full), turning the
' Windows path separator \ into /, and ends when 7za ends, with 7za's exit code.
Module SevenZip
    Function Main(ByVal args As String()) As Integer
        Dim info As New ProcessStartInfo("7za", String.Join(" ", args.Select(Function(arg) """" & arg.Replace("\", "/") & """")))
        info.UseShellExecute = False
        Using sevenZip As Process = Process.Start(info)
            sevenZip.WaitForExit()
            Return sevenZip.ExitCode
        End Using
    End Function
End Module
