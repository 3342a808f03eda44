Imports System.IO
Imports System.Text.RegularExpressions

Public Class LoggingTests
    ''' <summary>
    ''' The field initializer runs for each test instance, so the run-folder variables are set
    ''' before every test.
    ''' </summary>
    Private ReadOnly mstrEnvFolder As String = RunFolder.Use()

    <Fact>
    Public Sub ApplicationEventsGoWhereMonoEventlogTypeSays()
        Dim lstrStore As String = Path.Combine(mstrEnvFolder, "Logs", "EventLog")
        ' With "local:" and a folder, Mono's EventLog writes each entry as a file under that
        ' folder, in one subfolder per log, here Application.
        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & lstrStore)
        ' The GUID makes the entry unique among earlier runs; the 300 extra characters make the
        ' message 352 long (16 + 36 + 300), so cutting it is visible.
        Dim lstrMessage As String = "filing accepted " & Guid.NewGuid.ToString() & New String("x"c, 300)
        ProgramExecution.LogApplicationEvent(lstrMessage, EventLogEntryType.Warning, "Accept")
        ' The entry is found by the message's first 60 characters, and exactly one file must hold
        ' them.
        Dim lstrEntry As String = Directory.GetFiles(Path.Combine(lstrStore, "Application"), "*.log").Select(AddressOf File.ReadAllText).Single(Function(e) e.Contains(Left(lstrMessage, 60)))
        ' 2 is the number of EventLogEntryType.Warning.
        Assert.Contains("EntryType: 2", lstrEntry)
        Assert.Contains(", SourceMethod=Accept", lstrEntry)
        ' Together with the next assert this shows the entry keeps the first 300 characters of the
        ' message and no more.
        Assert.Contains(Left(lstrMessage, 300), lstrEntry)
        Assert.DoesNotContain(Left(lstrMessage, 301), lstrEntry)
    End Sub

    <Fact>
    Public Sub TraceMessagesGoToTheLoggingBlock()
        Dim lstrMessage As String = "trace " & Guid.NewGuid.ToString()
        ' The 7 passed here appears in the line as AppThreadNbr=7.
        ProgramExecution.LogTraceMessage(lstrMessage, 7, "Filing", 2, 5, TraceEventType.Warning, "Accept")
        ' The line is read from trace.log in the test binaries' folder, and exactly one line must
        ' hold the unique message.
        Dim lstrLine As String = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "trace.log")).Single(Function(l) l.Contains(lstrMessage))
        Assert.Contains("Filing" & vbTab & "Warning" & vbTab & "Accept" & vbTab & lstrMessage, lstrLine)
        Assert.Contains("AppThreadNbr=7", lstrLine)
    End Sub

    <Fact>
    Public Sub ThreadTraceIsWrittenUnderLogsOnlyWithThreadtraceOn()
        ' The ThreadTrace file is looked for in the TEST folder's Logs folder, created here first.
        Directory.CreateDirectory(Path.Combine(mstrEnvFolder, "Logs"))
        Dim lintProcessId As Integer
        RunExample("log:event MSG:served THREADTRACE:true", lintProcessId)
        ' The file name carries the example program's process id and today's date, so only this
        ' run's file matches.
        Dim lstrFile As String = Path.Combine(mstrEnvFolder, "Logs", "ThreadTrace_" & lintProcessId & "_0_1." & Format(Now, "yyyy-MM-dd") & ".1.log")
        Assert.EndsWith(vbTab & "served" & vbCrLf, File.ReadAllText(lstrFile))
        ' Run again without THREADTRACE, no file for the new process id may appear.
        RunExample("log:event MSG:quiet", lintProcessId)
        Assert.Empty(Directory.GetFiles(Path.Combine(mstrEnvFolder, "Logs"), "ThreadTrace_" & lintProcessId & "_*"))
    End Sub

    <Fact>
    Public Sub SleepWindowsComeFromTheCommandLineAndEnvironmentXml()
        ' A one-hour window that began two hours ago has ended today, so it is set for tomorrow.
        Dim ldtmStart As Date = Date.Today.Add(New TimeSpan(Now.AddHours(-2).Hour, Now.Minute, 0))
        ' Example: at 10:20 the start is 08:20, which ended at 09:20, so it moves to tomorrow; at
        ' 01:00 the start is 23:00 today, still to come, so it stays.
        If ldtmStart.AddHours(1) < Now Then ldtmStart = ldtmStart.AddDays(1)
        ' The period names a start time and a length as HHmm, e.g. EVERY-0820-0100 for one hour
        ' from 08:20.
        Dim lstrPeriod As String = "EVERY-" & Format(ldtmStart, "HHmm") & "-0100"
        Dim lintProcessId As Integer
        ' Environment.xml is found from FENLEVELRunDir alone, as the rest of the library finds it.
        Dim lstrOutput As String = RunExample("sleep:check SP:" & lstrPeriod & ",DYN-Nightly", lintProcessId, astrEnvironment:={"MSCRUNDIR="})

        ' The static window is printed with its start and end and the period text it came from.
        Assert.Contains("Static: " & Format(ldtmStart, "MM/dd/yyyy hh:mm tt") & " to " & Format(ldtmStart.AddHours(1), "MM/dd/yyyy hh:mm tt") & " (" & lstrPeriod & ")", lstrOutput)
        ' Environment.xml has SUN-0313-0001 for class Nightly: the next Sunday's 03:13.
        Dim lobjDynamic As Match = Regex.Match(lstrOutput, "Dynamic: (\S+) 03:13 AM to \1 03:14 AM \(SUN-0313-0001\)")
        ' The whole output is the failure message, so a mismatch shows what was printed.
        Assert.True(lobjDynamic.Success, lstrOutput)
        Dim ldtmSunday As Date = Date.ParseExact(lobjDynamic.Groups(1).Value, "MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture)
        Assert.Equal(DayOfWeek.Sunday, ldtmSunday.DayOfWeek)
        ' The Sunday found must lie within the coming week, counting today.
        Assert.InRange(ldtmSunday, Date.Today, Date.Today.AddDays(7))
        ' Neither window is current, so the program's last line is "awake".
        Assert.EndsWith("awake" & Environment.NewLine, lstrOutput)

        ' A night window that began yesterday and ends in half an hour is the current one, so the
        ' program goes to sleep in it (and is stopped there).
        Dim ldtmNext As Date = Now.AddHours(1)
        ' Example: at 14:10, one hour ahead is 15:10, so the window starts yesterday at 15:10 and,
        ' 23 hours 30 minutes long, ends today at 14:40.
        Dim ldtmOvernight As Date = ldtmNext.Date.Add(New TimeSpan(ldtmNext.Hour, ldtmNext.Minute, 0)).AddDays(-1)
        lstrPeriod = "EVERY-" & Format(ldtmOvernight, "HHmm") & "-2330"
        ' The program would keep sleeping, so it is stopped as soon as the sleep line is printed.
        lstrOutput = RunExample("sleep:check SP:" & lstrPeriod, lintProcessId, "Entering Static Sleep Period")
        Assert.Contains("Entering Static Sleep Period: " & Format(ldtmOvernight, "MM/dd/yyyy hh:mm tt") & " to " & Format(ldtmOvernight.AddMinutes(23 * 60 + 30), "MM/dd/yyyy hh:mm tt"), lstrOutput)
    End Sub
End Class
