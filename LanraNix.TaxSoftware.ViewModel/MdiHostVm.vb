Imports LanraNix.Utilities
Imports Mono.Data.Sqlite

Namespace ViewModel

    ''' <summary>
    ''' The main window's view model: it owns the open database, which every view model then uses,
    ''' and lists the filers to choose from.
    ''' </summary>
    Public Class MdiHostVm
        Inherits BaseVm

        Public Sub New(databaseConnection As SqliteConnection)
            Connection = databaseConnection
            ConnectionString = databaseConnection.ConnectionString
        End Sub

        ''' <summary>Runs a query of the view and returns its rows.</summary>
        Public Function GetDetails(sql As String) As DataTable
            Return GetTable(sql)
        End Function

        ''' <summary>
        ''' One row per filer: Id and Name (tax id and name as the list shows them), ordered by name.
        ''' </summary>
        Public Function GetFilers() As DataTable
            Dim filers = GetTable("SELECT f.Id, b.TaxId, b.IsTaxIdSSN, b.EntityName1, b.PersNameFirst, b.PersNameLast
                                   FROM Filer f INNER JOIN BusinessEntity b ON b.Id = f.FilerEntityId
                                   ORDER BY b.EntityName1, b.PersNameLast, f.Id;")
            filers.Columns.Add("Name", GetType(String))
            For Each row As DataRow In filers.Rows
                Dim name As String = row("EntityName1").ToString()
                If Not String.IsNullOrEmpty(row("PersNameLast").ToString()) Then
                    name = (row("PersNameFirst").ToString() & " " & row("PersNameLast").ToString()).Trim() & If(name = String.Empty, String.Empty, " - " & name)
                End If
                row("Name") = DataEncryption.Decrypt(row("TaxId").ToString()) & "   " & name
            Next
            Return filers
        End Function

    End Class

End Namespace
