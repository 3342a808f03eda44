-- Tables of the internal resource service stand-in, made in each new database file, with a few
-- rows for the message warehouse and the directory. Service accounts are added through the
-- library (SvcAccount.Save), so none are seeded here. Dates are kept as text.
CREATE TABLE SvcAccount (SvcAccountID TEXT PRIMARY KEY, Name TEXT NOT NULL, Password TEXT NOT NULL,
  Encrypted INTEGER NOT NULL DEFAULT 0, Description TEXT, IsDisabled INTEGER NOT NULL DEFAULT 0,
  PasswordChangedDateTime TEXT, CreatedDateTime TEXT, CreatedBy TEXT, ModifiedDateTime TEXT, ModifiedBy TEXT);

CREATE TABLE StateInformation (StateInformationID TEXT PRIMARY KEY, StateInformation TEXT, Comment TEXT,
  Environment TEXT, PurgeAfterDateTime TEXT, AlertAfterDateTime TEXT, QueryString TEXT,
  PersistedDateTime TEXT NOT NULL DEFAULT (strftime('%Y-%m-%dT%H:%M:%f', 'now', 'localtime')));

CREATE TABLE QueueProperties (QueuePropertiesID TEXT PRIMARY KEY, QueueName TEXT NOT NULL, Integration TEXT, Description TEXT);
CREATE TABLE QueueKeyField (QueuePropertiesID TEXT NOT NULL, FieldName TEXT NOT NULL, XPath TEXT NOT NULL);
CREATE TABLE EditResult (EditResultID TEXT PRIMARY KEY, MessageIdentification TEXT, Integration TEXT,
  ItemIdentification TEXT, EditCode TEXT, Message TEXT, Outstanding INTEGER NOT NULL DEFAULT 1);
CREATE TABLE DirectoryAccount (AccountDomain TEXT NOT NULL, AccountName TEXT NOT NULL, DisplayName TEXT, Mail TEXT, Department TEXT);

-- Stored procedures: ExecuteSqlStoredProcedure runs the body of the one named, with its parameters.
CREATE TABLE StoredProcedure (Name TEXT PRIMARY KEY, Body TEXT NOT NULL);

INSERT INTO QueueProperties VALUES ('1', 'EFILING.IN', 'EFiling', 'Filings received from the court');
INSERT INTO QueueProperties VALUES ('2', 'EFILING.REVIEW', 'EFiling', 'Filings awaiting review');
INSERT INTO QueueKeyField VALUES ('1', 'CaseNumber', '/Filing/Case/Number');
INSERT INTO QueueKeyField VALUES ('1', 'FilingID', '/Filing/@id');
INSERT INTO EditResult VALUES ('100', 'MSG-1', 'EFiling', 'CASE-1', 'E01', 'Party name missing', 1);
INSERT INTO EditResult VALUES ('101', 'MSG-1', 'EFiling', 'CASE-1', 'W02', 'Filing date in the future', 0);
INSERT INTO EditResult VALUES ('102', 'MSG-2', 'EFiling', 'CASE-2', 'E03', 'Unknown court', 1);
INSERT INTO DirectoryAccount VALUES ('directory.example', 'jsmith', 'Jane Smith', 'jsmith@directory.example', 'Records');
INSERT INTO DirectoryAccount VALUES ('directory.example', 'svc.filing', 'Filing Service', 'svc.filing@directory.example', 'Integration');
INSERT INTO StoredProcedure VALUES ('GetOutstandingEditResults',
  'SELECT EditResultID AS ''@id'', ItemIdentification, EditCode, Message FROM EditResult WHERE Integration = @Integration AND Outstanding = 1 ORDER BY EditResultID FOR XML PATH(''EditResult''), root(''EditResults'')');
