Imports System
Imports System.Data.DataTable
Imports System.Data.SqlClient
Imports system.Collections.Generic
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization

Public Class StatePersistence
    Public Shared Function PersistState(ByVal astrStateInformation As String, _
                                        Optional ByVal astrStateComment As String = "", _
                                        Optional ByVal adtmPurgeAfterDateTime As DateTime = #1/1/1900#, _
                                        Optional ByVal adtmAlertAfterDateTime As DateTime = #1/1/1900#) As String
        'Description: Stores state information in the database so that it may be retrieved for 
        ' later processing.  
        '   astrStateInformation is the State Information to be persisted. It may be of any length.
        '   astrStateComment is an optional comment to help identify the information.
        'Return Value: A system generated unique identifier tht will be used as the key when the
        '              state information is retrieved.
        Dim lstrDBName As String, lstrServer As String, lstrUserName As String = "", lstrPassword As String = ""
        ' The identifier is generated here rather than by the database, so it can be returned
        ' without reading the row back. It is the only handle to a record stored by this overload,
        ' because no QueryString is written.
        Dim lstrStateInstanceID As String = System.Guid.NewGuid().ToString()
        Dim lstrStateComment As String, lstrPurgeDateTime As String, lstrAlertDateTime As String
        Dim lRuntimeConfig As New XmlDocument()
        ' Parameters are name/value pairs in one flat array: even index is the name, odd index the
        ' value. An upper bound of 3 gives four elements, i.e. two pairs.
        Dim larrParams(3) As String
        ' No comment is bound as Nothing, which the database stores as NULL.
        If astrStateComment = "" Then
            lstrStateComment = Nothing
        Else
            lstrStateComment = astrStateComment
        End If
        ' #1/1/1900# is the "no date" sentinel and becomes SQL NULL, so a caller cannot store that
        ' exact date.
        If adtmPurgeAfterDateTime = #1/1/1900# Then
            lstrPurgeDateTime = "Null"
        Else
            ' The date is written into the SQL text as a quoted literal, not passed as a
            ' parameter. Seconds are dropped; 5 March at 09:05 becomes '03/05/yyyy 09:05', month
            ' first.
            lstrPurgeDateTime = "'" & Format$(adtmPurgeAfterDateTime, "MM/dd/yyyy HH:mm") & "'"
        End If
        If adtmAlertAfterDateTime = #1/1/1900# Then
            lstrAlertDateTime = "Null"
        Else
            lstrAlertDateTime = "'" & Format$(adtmAlertAfterDateTime, "MM/dd/yyyy HH:mm") & "'"
        End If
        'Retrieve configuration information
        lRuntimeConfig.Load(Environ$("MSCRUNDIR") & "\" & GetRuntimeEnvironment() & "\ConfigFiles\Fenlevel.Integration.MessageWarehouse.Library.Config.xml")
        lstrDBName = lRuntimeConfig.DocumentElement.SelectSingleNode("Database").InnerText
        lstrServer = lRuntimeConfig.DocumentElement.SelectSingleNode("Server").InnerText
        GetSvcAccount(lRuntimeConfig.DocumentElement.SelectSingleNode("DBSvcAccount").InnerText, lstrUserName, lstrPassword)
        Dim lstrSql As String = "INSERT INTO StateInformation(StateInformationID, " & _
                 "StateInformation, Comment, Environment, PurgeAfterDateTime, " & _
                 "AlertAfterDateTime)  " & _
                 " VALUES('" & lstrStateInstanceID & "',@StateInformation, @Comment," & _
                 "'" & GetRuntimeEnvironment() & "'," & lstrPurgeDateTime & "," & _
                 lstrAlertDateTime & ")"
        larrParams(0) = "@StateInformation"
        larrParams(1) = astrStateInformation
        larrParams(2) = "@Comment"
        larrParams(3) = lstrStateComment
        InternalResource.Database.ExecuteScalar(lstrSql, lstrDBName, lstrServer, lstrUserName, lstrPassword, larrParams)
        Return lstrStateInstanceID
    End Function
    ''' <summary>
    ''' Unlike the first overload, only the state information is bound as a parameter here. The
    ''' comment and query string are embedded in the SQL text, so their single quotes are doubled.
    ''' </summary>
    Public Shared Function PersistState(ByVal astrQueryString As String, _
                                        ByVal astrStateInformation As String, _
                                        ByVal astrStateComment As String, _
                                        Optional ByVal adtmPurgeAfterDateTime As DateTime = #1/1/1900#, _
                                        Optional ByVal adtmAlertAfterDateTime As DateTime = #1/1/1900#) As String
        'Description: Store state information in the database so that it may be retrieved later for processing
        '   astrQueryString is SQL-like query string to retrieve the state information
        '   astrStateComment is used solely to give a user additional information
        'Return Value: A unique identifier that can be used to retrieve the state.  This identifier is 
        '   what the caller will use to retrieve the state later
        Dim lstrDBName As String, lstrServer As String, lstrUserName As String = "", lstrPassword As String = ""
        Dim lstrStateInstanceID As String = System.Guid.NewGuid().ToString()
        Dim lstrStateComment As String, lstrPurgeDateTime As String, lstrAlertDateTime As String
        Dim lRuntimeConfig As New XmlDocument()
        ' One name/value pair: the state information only.
        Dim larrParams(1) As String
        If astrStateComment Is Nothing OrElse astrStateComment = "" Then
            lstrStateComment = "Null"
        Else
            ' An unquoted Null becomes SQL NULL; any other comment is quoted with embedded quotes
            ' doubled.
            lstrStateComment = "'" & Replace(astrStateComment, "'", "''") & "'"
        End If
        If adtmPurgeAfterDateTime = #1/1/1900# Then
            lstrPurgeDateTime = "Null"
        Else
            lstrPurgeDateTime = "'" & Format$(adtmPurgeAfterDateTime, "MM/dd/yyyy HH:mm") & "'"
        End If
        If adtmAlertAfterDateTime = #1/1/1900# Then
            lstrAlertDateTime = "Null"
        Else
            lstrAlertDateTime = "'" & Format$(adtmAlertAfterDateTime, "MM/dd/yyyy HH:mm") & "'"
        End If
        'Retrieve configuration information
        lRuntimeConfig.Load(Environ$("MSCRUNDIR") & "\" & GetRuntimeEnvironment() & "\ConfigFiles\Fenlevel.Integration.MessageWarehouse.Library.Config.xml")
        lstrDBName = lRuntimeConfig.DocumentElement.SelectSingleNode("Database").InnerText
        lstrServer = lRuntimeConfig.DocumentElement.SelectSingleNode("Server").InnerText
        GetSvcAccount(lRuntimeConfig.DocumentElement.SelectSingleNode("DBSvcAccount").InnerText, lstrUserName, lstrPassword)
        ' QueryString is stored so the query-string RetrieveState can find this record later by
        ' exact match.
        Dim lstrSql As String = "INSERT INTO StateInformation(StateInformationID, " & _
                 "StateInformation, Comment, Environment, PurgeAfterDateTime, " & _
                 "AlertAfterDateTime, QueryString)  " & _
                 " VALUES('" & lstrStateInstanceID & "',@StateInformation," & lstrStateComment & "," & _
                 "'" & GetRuntimeEnvironment() & "'," & lstrPurgeDateTime & "," & _
                 lstrAlertDateTime & ",'" & Replace(astrQueryString, "'", "''") & "')"
        larrParams(0) = "@StateInformation"
        larrParams(1) = astrStateInformation
        InternalResource.Database.ExecuteScalar(lstrSql, lstrDBName, lstrServer, lstrUserName, lstrPassword, larrParams)
        Return lstrStateInstanceID
    End Function
    Public Shared Function RetrieveState(ByVal astrStateInstanceID As String, _
                                         Optional ByRef astrStateComment As String = "", _
                                         Optional ByRef adtmPurgeAfterDateTime As DateTime = Nothing, _
                                         Optional ByRef adtmPersistedDateTime As DateTime = Nothing) As String
        'Description:     Retrieves the state information from the database
        '   astrStateInstanceID is the unique identifier that is used to persist the information
        '   astrStateComment will be populated with the comment if the caller needs it.
        'Return Value: State information that was persisted
        Dim lstrDBName As String, lstrServer As String, lstrUserName As String = "", lstrPassword As String = ""
        Dim lstrRequestID As String = System.Guid.NewGuid().ToString()
        Dim larrParams(-1) As String
        Dim lRuntime As New XmlDocument()

        lRuntime.Load(Environ$("MSCRUNDIR") & "\" & GetRuntimeEnvironment() & "\ConfigFiles\Fenlevel.Integration.MessageWarehouse.Library.Config.xml")
        'Retrieve configuration information
        lstrDBName = lRuntime.DocumentElement.SelectSingleNode("Database").InnerText
        lstrServer = lRuntime.DocumentElement.SelectSingleNode("Server").InnerText
        Security.GetSvcAccount(lRuntime.DocumentElement.SelectSingleNode("DBSvcAccount").InnerText, lstrUserName, lstrPassword)
        Dim lobjXmlResults As XmlDocument
        'Retrieve state from database based upon the identifier passed in
        lobjXmlResults = InternalResource.Database.ExecuteQuery("SELECT StateInformationID as '@id', " & _
                "PersistedDateTime as '@persistedDateTime', StateInformation, Comment, PurgeAfterDateTime " & _
                " FROM StateInformation WHERE StateInformationID = '" & Replace(astrStateInstanceID, "'", "''") & "' " & _
        " FOR XML " & _
        " PATH('StateInformation'), " & _
        " root('Results')", _
        lstrDBName, lstrServer, lstrUserName, lstrPassword, True, Nothing)

        ' A Nothing result is treated as no matching row. This overload raises an error, while the
        ' query-string overload returns Nothing.
        If lobjXmlResults Is Nothing Then
            Err.Raise(-1, "StatePersistence.RetrieveState", "No matching StateInformation record")
        End If
        ' FOR XML PATH omits elements for NULL columns. When Comment or PurgeAfterDateTime is
        ' NULL, the ByRef argument keeps whatever value the caller passed in.
        If Not lobjXmlResults.DocumentElement.SelectSingleNode("StateInformation/Comment") Is Nothing Then
            astrStateComment = lobjXmlResults.DocumentElement.SelectSingleNode("StateInformation/Comment").InnerText
        End If
        If Not lobjXmlResults.DocumentElement.SelectSingleNode("StateInformation/PurgeAfterDateTime") Is Nothing Then
            adtmPurgeAfterDateTime = CDate(lobjXmlResults.DocumentElement.SelectSingleNode("StateInformation/PurgeAfterDateTime").InnerText)
        End If
        adtmPersistedDateTime = CDate(lobjXmlResults.DocumentElement.SelectSingleNode("StateInformation/@persistedDateTime").InnerText)
        'Return state information
        Return lobjXmlResults.DocumentElement.SelectSingleNode("StateInformation/StateInformation").InnerText
    End Function
    Public Shared Function RetrieveState(ByVal astrQueryString As String, _
                                         ByRef astrStateInstanceID As String, _
                                         ByRef astrStateComment As String, _
                                         Optional ByRef adtmPurgeAfterDateTime As DateTime = Nothing, _
                                         Optional ByRef adtmPersistedDateTime As DateTime = Nothing) As String
        'Description: Returns the earliest persisted state information that matches the query string
        '   astrStateInstanceID will be populated with the unique identifier of the record that matched the query
        '   astrStateComment will be populated with the comment if the caller needs it.  Value in comment is updated.
        'Return Value: State information that was persisted
        Dim lstrDBName As String, lstrServer As String, lstrUserName As String = "", lstrPassword As String = ""
        Dim lstrRequestID As String = System.Guid.NewGuid().ToString()
        Dim larrParams(-1) As String
        Dim lRuntime As New XmlDocument()

        lRuntime.Load(Environ$("MSCRUNDIR") & "\" & GetRuntimeEnvironment() & "\ConfigFiles\Fenlevel.Integration.MessageWarehouse.Library.Config.xml")
        'Retrieve configuration information
        lstrDBName = lRuntime.DocumentElement.SelectSingleNode("Database").InnerText
        lstrServer = lRuntime.DocumentElement.SelectSingleNode("Server").InnerText
        Security.GetSvcAccount(lRuntime.DocumentElement.SelectSingleNode("DBSvcAccount").InnerText, lstrUserName, lstrPassword)
        Dim lobjXmlResults As XmlDocument
        'Retrieve state from database based upon query string passed in
        lobjXmlResults = InternalResource.Database.ExecuteQuery("SELECT TOP 1 StateInformationID as '@id', " & _
                "PersistedDateTime as '@persistedDateTime', StateInformation, Comment, PurgeAfterDateTime " & _
                " FROM StateInformation WHERE QueryString = '" & Replace(astrQueryString, "'", "''") & "' " & _
                " ORDER BY PersistedDateTime ASC " & _
        " FOR XML " & _
        " PATH('StateInformation'), " & _
        " root('Results')", _
        lstrDBName, lstrServer, lstrUserName, lstrPassword, True, Nothing)

        If lobjXmlResults Is Nothing Then
            ' On no match the ByRef arguments are left unchanged.
            Return Nothing
        End If
        If Not lobjXmlResults.DocumentElement.SelectSingleNode("StateInformation/Comment") Is Nothing Then
            astrStateComment = lobjXmlResults.DocumentElement.SelectSingleNode("StateInformation/Comment").InnerText
        End If
        If Not lobjXmlResults.DocumentElement.SelectSingleNode("StateInformation/PurgeAfterDateTime") Is Nothing Then
            adtmPurgeAfterDateTime = CDate(lobjXmlResults.DocumentElement.SelectSingleNode("StateInformation/PurgeAfterDateTime").InnerText)
        End If
        adtmPersistedDateTime = CDate(lobjXmlResults.DocumentElement.SelectSingleNode("StateInformation/@persistedDateTime").InnerText)
        ' The matched identifier is handed back so the caller can pass it to ClearState.
        astrStateInstanceID = lobjXmlResults.DocumentElement.SelectSingleNode("StateInformation/@id").InnerText
        'Return state information
        Return lobjXmlResults.DocumentElement.SelectSingleNode("StateInformation/StateInformation").InnerText
    End Function
    Public Shared Sub ClearState(ByVal astrStateInstanceID As String)
        'Description: Removes the state from the database
        '   astrStateInstanceID is the unique identifier that is used to persist the information
        'Return Value: Nothing
        Dim lstrDBName As String, lstrServer As String, lstrUserName As String = "", lstrPassword As String = ""
        Dim lstrRequestID As String = System.Guid.NewGuid().ToString()
        Dim larrParams(-1) As String
        Dim lRuntime As New XmlDocument()

        lRuntime.Load(Environ$("MSCRUNDIR") & "\" & GetRuntimeEnvironment() & "\ConfigFiles\Fenlevel.Integration.MessageWarehouse.Library.Config.xml")
        'Retrieve configuration information
        lstrDBName = lRuntime.DocumentElement.SelectSingleNode("Database").InnerText
        lstrServer = lRuntime.DocumentElement.SelectSingleNode("Server").InnerText
        Security.GetSvcAccount(lRuntime.DocumentElement.SelectSingleNode("DBSvcAccount").InnerText, lstrUserName, lstrPassword)
        ' An identifier that matches no row deletes nothing, and this routine raises no error for
        ' it.
        InternalResource.Database.ExecuteScalar("DELETE FROM StateInformation WHERE StateInformationID = '" & Replace(astrStateInstanceID, "'", "''") & "' ", _
                               lstrDBName, _
                               lstrServer, _
                               lstrUserName, _
                               lstrPassword, _
                               Nothing)
    End Sub
End Class
