Imports System.IO
Imports LanraNix.TaxSoftware.View
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports Mono.Data.Sqlite
Imports Xunit

''' <summary>
''' The program's database at start (TaxDatabase.Open): a missing file is created from the base
''' schema and brought up to date, an old database is upgraded with its rows kept, and payers added
''' in the Filer dialog are stored with their tax ids the way DataEncryption reads them.
''' </summary>
Public Class DatabaseTests
    Implements IDisposable

    Private ReadOnly DatabasePath As String = Path.Combine(Path.GetTempPath(), "taxsoftware-" & Guid.NewGuid().ToString("N") & ".db")

    Private ReadOnly Property ConnectionString As String
        Get
            Return "Data Source=" & DatabasePath & ";Version=3"
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(DatabasePath)
    End Sub

    <Fact>
    Public Sub OpenCreatesAMissingDatabaseUpToDate()
        Using db = TaxDatabase.Open(ConnectionString)
            Assert.True(File.Exists(DatabasePath))
            Assert.Equal(23L, Scalar(db, "SELECT COUNT(1) FROM FilingDeadlines;"))
            ' The upgrades' columns and the view scripts' columns are there.
            Scalar(db, "SELECT COUNT(TitleVersion) FROM Setting;")
            Scalar(db, "SELECT COUNT(OptionToEfile) FROM Preparer;")
            Scalar(db, "SELECT COUNT(AmtCashTips) + COUNT(TTOC1) FROM IrsFormData1099Misc;")
            Scalar(db, "SELECT COUNT(DigitalAssetNumber) FROM viewForm1099sPerRecipientPerFiler;")
            Scalar(db, "SELECT COUNT(CountOfCOMPFEDID) FROM IrsForm1099NecTotals;")
        End Using
    End Sub

    <Fact>
    Public Sub OpenUpgradesAnOldDatabaseAndKeepsItsRows()
        Using old As New SqliteConnection(ConnectionString)
            old.Open()
            TaxDatabase.CreateBaseSchema(old)
            Execute(old, "INSERT INTO Setting (Id, SoftwareId, SoftwareTitle, Status) VALUES (1, 7, 'LSL', 'Active');")
            Execute(old, "INSERT INTO Preparer (Id, ProductKey, SoftwareTitle) VALUES (3, '', 'LSL');")
            Execute(old, "INSERT INTO IrsFormData1099Misc (RecipientId, ClientId, AmtRent) VALUES (5, '1', 120.5);")
        End Using

        Using db = TaxDatabase.Open(ConnectionString)
            Assert.Equal("24.1.0.0", Scalar(db, "SELECT TitleVersion FROM Setting WHERE Id = 1 AND SoftwareTitle = 'LSL';"))
            Assert.Equal("NotNow", Scalar(db, "SELECT OptionToEfile FROM Preparer WHERE Id = 3;"))
            Assert.Equal(120.5, Convert.ToDouble(Scalar(db, "SELECT AmtRent FROM IrsFormData1099Misc WHERE AmtCashTips IS NULL;")))
            Execute(db, "UPDATE Setting SET TitleVersion = '26.1.0.0';")
        End Using

        ' Opened again, the probes pass and no upgrade runs a second time.
        Using db = TaxDatabase.Open(ConnectionString)
            Assert.Equal("26.1.0.0", Scalar(db, "SELECT TitleVersion FROM Setting;"))
        End Using
    End Sub

    <Fact>
    Public Sub AFailingViewScriptStopsTheStartAndLeavesNoTransactionOpen()
        Using old As New SqliteConnection(ConnectionString)
            old.Open()
            TaxDatabase.CreateBaseSchema(old)
            Execute(old, "DROP VIEW vwRecipients;")
        End Using

        Dim failure = Assert.Throws(Of InvalidOperationException)(Sub() TaxDatabase.Open(ConnectionString))
        Assert.Contains("vwRecipients", failure.Message)
        Using db As New SqliteConnection(ConnectionString)
            db.Open()
            ' A transaction left open by the failed script would have kept the file locked.
            Execute(db, "CREATE VIEW vwRecipients AS SELECT NULL AS Id;")
        End Using
        TaxDatabase.Open(ConnectionString).Dispose()
    End Sub

    <Fact>
    Public Sub APayerAddedInTheFilerDialogIsStoredWithItsTaxIdEncrypted()
        Using db = TaxDatabase.Open(ConnectionString)
            Dim host As New MdiHostVm(db)
            Dim payer As New FilerVm With {.TaxId = "123456789", .EntityName1 = "Harbor Supply", .AddressLine1 = "1 Main St",
                                           .City = "Austin", .StateOrProvince = "TX", .PostalCode = "78701"}
            Using editor As New Filer(host, payer, Nothing, Filer.EntityTypeEnum.FFiler)
                Assert.Empty(editor.SaveData)
            End Using

            Dim stored As String = Scalar(db, "SELECT b.TaxId FROM Filer f INNER JOIN BusinessEntity b ON b.Id = f.FilerEntityId;").ToString()
            Assert.DoesNotContain("3456789", stored)
            Assert.Equal("12-3456789", DataEncryption.Decrypt(stored))
            Assert.Equal("12-3456789", New FilerVm(host, payer.Id, String.Empty).TaxId)
        End Using
    End Sub

    Private Shared Function Scalar(db As SqliteConnection, sql As String) As Object
        Using command As New SqliteCommand(sql, db)
            Return command.ExecuteScalar()
        End Using
    End Function

    Private Shared Sub Execute(db As SqliteConnection, sql As String)
        Using command As New SqliteCommand(sql, db)
            command.ExecuteNonQuery()
        End Using
    End Sub

End Class
