Imports System.Text.RegularExpressions
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities.View.WinForms

''' <summary>
''' The payer's state ID list (table PayerStateId): one state ID for each state code, which the
''' forms fill in from the state code (StateCodeVm.GetStateByStateCode).
''' </summary>
Public Class StateId

    Private ReadOnly _payerId As Integer

    Public Sub New(payerId As Integer, taxId As String)
        InitializeComponent()
        _payerId = payerId
        lblPayer.Text = "State IDs of payer " & taxId
        Dim states As New DataTable()
        states.Columns.Add("StateCode", GetType(String))
        states.Columns.Add("StateID", GetType(String))
        For Each row As DataRow In BaseVm.GetTable("SELECT StateCode, StateID FROM PayerStateId WHERE FilerId = @FilerId ORDER BY StateCode;", "@FilerId", payerId).Rows
            states.Rows.Add(row("StateCode").ToString(), row("StateID").ToString())
        Next
        dgvStates.DataSource = states
        dgvStates.Columns("StateCode").HeaderText = "State code"
        dgvStates.Columns("StateID").HeaderText = "State ID"
    End Sub

    ''' <summary>The rows shown, as state code and state ID, empty rows left out.</summary>
    Public ReadOnly Property StateIds As DataTable
        Get
            Return CType(dgvStates.DataSource, DataTable)
        End Get
    End Property

    ''' <summary>
    ''' Replaces the payer's list with the rows shown. Returns the faults found (a state code that
    ''' is not a state, a state listed twice, a missing ID); with faults nothing is stored.
    ''' </summary>
    Public Function SaveStateIds() As List(Of String)
        dgvStates.EndEdit()
        BindingContext(dgvStates.DataSource).EndCurrentEdit()
        Dim errors As New List(Of String)
        Dim codes As New List(Of String)
        Dim rows = StateIds.Rows.Cast(Of DataRow)().Where(Function(row) row.RowState <> DataRowState.Deleted AndAlso
            Not (String.IsNullOrWhiteSpace(row("StateCode").ToString()) AndAlso String.IsNullOrWhiteSpace(row("StateID").ToString()))).ToList()
        For Each row In rows
            Dim code As String = row("StateCode").ToString().Trim().ToUpper()
            If Not Regex.IsMatch(code, "\A[A-Z]{2}\z") OrElse BaseVm.ExecuteScalar("SELECT StateOrProvinceCode FROM lkupStateOrProvince WHERE StateOrProvinceCode = @Code;", "@Code", code) Is Nothing Then
                errors.Add("'" & code & "' is not a state code.")
            ElseIf codes.Contains(code) Then
                errors.Add(code & " is listed more than once.")
            End If
            If String.IsNullOrWhiteSpace(row("StateID").ToString()) Then errors.Add("Enter the state ID for " & code & ".")
            codes.Add(code)
        Next
        If errors.Count > 0 Then Return errors

        Using transaction = BaseVm.Connection.BeginTransaction()
            BaseVm.ExecuteNonQuery("DELETE FROM PayerStateId WHERE FilerId = @FilerId;", "@FilerId", _payerId)
            For Each row In rows
                BaseVm.ExecuteNonQuery("INSERT INTO PayerStateId (FilerId, StateCode, StateID) VALUES (@FilerId, @StateCode, @StateID);",
                                       "@FilerId", _payerId, "@StateCode", row("StateCode").ToString().Trim().ToUpper(),
                                       "@StateID", row("StateID").ToString().Trim().ToUpper())
            Next
            transaction.Commit()
        End Using
        Return errors
    End Function

    Private Sub StateId_Load(sender As Object, e As EventArgs) Handles Me.Load
        Style.ChangeFormColors(Me)
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim errors = SaveStateIds()
        If errors.Count = 0 Then
            DialogResult = DialogResult.OK
        Else
            MsgBox(String.Join(Environment.NewLine, errors), MsgBoxStyle.Exclamation, "State ID")
        End If
    End Sub

End Class
