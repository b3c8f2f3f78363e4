' Builds the SQL text for SQLite schema upgrades and seed data; every function only returns a
' string and runs nothing, so the caller executes it. Several functions are probes, such as a
' plain SELECT of one column or table, which SQLite rejects when that column or table does not
' exist. Each probe targets the same column or table as a companion builder that adds or refills
' it. The builders that change schema or wipe data wrap their statements in BEGIN TRANSACTION and
' COMMIT, so a multi-statement script applies as one unit. The class holds no fields or other
' shared state.
Partial Public Class QueryBuilder
    ''' <summary>
    ''' Adds the QA availability flag to the product key table. SQLite fills every existing row with
    ''' the default 'No'. Running it a second time fails, because SQLite rejects a duplicate column
    ''' name.
    ''' </summary>
    Public Shared Function AddQaColumn() As String
        Return "BEGIN TRANSACTION;
                ALTER TABLE SoftwareProductKey ADD COLUMN IsAvailableQA NCHAR(3) DEFAULT 'No';
                COMMIT;"
    End Function

    ''' <summary>
    ''' Replaces the whole product key list. The column list includes IsAvailableQA, so AddQaColumn
    ''' must already have run on an older database. Rows are grouped by SoftwareTitle: ids 1 to 6
    ''' are LSL, 7 to 13 are TR and 14 to 16 are ACA. Each group ends with a TEST code, and every
    ''' row is marked 'Yes' for QA.
    ''' </summary>
    Public Shared Function InsertNewProductKeys() As String
        ' The DELETE empties the table, and removing its sqlite_sequence row clears any
        ' AUTOINCREMENT counter. The inserts supply explicit Ids, so the reloaded rows always get
        ' ids 1 to 16.
        Return "BEGIN TRANSACTION;
               DELETE FROM SoftwareProductKey;
               DELETE from sqlite_sequence where name='SoftwareProductKey';
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (1, 'AAAA AAAA DM26', 'Harbor Supply Co', 'portal.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (2, 'AAAA AAAA DX26', 'Pinecrest Print', 'pinecrest.portal.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (3, 'AAAA AAAA DL26', 'LanraNix/Wellarel', 'portal.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (4, 'AAAA AAAA SF26', 'Archive Vault', 'portal.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (5, 'AAAA AAAA TV26', 'Bright Ledger Direct', 'portal.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (6, 'AAAA AAAA TEST', 'Testsite LSL', 'testsite.portal.example', 'LSL', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (7, 'BBBB BBBB DM26', 'Harbor Supply Co', 'portal.example', 'TR', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (8, 'BBBB BBBB DX26', 'Pinecrest Print', 'pinecrest.portal.example', 'TR', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (9, 'BBBB BBBB DL26', 'LanraNix/Wellarel', 'portal.example', 'TR', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (10, 'BBBB BBBB SF26', 'Archive Vault', 'portal.example', 'TR', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (11, 'BBBB BBBB BS26', 'Redwood Office Goods', 'redwood.portal.example', 'TR', 'Yes');     
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (12, 'BBBB BBBB TV26', 'Bright Ledger Direct', 'portal.example', 'TR', 'Yes');  
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (13, 'BBBB BBBB TEST', 'Testsite TR', 'testsite.portal.example', 'TR', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (14, 'CCCC CCCC AC26', 'LanraNix/Wellarel', 'portal.example', 'ACA', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (15, 'CCCC CCCC SF26', 'Archive Vault', 'portal.example', 'ACA', 'Yes');
               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (16, 'CCCC CCCC TEST', 'Testsite ACA', 'testsite.portal.example', 'ACA', 'Yes');
               COMMIT;"
    End Function


    ''' <summary>
    ''' Probe for the TitleVersion column; the query is rejected when Setting predates
    ''' CreateTitleVersionInSetting. Its text is identical to GetTitleVersion.
    ''' </summary>
    Public Shared Function IsExistedVersion() As String
        Return "Select TitleVersion from Setting;"
    End Function

    ''' <summary>
    ''' Adds TitleVersion by rebuilding Setting rather than altering it in place. The rows are
    ''' copied into a scratch table, Setting is dropped and recreated with the new column, and then
    ''' the rows are copied back. Id values are kept. Every copied row receives the same literal
    ''' TitleVersion, written in the SELECT list.
    ''' </summary>
    Public Shared Function CreateTitleVersionInSetting() As String
        ' The scratch table is created without a preceding DROP IF EXISTS, so a leftover one from
        ' an earlier run makes CREATE TABLE fail and the transaction stops there. Foreign key
        ' enforcement is switched off before the drop and back on after the copy.
        Return "BEGIN TRANSACTION;
			PRAGMA foreign_keys = 0;
			CREATE TABLE sqlitestudio_temp_table AS SELECT * FROM Setting;
			DROP TABLE Setting;
			CREATE TABLE Setting (
				Id                         INTEGER       PRIMARY KEY NOT NULL,
				SoftwareId                 INT,
				SoftwareTitle              VARCHAR (50)  COLLATE NOCASE,
				PriorVersion_DirectoryName VARCHAR (300) COLLATE NOCASE,
				Status                     VARCHAR (20)  COLLATE NOCASE,
				TitleVersion               VARCHAR (10)  COLLATE NOCASE);
			INSERT INTO Setting (Id, SoftwareId, SoftwareTitle, PriorVersion_DirectoryName, Status, TitleVersion)
								SELECT Id, SoftwareId, SoftwareTitle, PriorVersion_DirectoryName, Status, '24.1.0.0'
								  FROM sqlitestudio_temp_table;
			DROP TABLE sqlitestudio_temp_table;
			PRAGMA foreign_keys = 1;
			COMMIT;"
    End Function

    ''' <summary>
    ''' Reads the stored title version; it returns one value per Setting row.
    ''' </summary>
    Public Shared Function GetTitleVersion() As String
        Return "Select TitleVersion from Setting;"
    End Function

    Public Shared Function RemoveDelawareDirectStateFiling() As String
        Return String.Empty
    End Function

    ''' <summary>
    ''' Recreates the temporary filer view. DROP VIEW has no IF EXISTS here, so the view must
    ''' already exist, and the statements are not wrapped in a transaction. TaxIdAndName joins
    ''' TaxId, five spaces, EntityName1, one space and EntityName2. For example, '12-345', 'North'
    ''' and 'Shop' give '12-345     North Shop'. In SQLite, || yields NULL if any part is NULL, so a
    ''' missing EntityName2 makes the whole column NULL. The INNER JOIN drops filers whose
    ''' FilerEntityId matches no entity.
    ''' </summary>
    Public Shared Function UpdateViewTempFilers() As String
        Return "DROP VIEW viewTempFilers;
                CREATE VIEW viewTempFilers AS
                    SELECT TempFiler.Id AS CompanyId,
                           (TempBusinessEntity.TaxId || '     ' || TempBusinessEntity.EntityName1 || ' ' || TempBusinessEntity.EntityName2) AS TaxIdAndName,
                           TempBusinessEntity.TaxId,
                           TempBusinessEntity.EntityName1,
                           TempBusinessEntity.EntityName2,
                           TempBusinessEntity.CompOfficeCode AS OfficeCode,
                           TempBusinessEntity.AddressStreetLine1,
                           TempBusinessEntity.AddressStreetLine2,
                           TempBusinessEntity.AddressCity,
                           TempBusinessEntity.AddressCountryCode,
                           TempBusinessEntity.AddressStateOrProvince,
                           TempBusinessEntity.AddressPostalCode,
                           TempBusinessEntity.Phone,
                           TempBusinessEntity.Fax,
                           TempBusinessEntity.CompContactName,
                           TempBusinessEntity.CompContactEmail,
                           TempBusinessEntity.CompKindOfPayer,
                           TempBusinessEntity.CompKindOfEmployer,
                           TempBusinessEntity.IsTaxIdSSN,
                           TempBusinessEntity.EntityType,
                           TempBusinessEntity.PersNameLast,
                           TempBusinessEntity.PersNameFirst
                      FROM TempFiler
                           INNER JOIN
                           TempBusinessEntity ON TempFiler.FilerEntityId = TempBusinessEntity.Id
                     ORDER BY CompanyId;"
    End Function

    ''' <summary>
    ''' Builds one Preparer insert for the given software title. Single quotes in the title are
    ''' doubled before interpolation, so O'Neil becomes 'O''Neil' and the SQL literal stays closed.
    ''' Id is left out so SQLite assigns it. PreparerEntityId is fixed at 1, and ProductKey is an
    ''' empty string, which still satisfies its NOT NULL constraint. IsAccountCreated and
    ''' IsRegistered start false, and the six flags between them start true. OptionToEfile is not
    ''' listed, and the rebuilt schema gives it no default, so it stays NULL.
    ''' </summary>
    Public Shared Function CreatePeparerRecord(title As String) As String
        Return $"INSERT INTO Preparer (PreparerEntityId, ProductKey, SoftwareTitle, ProductName, PreparerEmail, 
                UserId, PartnerWebsite, IsAccountCreated, hasTutorials, IsEfileGuide, IsTestPrint, showEFileMessage,
                isCorrectMessage, IsEfilePromoted, IsRegistered)
                VALUES (1, '', '{Replace(title, "'", "''")}', '', '', '', '', False, True, True, True, True, True, True, False)"
    End Function

    Public Shared Function UpdateEfile4Biz() As String
        Return String.Empty
    End Function

    ''' <summary>
    ''' Probe for the OptionToEfile column; the query is rejected until CreateOptionToEfilePreparer
    ''' has run.
    ''' </summary>
    Public Shared Function IsExistedOptionToEfile() As String
        Return "Select OptionToEfile from Preparer;"
    End Function

    ''' <summary>
    ''' Adds OptionToEfile by rebuilding Preparer. A leftover scratch table is dropped first, then
    ''' the rows are copied out, the table is recreated and the rows are copied back. Every existing
    ''' row gets 'NotNow'. The copy-back SELECT names 31 columns from the old table, so an older
    ''' Preparer missing any of them, such as IsEfilePopUp, makes the statement fail.
    ''' </summary>
    Public Shared Function CreateOptionToEfilePreparer() As String
        ' Explicit Ids are copied into the AUTOINCREMENT column, and SQLite then raises its
        ' counter to at least the largest Id copied, so later inserts never reuse an old id.
        Return "BEGIN TRANSACTION;
				DROP TABLE IF EXISTS sqlitestudio_temp_table;
                PRAGMA foreign_keys = 0;
                CREATE TABLE sqlitestudio_temp_table AS SELECT * FROM Preparer;
                DROP TABLE Preparer;
                CREATE TABLE Preparer (
                    Id                INTEGER       PRIMARY KEY AUTOINCREMENT NOT NULL,
                    PreparerEntityId  INT,
                    ProductKey        VARCHAR (14)  NOT NULL COLLATE NOCASE,
                    SoftwareTitle     VARCHAR (50)  COLLATE NOCASE,
                    ProductName       VARCHAR (4)   COLLATE NOCASE,
                    PreparerFirstName VARCHAR (50)  COLLATE NOCASE,
                    PreparerLastName  VARCHAR (50)  COLLATE NOCASE,
                    PreparerName2     VARCHAR (50)  COLLATE NOCASE,
                    PreparerAddress1  VARCHAR (50)  COLLATE NOCASE,
                    PreparerAddress2  VARCHAR (50)  COLLATE NOCASE,
                    PreparerCity      VARCHAR (50)  COLLATE NOCASE,
                    PreparerState     VARCHAR (2)   COLLATE NOCASE,
                    PreparerZipCode   VARCHAR (10)  COLLATE NOCASE,
                    PreparerPhone     VARCHAR (15)  COLLATE NOCASE,
                    PreparerPhoneExt  VARCHAR (10)  COLLATE NOCASE,
                    PreparerFax       VARCHAR (15)  COLLATE NOCASE,
                    PreparerEmail     VARCHAR (50)  COLLATE NOCASE,
                    UserId            VARCHAR (40)  COLLATE NOCASE,
                    PartnerWebsite    VARCHAR (200) COLLATE NOCASE,
                    IsAccountCreated  BIT,
                    hasTutorials      BIT,
                    IsEfileGuide      BIT,
                    IsTestPrint       BIT,
                    showEFileMessage  BIT,
                    isCorrectMessage  BIT,
                    IsEfilePromoted   BIT,
                    IsRegistered      BIT,
                    InstallGuid       VARCHAR (50)  COLLATE NOCASE,
                    IsUsed            BIT,
                    ErrorLink         VARCHAR (200) COLLATE NOCASE,
                    IsEfilePopUp      BIT,
                    OptionToEfile     VARCHAR (10)  COLLATE NOCASE);

            INSERT INTO Preparer (Id, PreparerEntityId, ProductKey, SoftwareTitle, ProductName,
                         PreparerFirstName, PreparerLastName, PreparerName2, PreparerAddress1, PreparerAddress2,
                         PreparerCity, PreparerState, PreparerZipCode, PreparerPhone, PreparerPhoneExt, PreparerFax, PreparerEmail,
                         UserId, PartnerWebsite, IsAccountCreated, hasTutorials, IsEfileGuide, IsTestPrint, showEFileMessage,
                         isCorrectMessage, IsEfilePromoted, IsRegistered, InstallGuid, IsUsed, ErrorLink, IsEfilePopUp, OptionToEfile)
            SELECT Id, PreparerEntityId, ProductKey, SoftwareTitle, ProductName, PreparerFirstName, PreparerLastName, PreparerName2,
                            PreparerAddress1, PreparerAddress2, PreparerCity, PreparerState, PreparerZipCode, PreparerPhone,
                            PreparerPhoneExt, PreparerFax, PreparerEmail, UserId, PartnerWebsite, IsAccountCreated, hasTutorials,
                            IsEfileGuide, IsTestPrint, showEFileMessage, isCorrectMessage, IsEfilePromoted, IsRegistered,
                            InstallGuid, IsUsed, ErrorLink, IsEfilePopUp, 'NotNow' FROM sqlitestudio_temp_table;
            DROP TABLE IF EXISTS sqlitestudio_temp_table;
            PRAGMA foreign_keys = 1;
			COMMIT;"
    End Function

    ''' <summary>
    ''' Probe for the deadline table. It is rejected if the table is missing and returns no rows if
    ''' the table is empty.
    ''' </summary>
    Public Shared Function CheckDeadlineTable() As String
        Return "Select * from FilingDeadlines;"
    End Function

    ''' <summary>
    ''' Replaces the deadline list with 23 rows, one per form type. Clearing the sqlite_sequence row
    ''' restarts any AUTOINCREMENT counter. No Id is supplied, so the new rows would then be
    ''' numbered from 1 upward in the order written.
    ''' </summary>
    Public Shared Function FillUpDeadLines() As String
        ' All values are stored as text exactly as written, including leading spaces and the
        ' trailing asterisk markers on some RecipientCopy entries. Anything that displays or
        ' compares them receives those characters unchanged.
        Return "BEGIN TRANSACTION;
               DELETE FROM FilingDeadlines;
               DELETE from sqlite_sequence where name='FilingDeadlines';
			   INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1094-B', 'N/A', 'March 1', 'March 31', '13');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1094-C', 'N/A', 'March 1', 'March 31', '13');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1095-B', 'February 1', 'March 1', 'March 31', '13');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1095-C', 'February 1', 'March 1', 'March 31', '13');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1096', 'N/A', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1098', 'February 1', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1098-E', 'February 1', 'March 1', 'March 31', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1098-T', 'February 1', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-A', 'February 1', 'March 1', 'March 31', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-B', 'February 17', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-C', 'February 1', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-DIV', 'February 1', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-G', 'February 1', 'March 1', 'March 31', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-INT', 'February 1', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-MISC', 'February 1*', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-NEC', 'February 1', ' February 1', ' February 1', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-PATR', 'February 1', 'March 1', 'March 31', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-R', 'February 1', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-S', 'February 17*', 'March 1', 'March 31', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('5498', 'May 31**', 'May 31', 'May 31', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('W-2G', 'February 1', 'March 1', 'March 31', '1');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('W-2', 'February 1', ' February 1', ' February 1', '12');
               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('W-3', 'N/A', ' February 1', ' February 1', '12');
			   COMMIT;"
    End Function

    ''' <summary>
    ''' Probe for the top domain table; it is rejected if the table is missing.
    ''' </summary>
    Public Shared Function ChecktopDomainTable() As String
        Return "Select * from TopDomainList;"
    End Function

    ''' <summary>
    ''' Recreates TopDomainList empty. Any existing TopDomainList is dropped unconditionally, so its
    ''' rows are lost. No domains are inserted here.
    ''' </summary>
    Public Shared Function CreateTopDomainListTable() As String
        Return "BEGIN TRANSACTION;
				DROP TABLE IF EXISTS sqlitestudio_temp_table;
                PRAGMA foreign_keys = 0;
                DROP TABLE IF EXISTS TopDomainList;
				CREATE TABLE TopDomainList (
					Id        INTEGER      PRIMARY KEY AUTOINCREMENT NOT NULL,
					Domain    VARCHAR (25),
					Other     VARCHAR (20));
				COMMIT;"
    End Function

End Class
