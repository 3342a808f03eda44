Imports System.IO
Imports System.Xml

Public Class ProgramExecutionTests
    ''' <summary>
    ''' Sets the run-folder variables for each test instance, so the library reads the TEST folder.
    ''' </summary>
    Private ReadOnly mstrEnvFolder As String = RunFolder.Use()

    <Fact>
    Public Sub RuntimeEnvironmentComesFromTheRunFolder()
        ' The environment name is taken from the run folder's TEST subfolder; its display name is
        ' read from the config.
        Assert.Equal("TEST", ProgramExecution.GetRuntimeEnvironment())
        Assert.Equal("QA/Test", ProgramExecution.GetRuntimeEnvironmentDisplayName())
    End Sub

    <Fact>
    Public Sub EnvironmentSettingsAreRead()
        Assert.Equal("TESTSERVER", ProgramExecution.GetRuntimeServer())
        Assert.Equal("QM.TEST", ProgramExecution.GetDefaultQueueManagerName())
        Assert.False(ProgramExecution.IsRunningInsideNetwork())
    End Sub

    <Fact>
    Public Sub ConfigFileIsSavedAndReadBack()
        Dim lobjDoc As New XmlDocument
        lobjDoc.LoadXml("<Settings><Value>42</Value></Settings>")
        ' The file is written to the TEST folder's ConfigFiles, and the Finally removes it, so
        ' later runs do not find it there already.
        ProgramExecution.SaveConfigFile("Saved.xml", lobjDoc)
        Try
            Assert.Equal("42", ProgramExecution.GetConfigFile("Saved.xml").DocumentElement.SelectSingleNode("Value").InnerText)
        Finally
            File.Delete(Path.Combine(mstrEnvFolder, "ConfigFiles", "Saved.xml"))
        End Try
    End Sub

    <Fact>
    Public Sub SqlFileIsRead()
        ' SQL files are read from the Sql folder under TEST, created here as it may not exist.
        Directory.CreateDirectory(Path.Combine(mstrEnvFolder, "Sql"))
        File.WriteAllText(Path.Combine(mstrEnvFolder, "Sql", "Count.sql"), "SELECT COUNT(*) FROM Items")
        Assert.Equal("SELECT COUNT(*) FROM Items", ProgramExecution.GetSqlFile("Count.sql"))
    End Sub

    <Fact>
    Public Sub CommandLineParametersAreNameValuePairs()
        ' The two spaces between pairs still give two entries.
        Dim lcolParms As Collection = ProgramExecution.ParseCommandLine("SP:EVERY-2200-0600  THREADTRACE:true")
        Assert.Equal(2, lcolParms.Count)
        ' The lookup is not case-sensitive: "sp" finds SP.
        Assert.Equal("EVERY-2200-0600", ProgramExecution.GetCommandLineParmValue("sp", lcolParms))
        Assert.Equal("", ProgramExecution.GetCommandLineParmValue("MISSING", lcolParms))
        ' A part with no colon is not a name-value pair and is refused.
        Assert.ThrowsAny(Of Exception)(Function() ProgramExecution.ParseCommandLine("NOCOLON"))
    End Sub
End Class
