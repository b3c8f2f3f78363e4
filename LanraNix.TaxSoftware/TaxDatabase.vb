Imports System.IO
Imports LanraNix.Utilities
Imports Mono.Data.Sqlite

''' <summary>
''' The program's SQLite database. Open creates the tables of a new database from the base
''' schema shipped with the program (Database/TaxSoftware.sql), runs each of QueryBuilder's
''' upgrades whose probe fails, runs the statements kept up to date at every start, and then
''' QueryBuilder's view scripts.
''' </summary>
Public Module TaxDatabase

    ''' <summary>The name of the connection string in the program's configuration.</summary>
    Public Const ConnectionName As String = "TaxSoftware_2026"

    Private Const SchemaResource As String = "LanraNix.TaxSoftware.TaxSoftware.sql"

    ''' <summary>
    ''' Each upgrade with its probe: the probe fails on a schema the upgrade has not reached yet.
    ''' Upgrades without a probe of their own are probed by selecting the first column they add.
    ''' </summary>
    Private ReadOnly Upgrades As (Probe As String, Scripts As String())() = {
        (QueryBuilder.IsExistedVersion(), {QueryBuilder.CreateTitleVersionInSetting()}),
        (QueryBuilder.IsExistedOptionToEfile(), {QueryBuilder.CreateOptionToEfilePreparer()}),
        (QueryBuilder.CheckDeadlineTable(), {QueryBuilder.CreateFilingDeadlineTable(), QueryBuilder.FillUpDeadLines()}),
        (QueryBuilder.ChecktopDomainTable(), {QueryBuilder.CreateTopDomainListTable()}),
        (QueryBuilder.Check1099Gtable(), {QueryBuilder.AddD2StoTable1099G()}),
        (QueryBuilder.Check1099PatrTable(), {QueryBuilder.ModifiedTable1099Patr(), QueryBuilder.DeleteDupTransaction1099Patr()}),
        (QueryBuilder.CheckExportTable(), {QueryBuilder.CreateExportPayer()}),
        (ColumnProbe("SoftwareProductKey", "IsAvailableQA"), {QueryBuilder.AddQaColumn()}),
        (ColumnProbe("IrsFormData1099G", "AmtFamilyLeave"), {QueryBuilder.AddNewFieldToTable1099G()}),
        (ColumnProbe("IrsFormData1099Misc", "AmtCashTips"), {QueryBuilder.AddNewFieldsToTable1099Misc()}),
        (ColumnProbe("IrsFormData1099Nec", "AmtCashTips"), {QueryBuilder.AddNewFieldsToTable1099Nec()}),
        (ColumnProbe("IrsFormData1099R", "IsTrumpAccount"), {QueryBuilder.AddNewFieldToTable1099R()}),
        (ColumnProbe("IrsFormData1099S", "AmtCashProceeds"), {QueryBuilder.AddNewFieldToTable1099S()}),
        (ColumnProbe("IrsFormDataW2", "TTOC1"), {QueryBuilder.AddNewFieldsToTableW2()}),
        (ColumnProbe("IrsFormDataW2c", "TTOC1Reported"), {QueryBuilder.AddNewFieldsToTableW2C()})}

    ''' <summary>Statements that leave an up-to-date database as it is, run at every start.</summary>
    Private ReadOnly EveryStart As String() = {
        QueryBuilder.CreateTemp1099StotalsTable(), QueryBuilder.CreateTempEfileList(), QueryBuilder.ResetBusinessEntityExport(),
        QueryBuilder.UpdateFedIdList(), QueryBuilder.RemoveDelawareDirectStateFiling(), QueryBuilder.UpdateEfile4Biz()}

    Private ReadOnly ViewScripts As String() = {
        QueryBuilder.UpdateViewTempFilers(), QueryBuilder.ModifyViewFilers(), QueryBuilder.ModifyViewRecipients(),
        QueryBuilder.ModifyViewExcelErrors(), QueryBuilder.CreateView1094C(),
        QueryBuilder.ModifyViewDetails1098(), QueryBuilder.ModifyViewDetails1098E(), QueryBuilder.ModifyViewDetails1098T(),
        QueryBuilder.ModifyViewDetails1099A(), QueryBuilder.ModifyViewDetails1099B(), QueryBuilder.ModifyViewDetails1099C(),
        QueryBuilder.ModifyViewDetails1099Div(), QueryBuilder.ModifyViewDetails1099G(), QueryBuilder.ModifyViewDetails1099Int(),
        QueryBuilder.ModifyViewDetails1099Misc(), QueryBuilder.ModifyViewDetails1099Nec(), QueryBuilder.ModifyViewDetails1099Patr(),
        QueryBuilder.ModifyViewDetails1099R(), QueryBuilder.ModifyViewDetails1099S(), QueryBuilder.ModifyViewDetails5498(),
        QueryBuilder.ModifyViewDetailsW2G(), QueryBuilder.ModifyViewDetailsW2(), QueryBuilder.ModifyViewDetailsW2C(),
        QueryBuilder.ModifyViewTotals1098(), QueryBuilder.ModifyViewTotals1098E(), QueryBuilder.ModifyViewTotals1098T(),
        QueryBuilder.ModifyViewTotals1099A(), QueryBuilder.ModifyViewTotals1099B(), QueryBuilder.ModifyViewTotals1099C(),
        QueryBuilder.ModifyViewTotals1099Div(), QueryBuilder.ModifyViewTotals1099G(), QueryBuilder.ModifyViewTotals1099Int(),
        QueryBuilder.ModifyViewTotals1099Misc(), QueryBuilder.ModifyViewTotals1099Nec(), QueryBuilder.ModifyViewTotals1099Patr(),
        QueryBuilder.ModifyViewTotals1099R(), QueryBuilder.ModifyViewTotals1099S(), QueryBuilder.ModifyViewTotals5498(),
        QueryBuilder.ModifyViewTotalsW2G()}

    ''' <summary>
    ''' Opens the database the connection string names and brings it up to date; a database
    ''' without tables (a new file) first gets the base schema.
    ''' </summary>
    Public Function Open(connectionString As String) As SqliteConnection
        Dim connection As New SqliteConnection(connectionString)
        connection.Open()
        Try
            If CInt(Scalar(connection, "SELECT COUNT(1) FROM sqlite_master WHERE type = 'table' AND name = 'BusinessEntity';")) = 0 Then
                CreateBaseSchema(connection)
            End If
            Upgrade(connection)
        Catch
            connection.Dispose()
            Throw
        End Try
        Return connection
    End Function

    ''' <summary>The base schema script shipped with the program.</summary>
    Public Function BaseSchemaScript() As String
        Using stream = GetType(TaxDatabase).Assembly.GetManifestResourceStream(SchemaResource)
            Using reader As New StreamReader(stream)
                Return reader.ReadToEnd()
            End Using
        End Using
    End Function

    ''' <summary>Runs the base schema script, in one transaction, on an empty database.</summary>
    Public Sub CreateBaseSchema(connection As SqliteConnection)
        Using transaction = connection.BeginTransaction()
            Run(connection, BaseSchemaScript())
            transaction.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Applies every upgrade whose probe fails, the every-start statements and the view scripts.
    ''' </summary>
    Public Sub Upgrade(connection As SqliteConnection)
        For Each upgradeStep In Upgrades
            If Not ProbeFails(connection, upgradeStep.Probe) Then Continue For
            For Each script As String In upgradeStep.Scripts
                RunScript(connection, script)
            Next
        Next
        For Each script As String In EveryStart.Concat(ViewScripts)
            RunScript(connection, script)
        Next
    End Sub

    Private Function ColumnProbe(table As String, column As String) As String
        Return "SELECT " & column & " FROM " & table & " LIMIT 0;"
    End Function

    Private Function ProbeFails(connection As SqliteConnection, probe As String) As Boolean
        Try
            Using command As New SqliteCommand(probe, connection)
                command.ExecuteReader().Dispose()
            End Using
            Return False
        Catch ex As SqliteException
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Runs one of QueryBuilder's scripts. A script that fails inside its own BEGIN TRANSACTION
    ''' leaves that transaction open, so it is rolled back before the fault is passed on.
    ''' </summary>
    Private Sub RunScript(connection As SqliteConnection, script As String)
        If String.IsNullOrWhiteSpace(script) Then Return
        Try
            Run(connection, script)
        Catch ex As SqliteException
            Try
                Run(connection, "ROLLBACK;")
            Catch noTransaction As SqliteException
                ' The script failed outside a transaction of its own.
            End Try
            Throw New InvalidOperationException("The database could not be brought up to date: " & ex.Message & Environment.NewLine & script, ex)
        End Try
    End Sub

    Private Sub Run(connection As SqliteConnection, sql As String)
        Using command As New SqliteCommand(sql, connection)
            command.ExecuteNonQuery()
        End Using
    End Sub

    Private Function Scalar(connection As SqliteConnection, sql As String) As Object
        Using command As New SqliteCommand(sql, connection)
            Return command.ExecuteScalar()
        End Using
    End Function

End Module
