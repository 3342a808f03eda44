Imports System.IO

''' <summary>
''' Points the library at the run folder the tests are built into: run\TEST\Bin under this project,
''' so the runtime environment is TEST and its config files are run\TEST\ConfigFiles.
''' </summary>
Public Module RunFolder
    Public ReadOnly Property Root As String =
        Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", ".."))

    ' The library's temp folder, made once before any test runs.
    Sub New()
        Directory.CreateDirectory(Path.Combine(Root, "TEST", "AppFiles", "Temp"))
    End Sub

    Public Function Use() As String
        For Each lstrName As String In {"FENLEVELRunDir", "MSCRUNDIR", "FenlevelRunDir"}
            Environment.SetEnvironmentVariable(lstrName, Root)
        Next
        Return Path.Combine(Root, "TEST")
    End Function

    ''' <summary>
    ''' Runs the library's example program from the test folder, so that the library reads its own
    ''' command line (SP:, THREADTRACE:) as it does in a service. Environment variables given as
    ''' NAME=value pairs are set for it alone. With astrUntil the
    ''' program is stopped once a line of its output holds that text; otherwise it must end with
    ''' exit code 0. Returns the process id and its output.
    ''' </summary>
    Public Function RunExample(ByVal astrArgs As String, ByRef aintProcessId As Integer, Optional ByVal astrUntil As String = Nothing,
                               Optional ByVal astrEnvironment() As String = Nothing) As String
        Dim lobjStart As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UtilityLibraryExample.exe") & """ " & astrArgs)
        lobjStart.UseShellExecute = False
        lobjStart.RedirectStandardOutput = True
        For Each lstrPair As String In If(astrEnvironment, {})
            lobjStart.EnvironmentVariables(lstrPair.Split("="c)(0)) = lstrPair.Substring(lstrPair.IndexOf("="c) + 1)
        Next
        Using lobjProcess As Process = Process.Start(lobjStart)
            aintProcessId = lobjProcess.Id
            If astrUntil IsNot Nothing Then
                Dim lstrOutput As String = ""
                Do Until lstrOutput.Contains(astrUntil) OrElse lobjProcess.StandardOutput.EndOfStream
                    lstrOutput &= lobjProcess.StandardOutput.ReadLine() & vbLf
                Loop
                If Not lobjProcess.HasExited Then lobjProcess.Kill()
                Return lstrOutput
            End If
            Dim lstrAll As String = lobjProcess.StandardOutput.ReadToEnd()
            lobjProcess.WaitForExit()
            Assert.Equal(0, lobjProcess.ExitCode)
            Return lstrAll
        End Using
    End Function
End Module
