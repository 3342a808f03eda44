Imports System.Threading
Imports System.Xml
Imports System.IO
Imports Microsoft.Practices.EnterpriseLibrary.Logging
Imports System.Reflection

Public Class ProgramExecution


  Public Shared Sub LogApplicationEvent(ByVal astrEventMessage As String, ByVal aintEventLogEntryType As EventLogEntryType, Optional ByVal astrSourceMethod As String = "")
     'Log an event to the Windows Application event log
     Dim strSource As String

     Try
        ' GetEntryAssembly is Nothing when the process was not started from a managed
        ' executable, hence the fallbacks.
        If (Not (System.Reflection.Assembly.GetEntryAssembly() Is Nothing)) Then
           strSource = System.Reflection.Assembly.GetEntryAssembly().FullName
        ElseIf (Not (System.Reflection.Assembly.GetCallingAssembly() Is Nothing)) Then
           strSource = System.Reflection.Assembly.GetCallingAssembly().FullName
        ElseIf (Not (System.Reflection.Assembly.GetExecutingAssembly() Is Nothing)) Then
           strSource = System.Reflection.Assembly.GetExecutingAssembly().FullName
        Else
           strSource = "Unknown"

        End If
        If Len(astrSourceMethod) > 0 Then
           strSource = strSource & ", SourceMethod=" & astrSourceMethod
        End If
        ' Only the first 300 characters go to the event log, while the console gets the full
        ' text. The source is the assembly's full display name, so a new assembly version
        ' writes under a new source. Any failure here is ignored.
        EventLog.WriteEntry(strSource, Mid(astrEventMessage, 1, 300), aintEventLogEntryType)
        Console.WriteLine(aintEventLogEntryType.ToString & " : " & astrEventMessage)
     Catch ex As Exception
        'Do nothing
     End Try
  End Sub
  Public Overloads Shared Sub LogTraceMessage(ByVal astrMessage As String, ByVal aintAppThreadNbr As Integer, Optional ByVal astrCategory As String = "General", Optional ByVal aintPriority As Integer = 1, Optional ByVal aintEventID As Integer = 1, Optional ByVal audtSeverity As TraceEventType = TraceEventType.Verbose, Optional ByVal astrTitle As String = "Trace Message")
     Dim strCurrentThreadID As String
     Dim objLogEntry As LogEntry

     strCurrentThreadID = CStr(Thread.CurrentThread.ManagedThreadId)
     objLogEntry = New LogEntry(astrMessage, astrCategory, aintPriority, aintEventID, audtSeverity, astrTitle, Nothing)
     objLogEntry.ExtendedProperties.Add("CurrentThreadID", strCurrentThreadID)
     objLogEntry.ExtendedProperties.Add("AppThreadNbr", CStr(aintAppThreadNbr))
     Try
        ' Writes only when logging is enabled and the entry passes the configured filters.
        ' Exceptions from the logging framework are swallowed.
        If Logger.IsLoggingEnabled() Then
           If Logger.ShouldLog(objLogEntry) Then
              Logger.Write(objLogEntry)
           End If
        End If
     Catch ex As Exception
     End Try

  End Sub

  Public Overloads Shared Sub LogTraceMessage(ByVal astrMessage As String, Optional ByVal astrCategory As String = "General", Optional ByVal aintPriority As Integer = 1, Optional ByVal aintEventID As Integer = 1, Optional ByVal audtSeverity As TraceEventType = TraceEventType.Verbose, Optional ByVal astrTitle As String = "Trace Message")

     ' App thread number 0 stands for calls made without one.
     LogTraceMessage(astrMessage, 0, astrCategory, aintPriority, aintEventID, audtSeverity, astrTitle)

  End Sub
  Public Shared Sub LogThreadTraceMessage(ByVal astrMessage As String, Optional ByVal aintAppThreadNbr As Integer = 0)

     Dim objFileStream As StreamWriter
     Dim strTraceFileName As String
     Dim intCurrentThreadID As Integer
     Dim intCurrentProcessID As Integer

     ' The command line is parsed again on every call. THREADTRACE:true in any case turns
     ' tracing on.
     If UCase(ProgramExecution.GetCommandLineParmValue("THREADTRACE")) = "TRUE" Then

        intCurrentThreadID = Thread.CurrentThread.ManagedThreadId
        intCurrentProcessID = Process.GetCurrentProcess.Id
        ' One file per process ID, app thread number, managed thread ID and calendar day,
        ' under the environment's Logs folder.
        strTraceFileName = Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\Logs\ThreadTrace_" & intCurrentProcessID & "_" & aintAppThreadNbr & "_" & intCurrentThreadID & "." & Format(Now, "yyyy-MM-dd") & ".1.log"
        ' The file is opened in append mode and closed after each line, so lines written
        ' before a crash remain. Errors here, such as a missing Logs folder, are not caught
        ' and reach the caller.
        objFileStream = New StreamWriter(strTraceFileName, True) '' Append Trace messages to end of file
        objFileStream.Write(Format(Now, "yyyy-MM-dd-HH-mm-ss-fff") & vbTab & astrMessage & vbCrLf)
        objFileStream.Close()
     End If

  End Sub
  Public Shared Function IsRunningInsideNetwork() As Boolean
     'Used to determine if we are inside FENLEVEL network or outside
     Dim objXmlDoc As XmlDocument

     ' GetConfigFile is outside the Try, so a missing or malformed file raises its own
     ' exception. Only the element lookup is rewrapped.
     objXmlDoc = ProgramExecution.GetConfigFile("Environment.xml")
     Try
        ' A missing InternalNetwork element counts as inside. When present, only "true" in any
        ' case counts as inside.
        If objXmlDoc.DocumentElement.SelectSingleNode("InternalNetwork") Is Nothing Then
           IsRunningInsideNetwork = True
        ElseIf LCase(objXmlDoc.DocumentElement.SelectSingleNode("InternalNetwork").InnerText) = "true" Then
           IsRunningInsideNetwork = True
        Else
           IsRunningInsideNetwork = False
        End If
     Catch ex As Exception
        Throw New Exception("Cannot determine if running inside network.  Check the InternalNetwork element in the Environment.Xml configuiration file")
     End Try

  End Function
  Public Shared Function GetDefaultQueueManagerName() As String
     'Used to get primary SaaS queue manager name from Environment.XML

     Dim objXmlDoc As XmlDocument

     objXmlDoc = ProgramExecution.GetConfigFile("Environment.xml")
     ' The element is required. Without it, InnerText on Nothing raises
     ' NullReferenceException.
     Return (objXmlDoc.DocumentElement.SelectSingleNode("DefaultQueueManager/QueueManager").InnerText)

  End Function
  Public Shared Function GetCommandLineParmValue(ByVal astrParmName As String, Optional ByVal aobjParmsCollection As Collection = Nothing) As String

     Dim objCommandLine As Collection

     Try
        If aobjParmsCollection Is Nothing Then
           objCommandLine = ParseCommandLine()
        Else
           objCommandLine = aobjParmsCollection
        End If
        ' A missing name, or any error while parsing the command line, returns "" instead of
        ' an exception. An absent parameter and an empty value look the same.
        Return (CStr(objCommandLine(astrParmName)))
     Catch ex As Exception
        Return ("")
     End Try

  End Function
  Public Shared Function GetRuntimeEnvironmentDisplayName() As String

     Dim strCurrentEnvironment As String

     strCurrentEnvironment = ProgramExecution.GetRuntimeEnvironment

     Select Case UCase(strCurrentEnvironment)
        Case "DEVE"
           Return ("Development")
        Case "TEST"
           Return ("QA/Test")
        Case "CONV"
           Return ("Data Conversion")
        Case "PROD"
           Return ("Production")
        Case "UAT"
           Return ("User Acceptance")
        Case Else
           ' Unknown codes are returned as the raw upper-case code.
           Return (strCurrentEnvironment)
     End Select

  End Function


  Public Shared Function GetRuntimeEnvironment() As String
     Dim strCurrentDirectory As String
     Dim strEnvironment As String

     strCurrentDirectory = UCase(Environ("FENLEVELRunDir"))
     strEnvironment = ""

     ' BaseDirectory is normally set, so the environment comes from the application folder.
     ' The assembly locations are fallbacks.
     If Not (System.AppDomain.CurrentDomain.BaseDirectory Is Nothing) Then
        strEnvironment = System.AppDomain.CurrentDomain.BaseDirectory.ToString()
     ElseIf (Not (System.Reflection.Assembly.GetEntryAssembly() Is Nothing)) Then
        strEnvironment = System.Reflection.Assembly.GetEntryAssembly().Location
     ElseIf (Not (System.Reflection.Assembly.GetExecutingAssembly() Is Nothing)) Then
        strEnvironment = System.Reflection.Assembly.GetExecutingAssembly().Location
     ElseIf (Not (System.Reflection.Assembly.GetCallingAssembly() Is Nothing)) Then
        strEnvironment = System.Reflection.Assembly.GetCallingAssembly().Location
     Else
        Err.Raise(-1, "int_Util_03.ProgramExecution.GetRuntimeEnvironment", "Unable to determine environment: No assembly found.")

     End If

     strEnvironment = UCase(strEnvironment)

     Try
        ' Example: FENLEVELRunDir "C:\Run" and base directory "C:\Run\Prod\Bin\" give
        ' "\PROD\BIN\", then "PROD\BIN\", then "PROD". Both strings are upper-cased first, so
        ' the match ignores case. Replace removes every occurrence, not only the leading one.
        ' If no backslash remains, Mid gets length -1 and raises, which is reported as "Unable
        ' to determine environment".
        strEnvironment = Replace(strEnvironment, strCurrentDirectory, "")
        'Truncate leading backslash
        strEnvironment = Mid(strEnvironment, 2)
        'Truncate everything past the trailing backslash (or slash, where the path has those)
        strEnvironment = Mid(strEnvironment, 1, InStr(Replace(strEnvironment, "/", "\"), "\") - 1)
     Catch ex As Exception
        Err.Raise(-1, "int_Util_03.ProgramExecution.GetRuntimeEnvironment", "Unable to determine environment: " & ex.Message)

     End Try

     Return (strEnvironment)

  End Function
  Public Shared Function GetRuntimeServer() As String

     Dim objXmlDoc As XmlDocument

     objXmlDoc = ProgramExecution.GetConfigFile("Environment.xml")
     ' The Server element is required in the same way.
     Return (objXmlDoc.DocumentElement.SelectSingleNode("Server").InnerText)

  End Function
  Public Overloads Shared Function ParseCommandLine() As Collection

     Return (ProgramExecution.ParseCommandLine(Command))

  End Function

  Public Overloads Shared Function ParseCommandLine(ByVal astrCommandLine As String) As Collection

     Dim strParm As String
     Dim colParms As New Collection

     ' Tokens are split on single spaces, so values cannot contain spaces. Empty tokens from
     ' doubled spaces are skipped.
     For Each strParm In Split(astrCommandLine, " ")
        If Len(strParm) > 0 Then
           ' Each token is "NAME:value", and the value is everything after the first colon:
           ' "SP:EVERY-2200-0600" gives key "SP" and value "EVERY-2200-0600". A token without
           ' a colon, or a repeated name, raises. Collection keys are matched
           ' case-insensitively.
           colParms.Add(Mid(strParm, InStr(strParm, ":") + 1), Mid(strParm, 1, InStr(strParm, ":") - 1))
        End If
     Next
     Return (colParms)

  End Function
  Public Shared Function GetConfigFile(ByVal astrConfigFileName As String) As XmlDocument

     Dim strConfigFile As String
     Dim objFileStream As FileStream
     Dim objXmlDoc As XmlDocument
     Dim objStreamReader As StreamReader

     ' The file is re-read and the environment re-resolved on every call, so edits are seen
     ' without a restart.
     strConfigFile = Environ("FENLEVELRunDir") & "\" & GetRuntimeEnvironment() & "\ConfigFiles\" & astrConfigFileName
     objFileStream = New FileStream(strConfigFile, FileMode.Open, FileAccess.Read, FileShare.Read)
     objStreamReader = New StreamReader(objFileStream)
     Try
        objXmlDoc = New XmlDocument
        objXmlDoc.Load(objFileStream)
     Finally
        ' Closed also when the file does not hold well-formed XML.
        objFileStream.Close()
        objStreamReader.Close()
     End Try

     Return objXmlDoc

  End Function
  Public Shared Function GetSqlFile(ByVal astrSqlFileName As String) As String

     Dim strSqlCommand As String
     Dim strSqlFile As String
     Dim objFileStream As FileStream
     Dim objStreamReader As StreamReader

     strSqlFile = Environ("FENLEVELRunDir") & "\" & GetRuntimeEnvironment() & "\Sql\" & astrSqlFileName
     objFileStream = New FileStream(strSqlFile, FileMode.Open, FileAccess.Read, FileShare.Read)
     objStreamReader = New StreamReader(objFileStream)
     ' StreamReader honours a byte order mark and otherwise reads UTF-8.
     strSqlCommand = objStreamReader.ReadToEnd
     objFileStream.Close()
     objStreamReader.Close()

     Return (strSqlCommand)

  End Function


  Public Shared Sub SaveConfigFile(ByVal astrConfigFileName As String, ByVal aobjXmlConfigFileDoc As XmlDocument)
     Dim strConfigFile As String

     strConfigFile = Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment & "\ConfigFiles\" & astrConfigFileName
     ' Overwrites the existing file in place.
     aobjXmlConfigFileDoc.Save(strConfigFile)
  End Sub

  ''' <summary>
  ''' Sleep period strings have the form "TYPE-HHMM-HHMM", where TYPE is EVERY or a day from SUN
  ''' to SAT. The SP parameter holds a comma-separated list of them. "DYN-class" entries take
  ''' their strings from Environment.xml SleepPeriod elements with that class attribute. Static
  ''' and dynamic periods are kept in separate sets of parallel arrays that must stay the same
  ''' length.
  ''' </summary>
  Public Class SleepPeriodControler
     'This class encapsulates all sleep period logic.
     'See DM-1199 for information about formating sleep period strings passed as part of the SP parameter in the command line.
     'It would be simpler just to compare the current time against a sleep period start and end time.  However we will also
     'allow sleep periods to change while the program is running, so we need to set up a polling loop and respond to changes
     'once we are notified of them.


     Dim mstrEnvironment As String
     Dim mstrCmdLineSleepPeriods As String
     Dim mstrCmdLineSleepPeriod() As String
     Dim mblnStaticSleepPeriodSpecified As Boolean
     Dim mstrStaticSleepPeriod() As String
     Dim mdtmStaticSleepPeriodStartDate() As Date
     Dim mdtmStaticSleepPeriodEndDate() As Date
     Dim mblnDynamicSleepPeriodSpecified As Boolean
     Dim mstrDynamicSleepPeriod() As String
     Dim mstrDynamicSleepPeriodClass() As String
     Dim mdtmDynamicSleepPeriodStartDate() As Date
     Dim mdtmDynamicSleepPeriodEndDate() As Date

     'cGETSleep() in Provider has this code, I'm porting that code here
     Public Sub New()

        Dim intSleepPeriodCount As Integer
        Dim intSleepPeriodIndex As Integer
        Dim objEnvironmentDOM As XmlDocument
        Dim objSleepPeriods As XmlNodeList
        Dim objSleepPeriod As XmlNode

        mstrEnvironment = ProgramExecution.GetRuntimeEnvironment

        ' Any command line with "TMC" at characters 2 to 4 loads no sleep periods. Both flags
        ' stay False, so CheckSleepPeriods does nothing.
        If Mid(Command(), 2, 3) = "TMC" Then
           mblnStaticSleepPeriodSpecified = False
           Exit Sub
        End If

        mstrCmdLineSleepPeriods = ProgramExecution.GetCommandLineParmValue("SP")
        mstrCmdLineSleepPeriod = Split(mstrCmdLineSleepPeriods, ",")

        intSleepPeriodCount = 0
        mblnStaticSleepPeriodSpecified = False
        mblnDynamicSleepPeriodSpecified = False
        'Loop through sleep periods
        For intSleepPeriodIndex = 0 To UBound(mstrCmdLineSleepPeriod)
           'If we specified a sleep period then it will contains the sleep period as text.  If it is an empty string then no sleep period supplied at index
           If mstrCmdLineSleepPeriod(intSleepPeriodIndex).Length > 0 Then
              ' "DYN" is matched case-sensitively here, while CalculateSleepPeriod upper-cases
              ' the type. So "dyn-X" is parsed as a static period and raises on its time
              ' field.
              If Split(mstrCmdLineSleepPeriod(intSleepPeriodIndex), "-")(0) <> "DYN" Then
                 'Each sleep period will come as one complete string element in our array from the command line.  If we have more than one sleep period these will all come from the same kind of corresponding commad line variable.
                 'General types are DYN and STATIC
                 mblnStaticSleepPeriodSpecified = True
                 ReDim Preserve mdtmStaticSleepPeriodStartDate(intSleepPeriodCount)
                 ReDim Preserve mdtmStaticSleepPeriodEndDate(intSleepPeriodCount)
                 ReDim Preserve mstrStaticSleepPeriod(intSleepPeriodCount)
                 ' The sentinel start makes CalculateSleepPeriod build the first window from
                 ' today's date.
                 mdtmStaticSleepPeriodStartDate(intSleepPeriodCount) = #1/1/1900#
                 mstrStaticSleepPeriod(intSleepPeriodCount) = mstrCmdLineSleepPeriod(intSleepPeriodIndex)
                 'Calculate Sleep Period
                 Me.CalculateSleepPeriod(mstrStaticSleepPeriod(intSleepPeriodCount), mdtmStaticSleepPeriodStartDate(intSleepPeriodCount), mdtmStaticSleepPeriodEndDate(intSleepPeriodCount))
                 intSleepPeriodCount = intSleepPeriodCount + 1
              Else
                 'This specifies that the SP parameter is retrieved from the Environment.xml file.
                 mblnDynamicSleepPeriodSpecified = True
              End If
           End If
        Next
        'Now look at dynamic sleep periods if we specified any
        If mblnDynamicSleepPeriodSpecified = True Then
           objEnvironmentDOM = New XmlDocument
           objEnvironmentDOM.Load(Environ("FENLEVELRunDir") & "\" & mstrEnvironment & "\ConfigFiles\" & "Environment.xml")
           intSleepPeriodCount = 0
           For intSleepPeriodIndex = 0 To UBound(mstrCmdLineSleepPeriod)
              If Split(mstrCmdLineSleepPeriod(intSleepPeriodIndex), "-")(0) = "DYN" Then
                 ' The class is the text after the first "-" and is placed inside single
                 ' quotes in the XPath. Class names therefore cannot contain "-" or an
                 ' apostrophe, and a bare "DYN" raises IndexOutOfRangeException.
                 objSleepPeriods = objEnvironmentDOM.DocumentElement.SelectNodes("SleepPeriods/SleepPeriod[@class='" & Split(mstrCmdLineSleepPeriod(intSleepPeriodIndex), "-")(1) & "']")
                 For Each objSleepPeriod In objSleepPeriods
                    ' Rows are appended in command-line order and then document order.
                    ' CheckSleepPeriods matches rows by this same position.
                    ReDim Preserve mdtmDynamicSleepPeriodStartDate(intSleepPeriodCount)
                    ReDim Preserve mdtmDynamicSleepPeriodEndDate(intSleepPeriodCount)
                    ReDim Preserve mstrDynamicSleepPeriodClass(intSleepPeriodCount)
                    ReDim Preserve mstrDynamicSleepPeriod(intSleepPeriodCount)
                    mstrDynamicSleepPeriod(intSleepPeriodCount) = objSleepPeriod.InnerText
                    mstrDynamicSleepPeriodClass(intSleepPeriodCount) = Split(mstrCmdLineSleepPeriod(intSleepPeriodIndex), "-")(1)
                    mdtmDynamicSleepPeriodStartDate(intSleepPeriodCount) = #1/1/1900#
                    Me.CalculateSleepPeriod(objSleepPeriod.InnerText, mdtmDynamicSleepPeriodStartDate(intSleepPeriodCount), mdtmDynamicSleepPeriodEndDate(intSleepPeriodCount))
                    intSleepPeriodCount = intSleepPeriodCount + 1
                 Next
              End If
           Next
        End If

        ' The event is written only when at least one window was resolved.
        If (Not mstrStaticSleepPeriod Is Nothing) Or (Not mstrDynamicSleepPeriod Is Nothing) Then
           LogSleepPeriods("Starting with Sleep Periods:")
        End If

     End Sub
     Private Sub LogSleepPeriods(ByVal astrMsgStart As String)

        Dim strMsg As String
        Dim intSleepPeriodIndex As Integer

        strMsg = astrMsgStart & vbCrLf
        If mblnStaticSleepPeriodSpecified Then
           If Not mstrStaticSleepPeriod Is Nothing Then
              For intSleepPeriodIndex = 0 To UBound(mstrStaticSleepPeriod)
                 strMsg = strMsg & "Static: " & Format(mdtmStaticSleepPeriodStartDate(intSleepPeriodIndex), "MM/dd/yyyy hh:mm tt") & " to " & Format(mdtmStaticSleepPeriodEndDate(intSleepPeriodIndex), "MM/dd/yyyy hh:mm tt") & " (" & mstrStaticSleepPeriod(intSleepPeriodIndex) & ")" & vbCrLf
              Next
           End If
        End If
        If mblnDynamicSleepPeriodSpecified Then
           If Not mstrDynamicSleepPeriod Is Nothing Then
              For intSleepPeriodIndex = 0 To UBound(mstrDynamicSleepPeriod)
                 strMsg = strMsg & "Dynamic: " & Format(mdtmDynamicSleepPeriodStartDate(intSleepPeriodIndex), "MM/dd/yyyy hh:mm tt") & " to " & Format(mdtmDynamicSleepPeriodEndDate(intSleepPeriodIndex), "MM/dd/yyyy hh:mm tt") & " (" & mstrDynamicSleepPeriod(intSleepPeriodIndex) & ")" & vbCrLf
              Next
           Else
              ' Shown when DYN was requested but no node matched. Periods given only on the
              ' command line print no such line.
              strMsg = strMsg & "Dynamic: None" & vbCrLf
           End If
        End If
        ProgramExecution.LogApplicationEvent(strMsg, EventLogEntryType.Information)

     End Sub
     ''' <summary>
     ''' Meant to be called repeatedly. Inside a window it blocks the calling thread until the
     ''' window ends.
     ''' </summary>
     Public Sub CheckSleepPeriods()

        'cGETSleep.Main in Provider has this code, I'm porting that code here
        Dim intSleepPeriodCount As Integer
        Dim intSleepPeriodIndex As Integer
        Dim objEnvironmentDOM As XmlDocument
        Dim objSleepPeriods As XmlNodeList
        Dim objSleepPeriod As XmlNode
        Dim dtmStartDate As Date
        Dim dtmEndDate As Date
        Dim blnDynamicSleepPeriodUpdated As Boolean

        If (mblnStaticSleepPeriodSpecified = False And mblnDynamicSleepPeriodSpecified = False) Then
           Exit Sub
        End If

        'If we are running with static sleep periods (specified from the command line) then we handle those first.
        'if a static sleep period was calculated to end before the current time then just recalculate it based
        'on this info.

        If mblnStaticSleepPeriodSpecified Then
           ' The static flag is only set together with the ReDim calls, so these arrays are
           ' never Nothing here. Expired windows are rolled forward first, so the sleep test
           ' below does not use stale dates.
           For intSleepPeriodIndex = 0 To UBound(mdtmStaticSleepPeriodEndDate)
              If Now() > mdtmStaticSleepPeriodEndDate(intSleepPeriodIndex) Then
                 Me.CalculateSleepPeriod(mstrStaticSleepPeriod(intSleepPeriodIndex), mdtmStaticSleepPeriodStartDate(intSleepPeriodIndex), mdtmStaticSleepPeriodEndDate(intSleepPeriodIndex))
                 ProgramExecution.LogApplicationEvent("Sleep Period Recalculated: " & Format(mdtmStaticSleepPeriodStartDate(intSleepPeriodIndex), "MM/dd/yyyy hh:mm tt") & " to " & Format(mdtmStaticSleepPeriodEndDate(intSleepPeriodIndex), "MM/dd/yyyy hh:mm tt") & " (" & mstrStaticSleepPeriod(intSleepPeriodIndex) & ")", EventLogEntryType.Information)
              End If
           Next
        End If
        'Now check for dynamic sleep periods.  DYN means that the SP parm info is expected to be in the Environment.xml file under SleepPeriods element,
        'identified by class attribute and the current sleep period coming from the string in the SP element inner text.
        'Here are the steps:
        'We loop through specified sleep periods (with class attr names) on the cmd line
        'If the sleep period is dynamic we key into the Environment.xml file to find the SleepPeriods node that has the class attr name we are looking for
        'We get the sleep period string from this node (inner text containing info described in DM-1199)
        'if the sleep period has changed or does not exist in the mstrDymanicSleepPeriod() array, add or change it to reflect the current data
        'If a rows were removed (Dym sleep period removed) just decrease the size of the arrays holding the dyn sleep period info

        If mblnDynamicSleepPeriodSpecified Then
           blnDynamicSleepPeriodUpdated = False
           objEnvironmentDOM = New XmlDocument
           ' The file is reloaded on every call, so edits to Environment.xml apply without a
           ' restart. The path uses FENLEVELRunDir, the folder the environment name is taken from.
           objEnvironmentDOM.Load(Environ("FENLEVELRunDir") & "\" & mstrEnvironment & "\ConfigFiles\" & "Environment.xml")
           intSleepPeriodCount = 0
           For intSleepPeriodIndex = 0 To UBound(mstrCmdLineSleepPeriod)
              If Split(mstrCmdLineSleepPeriod(intSleepPeriodIndex), "-")(0) = "DYN" Then
                 objSleepPeriods = objEnvironmentDOM.DocumentElement.SelectNodes("SleepPeriods/SleepPeriod[@class='" & Split(mstrCmdLineSleepPeriod(intSleepPeriodIndex), "-")(1) & "']")
                 For Each objSleepPeriod In objSleepPeriods
                    If (mdtmDynamicSleepPeriodStartDate Is Nothing) OrElse _
                       (intSleepPeriodCount > UBound(mdtmDynamicSleepPeriodStartDate)) Then
                       'If so that means this is a fresh table row, resize sleep period arrrays and add the fresh data for starters
                       ReDim Preserve mdtmDynamicSleepPeriodStartDate(intSleepPeriodCount)
                       ReDim Preserve mdtmDynamicSleepPeriodEndDate(intSleepPeriodCount)
                       ReDim Preserve mstrDynamicSleepPeriodClass(intSleepPeriodCount)
                       ReDim Preserve mstrDynamicSleepPeriod(intSleepPeriodCount)
                       mstrDynamicSleepPeriod(intSleepPeriodCount) = objSleepPeriod.InnerText
                       mstrDynamicSleepPeriodClass(intSleepPeriodCount) = Split(mstrCmdLineSleepPeriod(intSleepPeriodIndex), "-")(1)
                       mdtmDynamicSleepPeriodStartDate(intSleepPeriodCount) = #1/1/1900#
                       blnDynamicSleepPeriodUpdated = True
                    End If
                    'Else just verify if sleep period changed.  If not then we ned to verify if this is still the same sleep period
                    'If not update this row with the new sleep period info
                    dtmStartDate = #1/1/1900#
                    ' A fresh calculation from the sentinel is compared with the stored row.
                    ' For unchanged text both normally give the same next window, so mainly
                    ' edits to the XML mark an update.
                    CalculateSleepPeriod(objSleepPeriod.InnerText, dtmStartDate, dtmEndDate)
                    'User presumably changed sleep period.  Log a message if detected.
                    If objSleepPeriod.InnerText <> mstrDynamicSleepPeriod(intSleepPeriodCount) Or _
                    dtmStartDate <> mdtmDynamicSleepPeriodStartDate(intSleepPeriodCount) Or _
                   dtmEndDate <> mdtmDynamicSleepPeriodEndDate(intSleepPeriodCount) Then
                       mstrDynamicSleepPeriod(intSleepPeriodCount) = objSleepPeriod.InnerText
                       mdtmDynamicSleepPeriodStartDate(intSleepPeriodCount) = dtmStartDate
                       mdtmDynamicSleepPeriodEndDate(intSleepPeriodCount) = dtmEndDate
                       blnDynamicSleepPeriodUpdated = True
                    End If
                    intSleepPeriodCount = intSleepPeriodCount + 1

                 Next
              End If
           Next
           'One last thing we need to consider is if the number of dyn sleep periods
           'is changed (SP deleted from Environment.xml).  We should resize the sleep period arrays if that happens
           If Not mstrDynamicSleepPeriod Is Nothing Then
              'Subtract 1 from intSleepPeriodCount since it had one ++ done to it after the last related row was populated
              If intSleepPeriodCount - 1 < UBound(mstrDynamicSleepPeriod) Then
                 ReDim Preserve mdtmDynamicSleepPeriodStartDate(intSleepPeriodCount - 1)
                 ReDim Preserve mdtmDynamicSleepPeriodEndDate(intSleepPeriodCount - 1)
                 ReDim Preserve mstrDynamicSleepPeriodClass(intSleepPeriodCount - 1)
                 ReDim Preserve mstrDynamicSleepPeriod(intSleepPeriodCount - 1)
                 blnDynamicSleepPeriodUpdated = True
              End If
           End If

           If (blnDynamicSleepPeriodUpdated = True) Then
              'For now we just call a proc to log the sleep periods to the event log, can add code fir this proc later to do what else we need.
              LogSleepPeriods("Dynamic Sleep Period Updated:")
           End If
        End If

        'Now check if we are in a current sleep period.  Static sleep period logic is easy, we most likely will be playing catch up all the time
        'having only one program to start running with an appropriate sleep period

        'Adding this to Provider since we just recently added async scraper and this is the way to sleep all async calls on the thread pool
        If mblnStaticSleepPeriodSpecified Then
           For intSleepPeriodIndex = 0 To UBound(mdtmStaticSleepPeriodEndDate)
              ' Both ends are inclusive. Static periods are checked in order, so overlapping
              ' windows are slept one after another.
              If Now() >= mdtmStaticSleepPeriodStartDate(intSleepPeriodIndex) And _
              Now() <= mdtmStaticSleepPeriodEndDate(intSleepPeriodIndex) Then
                 ProgramExecution.LogApplicationEvent("Entering Static Sleep Period: " & Format(mdtmStaticSleepPeriodStartDate(intSleepPeriodIndex), "MM/dd/yyyy hh:mm tt") & " to " & Format(mdtmStaticSleepPeriodEndDate(intSleepPeriodIndex), "MM/dd/yyyy hh:mm tt") & " (" & mstrStaticSleepPeriod(intSleepPeriodIndex) & ")", EventLogEntryType.Information)
                 ' The thread stays blocked in five-minute steps until strictly after the end,
                 ' so sleep can run up to five minutes past the end. No dynamic changes are
                 ' read while blocked. Afterwards the window is rolled to its next occurrence.
                 Do
                    Threading.Thread.Sleep(300000) '5 minute nap
                 Loop Until Now() > mdtmStaticSleepPeriodEndDate(intSleepPeriodIndex)
                 Me.CalculateSleepPeriod(mstrStaticSleepPeriod(intSleepPeriodIndex), mdtmStaticSleepPeriodStartDate(intSleepPeriodIndex), mdtmStaticSleepPeriodEndDate(intSleepPeriodIndex))
                 ProgramExecution.LogApplicationEvent("Ending Static Sleep Period.  New period set: " & Format(mdtmStaticSleepPeriodStartDate(intSleepPeriodIndex), "MM/dd/yyyy hh:mm tt") & " to " & Format(mdtmStaticSleepPeriodEndDate(intSleepPeriodIndex), "MM/dd/yyyy hh:mm tt") & " (" & mstrStaticSleepPeriod(intSleepPeriodIndex) & ")", EventLogEntryType.Information)
              End If
           Next
        End If
        ' Avoids UBound on Nothing when DYN was requested but no SleepPeriod node has ever
        ' matched.
        If Not mstrDynamicSleepPeriod Is Nothing Then
           If mblnDynamicSleepPeriodSpecified = True Then
              For intSleepPeriodIndex = 0 To UBound(mdtmDynamicSleepPeriodEndDate)
                 If Now() >= mdtmDynamicSleepPeriodStartDate(intSleepPeriodIndex) And _
                 Now() <= mdtmDynamicSleepPeriodEndDate(intSleepPeriodIndex) Then
                    ProgramExecution.LogApplicationEvent("Entering Dynamic Sleep Period: " & Format(mdtmDynamicSleepPeriodStartDate(intSleepPeriodIndex), "MM/dd/yyyy hh:mm tt") & " to " & Format(mdtmDynamicSleepPeriodEndDate(intSleepPeriodIndex), "MM/dd/yyyy hh:mm tt") & " (" & mstrDynamicSleepPeriod(intSleepPeriodIndex) & ")", EventLogEntryType.Information)
                    Do
                       Threading.Thread.Sleep(300000) '5 minute nap
                    Loop Until Now() > mdtmDynamicSleepPeriodEndDate(intSleepPeriodIndex)
                    Me.CalculateSleepPeriod(mstrDynamicSleepPeriod(intSleepPeriodIndex), mdtmDynamicSleepPeriodStartDate(intSleepPeriodIndex), mdtmDynamicSleepPeriodEndDate(intSleepPeriodIndex))
                    ProgramExecution.LogApplicationEvent("Ending Dynamic Sleep Period.  New period set: " & Format(mdtmDynamicSleepPeriodStartDate(intSleepPeriodIndex), "MM/dd/yyyy hh:mm tt") & " to " & Format(mdtmDynamicSleepPeriodEndDate(intSleepPeriodIndex), "MM/dd/yyyy hh:mm tt") & " (" & mstrDynamicSleepPeriod(intSleepPeriodIndex) & ")", EventLogEntryType.Information)
                 End If
              Next
           End If
        End If

     End Sub


     Private Sub CalculateSleepPeriod(ByVal astrSleepPeriod As String, ByRef adtSleepPeriodStartDate As Date, _
     ByRef adtSleepPeriodEndDate As Date)

        'Split up the sleep period string and parse it for start and end time
        'Set end date to end time
        'If end date has passed then set start date and end date to next occurance.  for DAILY this will be tomorrown
        'For a given day of week set up date to next week.  For weekdays simply advance the start and end date to the next day.
        'Note: We will detect if a sleep period is already calculated to be in the future, this will happen if we reload the app during
        'a sleep period and the start has not been recalucated yet.

        Dim strScheduleParts() As String
        Dim intCurrentDayOfWeek As Integer
        Dim intDayOfWeek As Integer
        Dim intAddDays As Integer

        ' The string must have at least three "-" separated parts. Fewer raises
        ' IndexOutOfRangeException before these checks. The type itself is matched
        ' case-insensitively.
        strScheduleParts = Split(astrSleepPeriod, "-")
        If strScheduleParts(1).Length <> 4 Then
           Err.Raise(-1, "CalculateSleepPeriod", "Invalid Start Time : " & strScheduleParts(1))
        End If
        If IsNumeric(strScheduleParts(1)) = False Then
           Err.Raise(-1, "CalculateSleepPeriod", "Invalid Start Time : " & strScheduleParts(1))
        End If
        If strScheduleParts(2).Length <> 4 Then
           Err.Raise(-1, "CalculateSleepPeriod", "Invalid End Hours/Minutes : " & strScheduleParts(2))
        End If
        If IsNumeric(strScheduleParts(2)) = False Then
           Err.Raise(-1, "CalculateSleepPeriod", "Invalid End Hours/Minutes : " & strScheduleParts(2))
        End If
        Select Case UCase(strScheduleParts(0))
           Case "EVERY"
              'Run every day
              If adtSleepPeriodStartDate = #1/1/1900# Then
                 adtSleepPeriodStartDate = Now()
                 ' Assigning this month-first text to a Date parses it with the current
                 ' culture, so the code relies on a culture that reads "M/D/YYYY HH:MM" in
                 ' that order.
                 adtSleepPeriodStartDate = Month(adtSleepPeriodStartDate) & "/" & Day(adtSleepPeriodStartDate) & "/" & Year(adtSleepPeriodStartDate) & " " & Mid(strScheduleParts(1), 1, 2) & ":" & Mid(strScheduleParts(1), 3, 2)
                 ' The third field is a duration added to the start, not a clock end time:
                 ' "EVERY-2200-0600" sleeps from 22:00 to 04:00 the next day.
                 adtSleepPeriodEndDate = DateAdd(DateInterval.Hour, CInt(Mid(strScheduleParts(2), 1, 2)), adtSleepPeriodStartDate)
                 adtSleepPeriodEndDate = DateAdd(DateInterval.Minute, CInt(Mid(strScheduleParts(2), 3, 2)), adtSleepPeriodEndDate)
                 ' A window that began yesterday and is still open, as after midnight in a night
                 ' window, is the current one.
                 If Now() < DateAdd(DateInterval.Day, -1, adtSleepPeriodEndDate) Then
                    adtSleepPeriodStartDate = DateAdd(DateInterval.Day, -1, adtSleepPeriodStartDate)
                    adtSleepPeriodEndDate = DateAdd(DateInterval.Day, -1, adtSleepPeriodEndDate)
                 End If
              Else
                 'Otherwise, a startup period was established so just advance it a day
                 adtSleepPeriodStartDate = DateAdd(DateInterval.Day, 1, adtSleepPeriodStartDate)
                 adtSleepPeriodStartDate = Month(adtSleepPeriodStartDate) & "/" & Day(adtSleepPeriodStartDate) & "/" & Year(adtSleepPeriodStartDate) & " " & Mid(strScheduleParts(1), 1, 2) & ":" & Mid(strScheduleParts(1), 3, 2)
                 adtSleepPeriodEndDate = DateAdd(DateInterval.Hour, CInt(Mid(strScheduleParts(2), 1, 2)), adtSleepPeriodStartDate)
                 adtSleepPeriodEndDate = DateAdd(DateInterval.Minute, CInt(Mid(strScheduleParts(2), 3, 2)), adtSleepPeriodEndDate)
              End If
              ' The extra day is added once. It covers a start after today's window has
              ' closed: "EVERY-0100-0200" computed at 09:00 becomes tomorrow 01:00 to 02:00.
              If Now() > adtSleepPeriodEndDate Then
                 'Check for something wrong happening or a sleep period saved from a previous run that reached it's end time.
                 'Move start and end date up a day.
                 'If we start up with a sleep period already calculated to be in the future then don't mess with it, leave
                 'start and end dates, already calculated for a previous period.
                 adtSleepPeriodStartDate = DateAdd(DateInterval.Day, 1, adtSleepPeriodStartDate)
                 adtSleepPeriodEndDate = DateAdd(DateInterval.Day, 1, adtSleepPeriodEndDate)
              End If

           Case "SUN", "MON", "TUE", "WED", "THU", "FRI", "SAT"
              'Run on a given day of the week
              'Get the day of this week and given the current day of this week calculate days to add to the current date
              If adtSleepPeriodStartDate = #1/1/1900# Then
                 ' DatePart counts Sunday as the first day by default, so Sunday=1 to
                 ' Saturday=7, the same numbering GetDayOfWeek returns.
                 intCurrentDayOfWeek = DatePart(DateInterval.Weekday, Now())
                 intDayOfWeek = GetDayOfWeek(strScheduleParts(0))
                 ' On the matching weekday the window starts today. If today's window is
                 ' already over, the check after this block moves it a week out.
                 If intCurrentDayOfWeek = intDayOfWeek Then
                    intAddDays = 0
                 ElseIf intDayOfWeek > intCurrentDayOfWeek Then
                    'If say current day is a Thursday and given day of the week is a Saturday : 7 - 5 = 2
                    intAddDays = intDayOfWeek - intCurrentDayOfWeek
                 Else
                    'If say current day is Wed and given day if Monday : 7 - (4 - 1) = 7 - 3 = 4
                    'If say current day is Sat and given day if Sunday : 7 - (7 - 1) = 7 - 6 = 1
                    intAddDays = 7 + (intDayOfWeek - intCurrentDayOfWeek)
                 End If
                 adtSleepPeriodStartDate = DateAdd(DateInterval.Day, intAddDays, Now())
                 adtSleepPeriodStartDate = Month(adtSleepPeriodStartDate) & "/" & Day(adtSleepPeriodStartDate) & "/" & Year(adtSleepPeriodStartDate) & " " & Mid(strScheduleParts(1), 1, 2) & ":" & Mid(strScheduleParts(1), 3, 2)
                 adtSleepPeriodEndDate = DateAdd(DateInterval.Hour, CInt(Mid(strScheduleParts(2), 1, 2)), adtSleepPeriodStartDate)
                 adtSleepPeriodEndDate = DateAdd(DateInterval.Minute, CInt(Mid(strScheduleParts(2), 3, 2)), adtSleepPeriodEndDate)
                 ' A window that began a week before and is still open, as the morning after a
                 ' night window, is the current one.
                 If Now() < DateAdd(DateInterval.Day, -7, adtSleepPeriodEndDate) Then
                    adtSleepPeriodStartDate = DateAdd(DateInterval.Day, -7, adtSleepPeriodStartDate)
                    adtSleepPeriodEndDate = DateAdd(DateInterval.Day, -7, adtSleepPeriodEndDate)
                 End If
              Else
                 adtSleepPeriodStartDate = DateAdd(DateInterval.Day, 7, adtSleepPeriodStartDate)
                 adtSleepPeriodStartDate = Month(adtSleepPeriodStartDate) & "/" & Day(adtSleepPeriodStartDate) & "/" & Year(adtSleepPeriodStartDate) & " " & Mid(strScheduleParts(1), 1, 2) & ":" & Mid(strScheduleParts(1), 3, 2)
                 adtSleepPeriodEndDate = DateAdd(DateInterval.Hour, CInt(Mid(strScheduleParts(2), 1, 2)), adtSleepPeriodStartDate)
                 adtSleepPeriodEndDate = DateAdd(DateInterval.Minute, CInt(Mid(strScheduleParts(2), 3, 2)), adtSleepPeriodEndDate)
              End If
              If Now() > adtSleepPeriodEndDate Then
                 'Check for something wrong happening or a sleep period saved from a previous run that reached it's end time.
                 'Move start and end date up a week.
                 'If we start up with a sleep period already calculated to be in the future then don't mess with it
                 adtSleepPeriodStartDate = DateAdd(DateInterval.Day, 7, adtSleepPeriodStartDate)
                 adtSleepPeriodEndDate = DateAdd(DateInterval.Day, 7, adtSleepPeriodEndDate)
              End If
           Case Else
              'This should never happen.  thrown an error here instead of trying to recover from some error condition.
              Err.Raise(-1, "cSleepPeriodControler.New", "Invalid Sleep Period Type")
        End Select

     End Sub
     ''' <summary>
     ''' Only reached with the seven codes already matched in CalculateSleepPeriod.
     ''' </summary>
     Private Function GetDayOfWeek(ByVal astrDayOfWeek As String) As Integer

        Select Case UCase(astrDayOfWeek)
           Case "SUN"
              Return (1)
           Case "MON"
              Return (2)
           Case "TUE"
              Return (3)
           Case "WED"
              Return (4)
           Case "THU"
              Return (5)
           Case "FRI"
              Return (6)
           Case "SAT"
              Return (7)
           Case Else
              Err.Raise(-1, "GetDayOfWeek", "Unknown Day of Week abreviation")
        End Select

     End Function
  End Class


End Class
