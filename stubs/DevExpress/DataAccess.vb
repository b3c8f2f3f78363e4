' Stand-in for the DevExpress data access library, which can't be had here (see README): only the members
' the reports of LanraNix.TaxSoftware.View set, written for this project. A SqlDataSource reads the program's
' SQLite database (Mono.Data.Sqlite) through the connection string its ConnectionName names in the program's configuration.
' ResultSchemaSerializable holds the result schema as plain XML:
'   <DataSet Name="..."><View Name="data member"><Field Name="column" />...</View>...</DataSet>
' A data member is read by its CustomSqlQuery's SQL; otherwise the schema's fields of that view (or, without
' them, the SelectQuery's columns) are selected from the query's table, or from the view of that name.
Imports System.ComponentModel
Imports System.Configuration
Imports System.Xml.Linq
Imports Mono.Data.Sqlite

Namespace DevExpress.DataAccess.Sql

    Public MustInherit Class SqlQuery
        Public Property Name As String
    End Class

    Public Class CustomSqlQuery
        Inherits SqlQuery

        Public Property Sql As String
    End Class

    Public Class Table
        Public Property Name As String
    End Class

    Public Class ColumnExpression
        Public Property ColumnName As String
        Public Property Table As Table
    End Class

    Public Class Column
        Public Property Expression As ColumnExpression
    End Class

    Public Class SelectQuery
        Inherits SqlQuery

        Public ReadOnly Property Columns As New List(Of Column)()
        Public ReadOnly Property Tables As New List(Of Table)()
    End Class

    Public Class SqlDataSource
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ConnectionName As String
        Public Property Name As String
        Public ReadOnly Property Queries As New List(Of SqlQuery)()
        Public Property ResultSchemaSerializable As String

        ''' <summary>The first view of the result schema, or else the first query (stand-in's own member).</summary>
        Friend ReadOnly Property DefaultDataMember As String
            Get
                Dim view = SchemaViews().FirstOrDefault()
                If view IsNot Nothing Then Return view.Attribute("Name").Value
                Return Queries.Select(Function(query) query.Name).FirstOrDefault()
            End Get
        End Property

        ''' <summary>Runs the data member's query on the database and returns its rows (stand-in's own member).</summary>
        Friend Function Fill(dataMember As String) As DataTable
            Dim settings As ConnectionStringSettings = ConfigurationManager.ConnectionStrings(ConnectionName)
            If settings Is Nothing Then
                Throw New InvalidOperationException("The connection " & ConnectionName & " is not in the program's configuration.")
            End If
            Dim table As New DataTable(dataMember)
            Using connection As New SqliteConnection(settings.ConnectionString)
                connection.Open()
                Using command As New SqliteCommand(QueryText(dataMember), connection), reader As SqliteDataReader = command.ExecuteReader()
                    Dim rows As New List(Of Object())()
                    While reader.Read()
                        Dim values(reader.FieldCount - 1) As Object
                        reader.GetValues(values)
                        rows.Add(values)
                    End While
                    For index As Integer = 0 To reader.FieldCount - 1
                        Dim column As Integer = index
                        table.Columns.Add(reader.GetName(column), ColumnType(rows.Select(Function(values) values(column))))
                    Next
                    For Each values As Object() In rows
                        table.Rows.Add(values)
                    Next
                End Using
            End Using
            Return table
        End Function

        ''' <summary>
        ''' A column's type from the values read: SQLite types each value, not the column (an amount
        ''' column holds integers and reals), so whole numbers and reals together make Double.
        ''' </summary>
        Private Shared Function ColumnType(values As IEnumerable(Of Object)) As Type
            Dim types As List(Of Type) = values.Where(Function(value) Not IsDBNull(value)).Select(Function(value) value.GetType()).Distinct().ToList()
            If types.Count = 1 Then Return types(0)
            If types.Count = 2 AndAlso types.Contains(GetType(Long)) AndAlso types.Contains(GetType(Double)) Then Return GetType(Double)
            Return GetType(String)
        End Function

        Private Function QueryText(dataMember As String) As String
            Dim query As SqlQuery = Queries.FirstOrDefault(Function(q) q.Name = dataMember)
            Dim custom As CustomSqlQuery = TryCast(query, CustomSqlQuery)
            If custom IsNot Nothing Then Return custom.Sql

            Dim selectQuery As SelectQuery = TryCast(query, SelectQuery)
            Dim fields As List(Of String) = SchemaViews().
                Where(Function(view) view.Attribute("Name").Value = dataMember).
                SelectMany(Function(view) view.Elements("Field")).
                Select(Function(field) field.Attribute("Name").Value).ToList()
            If fields.Count = 0 AndAlso selectQuery IsNot Nothing Then
                fields = selectQuery.Columns.Select(Function(column) column.Expression.ColumnName).ToList()
            End If
            If fields.Count = 0 Then
                Throw New InvalidOperationException("The data source " & Name & " has no query or schema for " & dataMember & ".")
            End If
            Dim source As String = If(selectQuery IsNot Nothing AndAlso selectQuery.Tables.Count > 0, selectQuery.Tables(0).Name, dataMember)
            Return "SELECT " & String.Join(", ", fields.Select(AddressOf Quote)) & " FROM " & Quote(source)
        End Function

        Private Function SchemaViews() As IEnumerable(Of XElement)
            If String.IsNullOrEmpty(ResultSchemaSerializable) Then Return Enumerable.Empty(Of XElement)()
            Return XElement.Parse(ResultSchemaSerializable).Elements("View")
        End Function

        Private Shared Function Quote(identifier As String) As String
            Return """" & identifier.Replace("""", """""") & """"
        End Function
    End Class

End Namespace
