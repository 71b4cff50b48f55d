Imports System.IO
Imports System.Runtime.InteropServices
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Test helpers: the programs' calls to SetProcessWorkingSetSize are seen in the lines that the
' kernel32 stand-in (stubs/kernel32.c, loaded with LD_PRELOAD) writes to standard error.
Friend Module MonoRun

    Friend ReadOnly BuildFolder As String = AppDomain.CurrentDomain.BaseDirectory

    Friend Function StandInCalls(standardError As String) As Integer
        Return standardError.Split(ControlChars.Lf).Count(Function(line) line.StartsWith("SetProcessWorkingSetSize("))
    End Function

    ' Runs an exe of the build folder under mono, as the README's start commands do, with or without
    ' the stand-in, and gives it a minute to end.
    Friend Function RunMono(exe As String, withStandIn As Boolean, Optional arguments As String = "") As Process
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(BuildFolder, exe) & """ " & arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        info.EnvironmentVariables("MONO_PATH") = BuildFolder
        If Not withStandIn Then info.EnvironmentVariables.Remove("LD_PRELOAD")
        Dim p As Process = Process.Start(info)
        If Not p.WaitForExit(60000) Then p.Kill()
        p.WaitForExit()
        Return p
    End Function

    <DllImport("libc")>
    Private Function dup(fd As Integer) As Integer
    End Function

    <DllImport("libc")>
    Private Function dup2(fd As Integer, fd2 As Integer) As Integer
    End Function

    ' Runs a job in this process with its standard error (file descriptor 2) sent to a file, and
    ' returns the number of stand-in calls that it made.
    Friend Function StandInCallsOf(job As Action) As Integer
        Dim file As String = Path.GetTempFileName()
        Dim saved As Integer = dup(2)
        Using sink As New FileStream(file, FileMode.Create)
            dup2(sink.SafeFileHandle.DangerousGetHandle().ToInt32(), 2)
            Try
                job()
            Finally
                dup2(saved, 2)
            End Try
        End Using
        Dim calls As Integer = StandInCalls(IO.File.ReadAllText(file))
        IO.File.Delete(file)
        Return calls
    End Function

End Module
