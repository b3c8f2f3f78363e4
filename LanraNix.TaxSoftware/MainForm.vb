Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.View
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities.View.WinForms

''' <summary>
''' The main window: choose or add a filer, choose a form (1096, 1099-MISC, 1099-S) and work on it
''' in a DataList. The Reports group is filled by AddReportButtons, which MainForm.Reports.vb
''' implements: it adds its buttons to pnlReports and reads the filer chosen from SelectedFilerId.
''' </summary>
Public Class MainForm

    Private ReadOnly _hostVm As MdiHostVm

    Public Sub New(hostVm As MdiHostVm)
        InitializeComponent()
        _hostVm = hostVm
        lblTitle.Text = "LanraNix Tax Software - tax year " & BaseVm.SoftwareTaxYear
        AddReportButtons()
        LoadFilers(0)
    End Sub

    ''' <summary>Adds the report buttons to pnlReports (implemented in MainForm.Reports.vb).</summary>
    Partial Private Sub AddReportButtons()
    End Sub

    ''' <summary>The Id of the filer chosen, or 0 when there is none.</summary>
    Public ReadOnly Property SelectedFilerId As Integer
        Get
            Return If(cboFiler.SelectedValue Is Nothing, 0, CInt(cboFiler.SelectedValue))
        End Get
    End Property

    ''' <summary>The form chosen.</summary>
    Public ReadOnly Property SelectedIrsForm As IrsFormEnum
        Get
            If rbForm1099Misc.Checked Then Return IrsFormEnum.Form1099Misc
            If rbForm1099S.Checked Then Return IrsFormEnum.Form1099S
            Return IrsFormEnum.Form1096
        End Get
    End Property

    ''' <summary>Lists the filers again and chooses filerId (the first filer when it is 0).</summary>
    Private Sub LoadFilers(filerId As Integer)
        cboFiler.DataSource = _hostVm.GetFilers()
        cboFiler.DisplayMember = "Name"
        cboFiler.ValueMember = "Id"
        If filerId > 0 Then cboFiler.SelectedValue = CLng(filerId)
        Dim hasFiler As Boolean = cboFiler.Items.Count > 0
        btnEditFiler.Enabled = hasFiler
        btnStateIds.Enabled = hasFiler
        btnOpen.Enabled = hasFiler
        lblNoFiler.Visible = Not hasFiler
    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Style.ChangeFormColors(Me)
    End Sub

    Private Sub btnAddFiler_Click(sender As Object, e As EventArgs) Handles btnAddFiler.Click
        Dim newFiler As New FilerVm()
        Using editor As New Filer(_hostVm, newFiler, Nothing, Filer.EntityTypeEnum.FFiler)
            If editor.ShowDialog(Me) = DialogResult.OK Then LoadFilers(newFiler.Id)
        End Using
    End Sub

    Private Sub btnEditFiler_Click(sender As Object, e As EventArgs) Handles btnEditFiler.Click
        Dim filerId As Integer = SelectedFilerId
        Using editor As New Filer(_hostVm, New FilerVm(_hostVm, filerId, String.Empty), Nothing, Filer.EntityTypeEnum.FFiler)
            If editor.ShowDialog(Me) = DialogResult.OK Then LoadFilers(filerId)
        End Using
    End Sub

    Private Sub btnStateIds_Click(sender As Object, e As EventArgs) Handles btnStateIds.Click
        Dim chosen As New FilerVm(_hostVm, SelectedFilerId, String.Empty)
        Using editor As New StateId(chosen.Id, chosen.TaxId)
            editor.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        Using forms As New DataList(_hostVm, New FilerVm(_hostVm, SelectedFilerId, String.Empty), SelectedIrsForm)
            forms.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Close()
    End Sub

End Class
