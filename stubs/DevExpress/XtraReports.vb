' Stand-in for the DevExpress report engine, which can't be had here (see README): only the members the
' reports of LanraNix.TaxSoftware.View set, written for this project. The engine is not rebuilt: a report
' keeps its layout as set, fills its data member from its SqlDataSource (FillDataSource) and ShowPreview shows
' the report's title and those rows in a plain window.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.DataAccess.Sql
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraReports.UI

    Public Enum PageBreak
        None
        BeforeBand
        BeforeBandExceptFirstEntry
        AfterBand
    End Enum

    Public Enum GroupUnion
        None
        WithFirstDetail
    End Enum

    Public Enum GroupFooterUnion
        None
        WithLastDetail
    End Enum

    Public Enum XRColumnSortOrder
        Ascending
    End Enum

    Public Enum SummaryRunning
        None
        Group
    End Enum

    ''' <summary>Binds a control property to an expression over the data member's fields.</summary>
    Public Class ExpressionBinding
        Public Sub New(eventName As String, propertyName As String, expression As String)
            Me.EventName = eventName
            Me.PropertyName = propertyName
            Me.Expression = expression
        End Sub

        Public Property EventName As String
        Public Property PropertyName As String
        Public Property Expression As String
    End Class

    Public Class StylePriority
        Public Property UseFont As Boolean = True
        Public Property UseTextAlignment As Boolean = True
    End Class

    Public Class XRSummary
        Public Property Running As SummaryRunning
    End Class

    Public Class GroupField
        Public Sub New(fieldName As String, sortOrder As XRColumnSortOrder)
            Me.FieldName = fieldName
            Me.SortOrder = sortOrder
        End Sub

        Public Property FieldName As String
        Public Property SortOrder As XRColumnSortOrder
    End Class

    Public Class XRControl
        Inherits Component

        Public Property Name As String
        Public Property Text As String
        Public Property TextFormatString As String
        Public Property TextAlignment As TextAlignment
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property LocationFloat As PointFloat
        Public Property SizeF As SizeF
        Public Property Padding As PaddingInfo
        Public Property Borders As BorderSide
        Public Property BorderColor As Color
        Public Property BorderDashStyle As BorderDashStyle
        Public Property BorderWidth As Single
        Public Property CanGrow As Boolean = True
        Public Property CanShrink As Boolean
        Public Property Multiline As Boolean
        Public Property KeepTogether As Boolean
        Public Property Visible As Boolean = True
        Public ReadOnly Property StylePriority As New StylePriority()
        Public ReadOnly Property ExpressionBindings As New List(Of ExpressionBinding)()
        Public ReadOnly Property Controls As New List(Of XRControl)()
    End Class

    Public Class XRLabel
        Inherits XRControl

        Public Property Summary As XRSummary
    End Class

    Public Class XRPageInfo
        Inherits XRControl
    End Class

    Public Class XRPanel
        Inherits XRControl
    End Class

    Public Class XRShape
        Inherits XRControl

        Public Property Angle As Integer
        Public Property LineWidth As Integer = 1
        Public Property Shape As Shape.ShapeLine
    End Class

    Public Class XRTable
        Inherits XRControl
        Implements ISupportInitialize

        Public ReadOnly Property Rows As New List(Of XRTableRow)()

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XRTableRow
        Inherits XRControl

        Public ReadOnly Property Cells As New List(Of XRTableCell)()
        Public Property Weight As Double
    End Class

    Public Class XRTableCell
        Inherits XRControl

        Public Property Weight As Double
    End Class

    Public Class MultiColumn
        Public Property ColumnSpacing As Single
    End Class

    Public Class Band
        Inherits XRControl

        Public Property HeightF As Single
        Public Property PageBreak As PageBreak
        Public Property Expanded As Boolean = True
    End Class

    Public Class DetailBand
        Inherits Band

        Public ReadOnly Property MultiColumn As New MultiColumn()
    End Class

    Public Class TopMarginBand
        Inherits Band
    End Class

    Public Class BottomMarginBand
        Inherits Band
    End Class

    Public Class PageHeaderBand
        Inherits Band
    End Class

    Public Class PageFooterBand
        Inherits Band
    End Class

    Public Class GroupHeaderBand
        Inherits Band

        Public ReadOnly Property GroupFields As New List(Of GroupField)()
        Public Property GroupUnion As GroupUnion
        Public Property RepeatEveryPage As Boolean
    End Class

    Public Class GroupFooterBand
        Inherits Band

        Public Property GroupUnion As GroupFooterUnion
    End Class

    ''' <summary>
    ''' A report: its bands, the components it stores (its SqlDataSource), and the rows of its data member.
    ''' </summary>
    Public Class XtraReport
        Inherits Band
        Implements ISupportInitialize

        Public ReadOnly Property Bands As New List(Of Band)()
        Public ReadOnly Property ComponentStorage As New List(Of IComponent)()
        Public Property DisplayName As String
        Public Property Margins As Printing.Margins
        Public Property Version As String

        ''' <summary>The query (or result schema view) of the stored SqlDataSource to read; when not set, its first.</summary>
        Public Property DataMember As String

        ''' <summary>Keeps the rows that meet this criterion, e.g. "[COMPFEDID] = 3".</summary>
        Public Property FilterString As String

        ''' <summary>The rows FillDataSource read (stand-in's own member).</summary>
        Public ReadOnly Property Rows As DataView

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Runs the data member's query and keeps the rows that meet FilterString.</summary>
        Public Sub FillDataSource()
            Dim source As SqlDataSource = ComponentStorage.OfType(Of SqlDataSource)().FirstOrDefault()
            If source Is Nothing Then Throw New InvalidOperationException("The report " & ReportName & " has no SqlDataSource.")
            Dim member As String = If(String.IsNullOrEmpty(DataMember), source.DefaultDataMember, DataMember)
            _Rows = New DataView(source.Fill(member))
            _Rows.RowFilter = If(FilterString, String.Empty)
        End Sub

        ''' <summary>The report's title: its display name, and the fixed texts of its page header.</summary>
        Friend ReadOnly Property Title As String
            Get
                Dim headerTexts = Bands.OfType(Of PageHeaderBand)().
                    SelectMany(Function(band) band.Controls).OfType(Of XRLabel)().
                    Where(Function(label) Not String.IsNullOrEmpty(label.Text)).Select(Function(label) label.Text)
                Return String.Join(" - ", {ReportName}.Concat(headerTexts))
            End Get
        End Property

        ''' <summary>Fills the report and shows its title and rows in a window.</summary>
        Public Sub ShowPreview()
            FillDataSource()
            Dim window As New Form With {.Text = Title, .Width = 900, .Height = 600}
            Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
                .DataSource = Rows}
            Dim heading As New Label With {.Dock = DockStyle.Top, .Text = Title & " (" & Rows.Count & " rows)",
                .Height = 30, .Font = New Font(SystemFonts.DefaultFont.FontFamily, 11.0!, FontStyle.Bold)}
            window.Controls.Add(grid)
            window.Controls.Add(heading)
            AddHandler window.FormClosed, Sub() Me.Dispose()
            window.Show()
        End Sub

        Private ReadOnly Property ReportName As String
            Get
                If Not String.IsNullOrEmpty(DisplayName) Then Return DisplayName
                If Not String.IsNullOrEmpty(Name) Then Return Name
                Return Me.GetType().Name
            End Get
        End Property
    End Class

End Namespace
