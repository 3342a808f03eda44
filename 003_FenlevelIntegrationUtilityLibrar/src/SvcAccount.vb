' Loads, saves and deletes rows of the SvcAccount table, with each instance holding one row. Every
' database call first decrypts a connection document from svca.dat using a DPAPI-protected key.
' The same key encrypts and decrypts account passwords whose Encrypted flag is set. Accounts a
' caller creates start as new and are inserted on Save, while accounts returned by Get come from
' the private constructor and are updated on Save. Delete marks the instance deleted, after which
' Save and Delete both throw. Reads, saves and deletes all retry after five-second pauses, and
' only reads fall back to the replica database.
Imports System.IO
Imports System.Xml
Imports Fenlevel.Integration.Cryptography.Library.v4
Imports Fenlevel.Integration.Utility.Library.v4.InternalResource
Imports Microsoft.Practices.EnterpriseLibrary.Logging
Imports System.Net.Mail
Imports System.ComponentModel.DataAnnotations
Imports System.Security.Cryptography

Public Class SvcAccount

  Private mstrSvcAccountIDField As String = ""
  Private mstrNameField As String = ""
  Private mstrPasswordField As String = ""
  Private mblnIsEncryptedField As Boolean = False
  Private mstrDescriptionField As String = ""
  Private mblnIsDisabledField As Boolean = False
  ''' <summary>
  ''' These audit values are filled only when a row is loaded through GetPrivate. Save writes new
  ''' timestamps to the database but does not update these fields, so a fresh Get is needed to see
  ''' the stored values.
  ''' </summary>
  Private mdtmPasswordChangedDateTimeField As Date? = Nothing
  Private mdtmCreatedDateTimeField As Date? = Nothing
  Private mstrCreatedByField As String = ""
  Private mdtmModifiedDateTimeField As Date?
  Private mstrModifiedByField As String = ""

  ''' <summary>
  ''' True only for instances built with the public constructor. Save uses it to choose between
  ''' INSERT and UPDATE, and to decide whether an existing ID is an error. It is cleared after a
  ''' successful save.
  ''' </summary>
  Private mblnIsNewField As Boolean = False
  ''' <summary>
  ''' Set only by DeletePrivate. Once set, SavePrivate and DeletePrivate both throw, so a deleted
  ''' instance cannot be written back.
  ''' </summary>
  Private mblnIsDeletedField As Boolean = False

  Private Sub New()
    ' Nothing to do
  End Sub

  ''' <summary>
  ''' Constructor for accounts that do not exist yet, so IsNew is True and the first Save runs an
  ''' INSERT. The audit fields stay Nothing and IsDisabled stays False until the row is loaded
  ''' again.
  ''' </summary>
  Public Sub New(ByVal astrSvcAccountID As String, ByVal astrName As String, ByVal astrPassword As String, ByVal astrDescription As String, ByVal ablnIsEncrypted As Boolean)

    mstrSvcAccountIDField = astrSvcAccountID
    mstrNameField = astrName
    mstrPasswordField = astrPassword
    mstrDescriptionField = astrDescription
    mblnIsEncryptedField = ablnIsEncrypted
    mblnIsNewField = True

  End Sub

  ''' <summary>
  ''' Used only by GetPrivate to rebuild a stored row, so IsNew is False and Save runs an UPDATE.
  ''' The password passed in has already been decrypted when the row was marked Encrypted.
  ''' </summary>
  Private Sub New(ByVal astrSvcAccountID As String, ByVal astrName As String, ByVal astrPassword As String, ByVal astrDescription As String, ByVal ablnIsEncrypted As Boolean, ByVal ablnIsDisabled As Boolean, _
                          ByVal adtmPasswordChangedDateTime As Date?, ByVal adtmCreatedDateTime As Date?, ByVal astrCreatedBy As String, ByVal adtmModifiedDateTime As Date?, ByVal astrModifiedBy As String)

    mstrSvcAccountIDField = astrSvcAccountID
    mstrNameField = astrName
    mstrPasswordField = astrPassword
    mstrDescriptionField = astrDescription
    mblnIsEncryptedField = ablnIsEncrypted
    mblnIsDisabledField = ablnIsDisabled
    mdtmPasswordChangedDateTimeField = adtmPasswordChangedDateTime
    mdtmCreatedDateTimeField = adtmCreatedDateTime
    mstrCreatedByField = astrCreatedBy
    mdtmModifiedDateTimeField = adtmModifiedDateTime
    mstrModifiedByField = astrModifiedBy

    mblnIsNewField = False

  End Sub

  ''' <summary>
  ''' These attributes take effect only for callers that run DataAnnotations validation. SavePrivate
  ''' repeats its own length checks for ID, Name and Password either way.
  ''' </summary>
  <Required(ErrorMessage:="SvcAccountID Required.")>
  Public ReadOnly Property SvcAccountID As String
    Get
      Return mstrSvcAccountIDField
    End Get
  End Property

  <Required(ErrorMessage:="Name Required.")>
  Public Property Name As String
    Get
      Return mstrNameField
    End Get
    Set(value As String)
      mstrNameField = value
    End Set
  End Property

  <Required(ErrorMessage:="Password Required.")>
  Public Property Password As String
    Get
      Return mstrPasswordField
    End Get
    Set(value As String)
      mstrPasswordField = value
    End Set
  End Property

  Public Property Description As String
    Get
      Return mstrDescriptionField
    End Get
    Set(value As String)
      mstrDescriptionField = value
    End Set
  End Property

  Public Property IsEncrypted As Boolean
    Get
      Return mblnIsEncryptedField
    End Get
    Set(value As Boolean)
      mblnIsEncryptedField = value
    End Set
  End Property

  Public Property IsDisabled As Boolean
    Get
      Return mblnIsDisabledField
    End Get
    Set(value As Boolean)
      mblnIsDisabledField = value
    End Set
  End Property

  Public ReadOnly Property PasswordChangedDateTime As Date?
    Get
      Return mdtmPasswordChangedDateTimeField
    End Get
  End Property

  Public ReadOnly Property CreatedDateTime As Date?
    Get
      Return mdtmCreatedDateTimeField
    End Get
  End Property

  Public ReadOnly Property CreatedBy As String
    Get
      Return mstrCreatedByField
    End Get
  End Property

  Public ReadOnly Property ModifiedDateTime As DateTime?
    Get
      Return mdtmModifiedDateTimeField
    End Get
  End Property

  Public ReadOnly Property ModifiedBy As String
    Get
      Return mstrModifiedByField
    End Get
  End Property

  Public ReadOnly Property IsNew As Boolean
    Get
      Return mblnIsNewField
    End Get
  End Property

  Public ReadOnly Property IsDeleted As Boolean
    Get
      Return mblnIsDeletedField
    End Get
  End Property

  ''' <summary>
  ''' Returns the single matching account, or Nothing when none match. Two or more rows with the
  ''' same ID raise an exception rather than returning an arbitrary one.
  ''' </summary>
  Public Shared Function [Get](ByVal astrSvcAccountID As String, Optional ByVal ablnEnabledOnly As Boolean = False) As SvcAccount

    Dim objSvcAccounts As List(Of SvcAccount) = GetPrivate(astrSvcAccountID, ablnEnabledOnly)
    If objSvcAccounts.Count = 1 Then
      Return objSvcAccounts.First
    ElseIf objSvcAccounts.Count = 0 Then
      Return Nothing
    Else
      Throw New Exception("More than one SvcAccount found with ID " & astrSvcAccountID)
    End If

  End Function

  ''' <summary>
  ''' Passes an empty ID, so GetPrivate adds no ID filter and returns every row that passes the
  ''' enabled filter.
  ''' </summary>
  Public Shared Function [Get](Optional ablnEnabledOnly As Boolean = False) As List(Of SvcAccount)

    Return GetPrivate(, ablnEnabledOnly)

  End Function

  ''' <summary>
  ''' Builds the SELECT, runs it against the primary database, and falls back to the replica and
  ''' then to recursive retries. Each Result node is then turned into a SvcAccount, with passwords
  ''' decrypted.
  ''' </summary>
  Private Shared Function GetPrivate(Optional ByVal astrSvcAccountID As String = "", Optional ByVal ablnEnabledOnly As Boolean = False, Optional ByVal aintRetryCount As Integer = 0) As List(Of SvcAccount)

    Const PROC_NAME As String = "SvcAccount.Get"

    Dim objSvcAccounts As New List(Of SvcAccount)
    Dim objSvcAccount As SvcAccount
    Dim objDoc As XmlDocument
    Dim objNode As XmlNode
    Dim strParms(1) As String

    ' The path depends on the FenlevelRunDir environment variable and the runtime environment
    ' name, so each environment has its own svca.dat.
    Dim strMqConfigFile As String = System.Environment.GetEnvironmentVariable("FenlevelRunDir") & "\\" & ProgramExecution.GetRuntimeEnvironment & "\\ConfigFiles\\svca.dat"
    Dim fsConfigFileStream As FileStream
    Dim objBuffer() As Byte
    Dim objIV As Byte() = Nothing
    Dim objCipherBytes As Byte() = Nothing
    Dim strXml As String
    Dim objKey As Byte()
    Dim objConfigDoc As XmlDocument

    Dim strMqUserId As String
    Dim strMqPassword As String
    Dim strMqDbName As String
    Dim strMqDbServerInstance As String
    Dim strReplicaMqUserId As String
    Dim strReplicaMqPassword As String
    Dim strReplicaMqDbName As String
    Dim strReplicaMqDbServerInstance As String

    ' The whole file is read into one buffer sized from the stream length. The first 16 bytes are
    ' the IV and the rest is ciphertext.
    fsConfigFileStream = New FileStream(strMqConfigFile, FileMode.Open, FileAccess.Read)
    ReDim objBuffer(fsConfigFileStream.Length - 1)
    fsConfigFileStream.Read(objBuffer, 0, fsConfigFileStream.Length)

    ' DPAPI CurrentUser scope means the key file can only be unprotected under the same Windows
    ' user that protected it. Environment variable names are case-insensitive on Windows, so this
    ' reads the same FenlevelRunDir variable as the config path.
    objKey = KeyManager.Read(Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment & "\ConfigFiles\IB.Key", KeyManager.DpapiProtectionScope.CurrentUser)
    ' Splits the buffer at 16 bytes into IV and cipher. For a 1,040-byte file, that gives a
    ' 16-byte IV and 1,024 bytes of ciphertext.
    Encryption.SplitIVandCipher(objBuffer, 16, objIV, objCipherBytes)
    strXml = Encryption.Decrypt(objCipherBytes, objKey, objIV)
    objConfigDoc = New XmlDocument
    objConfigDoc.LoadXml(strXml)

    ' The decrypted XML holds the primary credentials as direct children of the root and the
    ' fallback credentials under a Replica element. A missing element makes InnerText fail on
    ' Nothing.
    strMqUserId = objConfigDoc.DocumentElement.SelectSingleNode("UserID").InnerText
    strMqPassword = objConfigDoc.DocumentElement.SelectSingleNode("Password").InnerText
    strMqDbName = objConfigDoc.DocumentElement.SelectSingleNode("DatabaseName").InnerText
    strMqDbServerInstance = objConfigDoc.DocumentElement.SelectSingleNode("DatabaseServerInstance").InnerText
    strReplicaMqUserId = objConfigDoc.DocumentElement.SelectSingleNode("Replica/UserID").InnerText
    strReplicaMqPassword = objConfigDoc.DocumentElement.SelectSingleNode("Replica/Password").InnerText
    strReplicaMqDbName = objConfigDoc.DocumentElement.SelectSingleNode("Replica/DatabaseName").InnerText
    strReplicaMqDbServerInstance = objConfigDoc.DocumentElement.SelectSingleNode("Replica/DatabaseServerInstance").InnerText

    Dim objEncKey As Byte() = Nothing
    Dim objEncIV() As Byte = Nothing
    Dim objEncCipherBytes() As Byte = Nothing

    Dim strSql As String
    Dim strPassword As String
    Dim strDescription As String
    Dim blnIsEncrypted As Boolean
    Dim blnIsDisabled As Boolean
    Dim dtmPasswordChanged As Date?
    Dim dtmCreatedDateTime As Date?
    Dim strCreatedBy As String
    Dim dtmModifiedDateTime As DateTime?
    Dim strModifiedBy As String

    strSql = "SELECT * FROM SvcAccount " & vbCrLf
    fsConfigFileStream.Close()

    ' The else branch matches both 0 and 1, so there is always a WHERE clause for the optional AND
    ' to extend. Under SQL comparison rules, rows whose IsDisabled is NULL are returned in neither
    ' mode.
    If ablnEnabledOnly Then
      strSql &= "WHERE IsDisabled = 0 " & vbCrLf
    Else
      strSql &= "WHERE ((IsDisabled = 0) or (IsDisabled = 1)) " & vbCrLf
    End If
    ' strParms is a flat name/value pair, with the name at index 0 and the value at index 1. It is
    ' passed only when an ID filter was added, and Nothing is passed otherwise.
    If astrSvcAccountID.Length > 0 Then
      strParms(0) = "@SVCACCOUNTID"
      strParms(1) = astrSvcAccountID
      strSql &= " AND SvcAccountID = @SVCACCOUNTID"
    End If

    Try
      If astrSvcAccountID.Length > 0 Then
        objDoc = InternalResource.Database.ExecuteQuery(strSql, strMqDbName, strMqDbServerInstance, strMqUserId, strMqPassword, False, strParms)
      Else
        objDoc = InternalResource.Database.ExecuteQuery(strSql, strMqDbName, strMqDbServerInstance, strMqUserId, strMqPassword, False, Nothing)
      End If
    Catch ex As Exception
      ' Any failure on the primary waits five seconds and then tries the replica with the same SQL
      ' and parameters.
      Threading.Thread.Sleep(5000)
      Try
        objDoc = InternalResource.Database.ExecuteQuery(strSql, strReplicaMqDbName, strReplicaMqDbServerInstance, strReplicaMqUserId, strReplicaMqPassword, False, If(astrSvcAccountID.Length > 0, strParms, Nothing))
      Catch ex2 As Exception
        Threading.Thread.Sleep(5000)
        ' Worked count: the first call has count 0, and each call where both databases fail
        ' recurses with count+1. The call with count 6 throws, so there are at most seven
        ' primary/replica rounds with about ten seconds of sleep each.
        If aintRetryCount > 5 Then
          Throw New Exception("Unable to get SvcAccount: " & ex2.Message)
        Else
          Return GetPrivate(astrSvcAccountID, ablnEnabledOnly, aintRetryCount + 1)
        End If
      End Try
    End Try

    For Each objNode In objDoc.DocumentElement.SelectNodes("Result")
      ' Only the exact text "1" counts as encrypted or disabled, and any other value is treated as
      ' False.
      If objNode.SelectSingleNode("Encrypted").InnerText = "1" Then
        blnIsEncrypted = True
      Else
        blnIsEncrypted = False
      End If
      strPassword = objNode.SelectSingleNode("Password").InnerText
      If blnIsEncrypted Then
        ' The stored value is Base64 text of IV plus cipher, the same layout SavePrivate writes.
        ' It is split at 16 bytes and decrypted with the key from IB.Key.
        Encryption.SplitIVandCipher(Convert.FromBase64String(strPassword), 16, objEncIV, objEncCipherBytes)
        strPassword = Encryption.Decrypt(objEncCipherBytes, objKey, objEncIV)
      End If
      If objNode.SelectSingleNode("IsDisabled").InnerText = "1" Then
        blnIsDisabled = True
      Else
        blnIsDisabled = False
      End If
      If Not objNode.SelectSingleNode("Description") Is Nothing Then
        strDescription = objNode.SelectSingleNode("Description").InnerText
      Else
        strDescription = ""
      End If
      ' Optional columns may be absent from the result XML, so a missing node yields Nothing or an
      ' empty string. Present dates are parsed with CDate, which uses the current culture.
      If Not objNode.SelectSingleNode("CreatedDateTime") Is Nothing Then
        dtmCreatedDateTime = CDate(objNode.SelectSingleNode("CreatedDateTime").InnerText)
      Else
        dtmCreatedDateTime = Nothing
      End If
      If Not objNode.SelectSingleNode("CreatedBy") Is Nothing Then
        strCreatedBy = objNode.SelectSingleNode("CreatedBy").InnerText
      Else
        strCreatedBy = ""
      End If
      If Not objNode.SelectSingleNode("ModifiedDateTime") Is Nothing Then
        dtmModifiedDateTime = CDate(objNode.SelectSingleNode("ModifiedDateTime").InnerText)
      Else
        dtmModifiedDateTime = Nothing
      End If
      If Not objNode.SelectSingleNode("ModifiedBy") Is Nothing Then
        strModifiedBy = objNode.SelectSingleNode("ModifiedBy").InnerText
      Else
        strModifiedBy = ""
      End If
      If Not objNode.SelectSingleNode("PasswordChangedDateTime") Is Nothing Then
        dtmPasswordChanged = CDate(objNode.SelectSingleNode("PasswordChangedDateTime").InnerText)
      Else
        dtmPasswordChanged = Nothing
      End If
      objSvcAccount = New SvcAccount(objNode.SelectSingleNode("SvcAccountID").InnerText, objNode.SelectSingleNode("Name").InnerText, strPassword, strDescription, blnIsEncrypted, blnIsDisabled, dtmPasswordChanged, dtmCreatedDateTime, strCreatedBy, dtmModifiedDateTime, strModifiedBy)
      objSvcAccounts.Add(objSvcAccount)
    Next

    Return objSvcAccounts

  End Function

  Public Sub Save(Optional ByVal astrByUser As String = "")

    SavePrivate(astrByUser)

  End Sub

  ''' <summary>
  ''' Validates the instance, checks the stored row's existence against IsNew, and builds the INSERT
  ''' or UPDATE. On failure it sleeps five seconds and re-runs the whole method, including the
  ''' config read and the existence check. Unlike GetPrivate, it never uses the replica.
  ''' </summary>
  Private Sub SavePrivate(Optional ByVal astrByUser As String = "", Optional ByVal aintRetryCount As Integer = 0)

    Const PROC_NAME As String = "SvcAccount.Save"

    If mblnIsDeletedField Then
      Throw New Exception("Service Account is deleted")
    End If

    Dim objSvcAccount As SvcAccount
    Dim strSql As String
    Dim strEnabled As String
    Dim strIsEncrypted As String
    Dim strCmps(11) As String

    Dim strMqConfigFile As String = System.Environment.GetEnvironmentVariable("FenlevelRunDir") & "\\" & ProgramExecution.GetRuntimeEnvironment & "\\ConfigFiles\\svca.dat"
    Dim fsConfigFileStream As FileStream
    Dim objBuffer() As Byte
    Dim objIV As Byte() = Nothing
    Dim objCipherBytes As Byte() = Nothing
    Dim strXml As String
    Dim objKey As Byte()
    Dim objDoc As XmlDocument

    Dim strMqUserId As String
    Dim strMqPassword As String
    Dim strMqDbName As String
    Dim strMqDbServerInstance As String
    Dim strReplicaMqUserId As String
    Dim strReplicaMqPassword As String
    Dim strReplicaMqDbName As String
    Dim strReplicaMqDbServerInstance As String

    fsConfigFileStream = New FileStream(strMqConfigFile, FileMode.Open, FileAccess.Read)
    ReDim objBuffer(fsConfigFileStream.Length - 1)
    fsConfigFileStream.Read(objBuffer, 0, fsConfigFileStream.Length)

    objKey = KeyManager.Read(Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment & "\ConfigFiles\IB.Key", KeyManager.DpapiProtectionScope.CurrentUser)
    Encryption.SplitIVandCipher(objBuffer, 16, objIV, objCipherBytes)
    strXml = Encryption.Decrypt(objCipherBytes, objKey, objIV)
    objDoc = New XmlDocument
    objDoc.LoadXml(strXml)

    strMqUserId = objDoc.DocumentElement.SelectSingleNode("UserID").InnerText
    strMqPassword = objDoc.DocumentElement.SelectSingleNode("Password").InnerText
    strMqDbName = objDoc.DocumentElement.SelectSingleNode("DatabaseName").InnerText
    strMqDbServerInstance = objDoc.DocumentElement.SelectSingleNode("DatabaseServerInstance").InnerText
    strReplicaMqUserId = objDoc.DocumentElement.SelectSingleNode("Replica/UserID").InnerText
    strReplicaMqPassword = objDoc.DocumentElement.SelectSingleNode("Replica/Password").InnerText
    strReplicaMqDbName = objDoc.DocumentElement.SelectSingleNode("Replica/DatabaseName").InnerText
    strReplicaMqDbServerInstance = objDoc.DocumentElement.SelectSingleNode("Replica/DatabaseServerInstance").InnerText

    Dim objEncKey As Byte()
    Dim objEncIV() As Byte = Nothing
    Dim objEncCipherBytes() As Byte = Nothing

    fsConfigFileStream.Close()

    ' These checks use Length, so an empty string fails with the listed message.
    If mstrSvcAccountIDField.Length = 0 Then
      Throw New Exception("SevAccountID is required")
    End If
    If mstrNameField.Length = 0 Then
      Throw New Exception("Name is required")
    End If
    If mstrPasswordField.Length = 0 Then
      Throw New Exception("Password is required")
    End If

    ' The existence check goes through Get, so it reads with replica fallback. It also returns the
    ' stored password in decrypted form for the password-change comparison further down.
    objSvcAccount = [Get](mstrSvcAccountIDField)

    If mblnIsNewField Then
      If Not objSvcAccount Is Nothing Then
        Throw New Exception("Service Account ID already exists")
      End If
    Else
      If objSvcAccount Is Nothing Then
        Throw New Exception("Service Account ID not found")
      End If
    End If

    If mblnIsEncryptedField Then
      strIsEncrypted = "1"
    Else
      strIsEncrypted = "0"
    End If

    ' Despite its name, strEnabled carries the IsDisabled flag, so "1" means disabled. It and
    ' strIsEncrypted are inserted as literal SQL values rather than parameters.
    If mblnIsDisabledField Then
      strEnabled = "1"
    Else
      strEnabled = "0"
    End If

    ' strCmps holds six name/value pairs in even/odd slots. Slots 8 and 9 are filled below with
    ' @CREATEDBY or @MODIFIEDBY, depending on whether the SQL is an INSERT or an UPDATE.
    strCmps(0) = "@DESC"
    strCmps(1) = mstrDescriptionField
    strCmps(2) = "@USER"
    strCmps(3) = astrByUser
    strCmps(4) = "@NAME"
    strCmps(5) = mstrNameField
    strCmps(6) = "@PW"
    ' A fresh random 16-byte IV is used for each save, so the same password gives different stored
    ' text each time. The IV and cipher are merged and Base64-encoded to match what GetPrivate
    ' expects.
    If mblnIsEncryptedField Then
      objEncIV = Random.GenerateCrytpoRandomBytes(16)
      objEncCipherBytes = Encryption.Encrypt(mstrPasswordField, objKey, objEncIV)
      Dim objEncMergedData As Byte() = Encryption.MergeIVandCipher(objEncIV, objEncCipherBytes)
      strCmps(7) = Convert.ToBase64String(objEncMergedData)
    Else
      strCmps(7) = mstrPasswordField
    End If
    strCmps(10) = "@SVCACCOUNTID"
    strCmps(11) = mstrSvcAccountIDField

    ' An INSERT stamps PasswordChangedDateTime and CreatedDateTime with the same local time
    ' string.
    If mblnIsNewField Then
      strCmps(8) = "@CREATEDBY"
      strCmps(9) = astrByUser
      strSql = "INSERT INTO SvcAccount(SvcAccountID, Name, Password, Encrypted, Description, IsDisabled, PasswordChangedDateTime, CreatedDateTime, CreatedBy) " & vbCrLf _
             & " VALUES(@SVCACCOUNTID,@NAME,@PW," & strIsEncrypted & ",@DESC," & strEnabled & ",'" & Now.ToString & "','" & Now.ToString & "',@CREATEDBY)"
    Else
      strCmps(8) = "@MODIFIEDBY"
      strCmps(9) = astrByUser
      strSql = "UPDATE SvcAccount " & vbCrLf _
             & " SET Description=@DESC, " & vbCrLf _
             & "     Name=@NAME, " & vbCrLf _
             & "     Password=@PW, " & vbCrLf _
             & "     Encrypted=" & strIsEncrypted & ", " & vbCrLf _
             & "     IsDisabled=" & strEnabled & ", " & vbCrLf
      ' The compared values are both plaintext, because the stored password was decrypted by Get.
      ' Re-saving an unchanged password therefore leaves PasswordChangedDateTime alone, even
      ' though a new IV changes the stored cipher text.
      If mstrPasswordField <> objSvcAccount.Password Then
        strSql &= "     PasswordChangedDateTime='" & Now.ToString & "', " & vbCrLf
      End If
      strSql &= "     ModifiedDateTime='" & Now.ToString & "', " & vbCrLf _
             & "     ModifiedBy=@MODIFIEDBY " & vbCrLf _
             & " WHERE SvcAccountID=@SVCACCOUNTID"
    End If

    Try
      InternalResource.Database.ExecuteScalar(strSql, strMqDbName, strMqDbServerInstance, strMqUserId, strMqPassword, strCmps)
    Catch ex As Exception
      Threading.Thread.Sleep(5000)
      ' Count 0 is the first attempt, and the call with count 6 throws, giving up to seven
      ' attempts with five seconds of sleep after each failure.
      If aintRetryCount > 5 Then
        Throw New Exception("Unable to save: " & ex.Message)
      Else
        SavePrivate(astrByUser, aintRetryCount + 1)
      End If
    End Try

    ' After this point the instance is treated as stored, so a later Save runs an UPDATE.
    mblnIsNewField = False

  End Sub

  Public Sub Delete()

    DeletePrivate()

  End Sub

  ''' <summary>
  ''' Rejects new or already-deleted instances, then deletes by ID on the primary database only. It
  ''' uses the same config and key steps as the other operations.
  ''' </summary>
  Private Sub DeletePrivate(Optional ByVal aintRetryCount As Integer = 0)

    If mblnIsNewField Then
      Throw New Exception("Cannot delete a new service account.")
    End If

    If mblnIsDeletedField Then
      Throw New Exception("Service acocunt has already been deleted.")
    End If

    Dim strSql As String
    Dim strParms(1) As String

    Dim strMqConfigFile As String = System.Environment.GetEnvironmentVariable("FenlevelRunDir") & "\\" & ProgramExecution.GetRuntimeEnvironment & "\\ConfigFiles\\svca.dat"
    Dim fsConfigFileStream As FileStream
    Dim objBuffer() As Byte
    Dim objIV As Byte() = Nothing
    Dim objCipherBytes As Byte() = Nothing
    Dim strXml As String
    Dim objKey As Byte()
    Dim objDoc As XmlDocument

    Dim strMqUserId As String
    Dim strMqPassword As String
    Dim strMqDbName As String
    Dim strMqDbServerInstance As String
    Dim strReplicaMqUserId As String
    Dim strReplicaMqPassword As String
    Dim strReplicaMqDbName As String
    Dim strReplicaMqDbServerInstance As String

    fsConfigFileStream = New FileStream(strMqConfigFile, FileMode.Open, FileAccess.Read)
    ReDim objBuffer(fsConfigFileStream.Length - 1)
    fsConfigFileStream.Read(objBuffer, 0, fsConfigFileStream.Length)

    objKey = KeyManager.Read(Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment & "\ConfigFiles\IB.Key", KeyManager.DpapiProtectionScope.CurrentUser)
    Encryption.SplitIVandCipher(objBuffer, 16, objIV, objCipherBytes)
    strXml = Encryption.Decrypt(objCipherBytes, objKey, objIV)
    objDoc = New XmlDocument
    objDoc.LoadXml(strXml)

    strMqUserId = objDoc.DocumentElement.SelectSingleNode("UserID").InnerText
    strMqPassword = objDoc.DocumentElement.SelectSingleNode("Password").InnerText
    strMqDbName = objDoc.DocumentElement.SelectSingleNode("DatabaseName").InnerText
    strMqDbServerInstance = objDoc.DocumentElement.SelectSingleNode("DatabaseServerInstance").InnerText
    strReplicaMqUserId = objDoc.DocumentElement.SelectSingleNode("Replica/UserID").InnerText
    strReplicaMqPassword = objDoc.DocumentElement.SelectSingleNode("Replica/Password").InnerText
    strReplicaMqDbName = objDoc.DocumentElement.SelectSingleNode("Replica/DatabaseName").InnerText
    strReplicaMqDbServerInstance = objDoc.DocumentElement.SelectSingleNode("Replica/DatabaseServerInstance").InnerText

    Dim objEncKey As Byte()
    Dim objEncIV() As Byte = Nothing
    Dim objEncCipherBytes() As Byte = Nothing

    fsConfigFileStream.Close()

    strParms(0) = "@SVCACCOUNTID"
    strParms(1) = mstrSvcAccountIDField
    strSql = "DELETE FROM SvcAccount WHERE SvcAccountID = @SVCACCOUNTID "
    Try
      InternalResource.Database.ExecuteScalar(strSql, strMqDbName, strMqDbServerInstance, strMqUserId, strMqPassword, strParms)
    Catch ex As Exception
      ' The retry condition here is count < 5, so there are at most six attempts before it throws.
      ' The sleep happens only when another attempt follows.
      If aintRetryCount < 5 Then
        Threading.Thread.Sleep(5000)
        DeletePrivate(aintRetryCount + 1)
      Else
        Throw New Exception("Unable to delete service account: " & ex.Message)
      End If
    End Try
    ' Marks the instance deleted, so any later Save or Delete throws.
    mblnIsDeletedField = True

  End Sub

End Class
