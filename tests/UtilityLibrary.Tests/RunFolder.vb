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
End Module
