<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DataList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblFiler = New System.Windows.Forms.Label()
        Me.lblFilingMethod = New System.Windows.Forms.Label()
        Me.cbGetEfile = New System.Windows.Forms.ComboBox()
        Me.btnAddRecipient = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlLists = New System.Windows.Forms.Panel()
        Me.lblReady = New System.Windows.Forms.Label()
        Me.dgvRecipFormsReadyForFiling = New System.Windows.Forms.DataGridView()
        Me.lblNotReady = New System.Windows.Forms.Label()
        Me.dgvRecipFormsNotReadyForFiling = New System.Windows.Forms.DataGridView()
        Me.pnlForm = New System.Windows.Forms.Panel()
        Me.pnlTop.SuspendLayout()
        Me.pnlLists.SuspendLayout()
        CType(Me.dgvRecipFormsReadyForFiling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRecipFormsNotReadyForFiling, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblFiler)
        Me.pnlTop.Controls.Add(Me.lblFilingMethod)
        Me.pnlTop.Controls.Add(Me.cbGetEfile)
        Me.pnlTop.Controls.Add(Me.btnAddRecipient)
        Me.pnlTop.Controls.Add(Me.btnSave)
        Me.pnlTop.Controls.Add(Me.btnDelete)
        Me.pnlTop.Controls.Add(Me.btnClose)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1320, 44)
        '
        'lblFiler
        '
        Me.lblFiler.AutoEllipsis = True
        Me.lblFiler.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblFiler.Location = New System.Drawing.Point(8, 13)
        Me.lblFiler.Name = "lblFiler"
        Me.lblFiler.Size = New System.Drawing.Size(420, 20)
        '
        'lblFilingMethod
        '
        Me.lblFilingMethod.AutoSize = True
        Me.lblFilingMethod.Location = New System.Drawing.Point(440, 15)
        Me.lblFilingMethod.Name = "lblFilingMethod"
        Me.lblFilingMethod.Text = "Filing method:"
        '
        'cbGetEfile
        '
        Me.cbGetEfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGetEfile.Items.AddRange(New Object() {"All", "E-File", "Paper"})
        Me.cbGetEfile.Location = New System.Drawing.Point(540, 11)
        Me.cbGetEfile.Name = "cbGetEfile"
        Me.cbGetEfile.Size = New System.Drawing.Size(110, 24)
        '
        'btnAddRecipient
        '
        Me.btnAddRecipient.Location = New System.Drawing.Point(680, 8)
        Me.btnAddRecipient.Name = "btnAddRecipient"
        Me.btnAddRecipient.Size = New System.Drawing.Size(130, 28)
        Me.btnAddRecipient.Text = "Add Recipient..."
        '
        'btnSave
        '
        Me.btnSave.Enabled = False
        Me.btnSave.Location = New System.Drawing.Point(820, 8)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(100, 28)
        Me.btnSave.Text = "Save"
        '
        'btnDelete
        '
        Me.btnDelete.Enabled = False
        Me.btnDelete.Location = New System.Drawing.Point(930, 8)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(100, 28)
        Me.btnDelete.Text = "Delete"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(1040, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 28)
        Me.btnClose.Text = "Close"
        '
        'pnlLists
        '
        Me.pnlLists.Controls.Add(Me.lblReady)
        Me.pnlLists.Controls.Add(Me.dgvRecipFormsReadyForFiling)
        Me.pnlLists.Controls.Add(Me.lblNotReady)
        Me.pnlLists.Controls.Add(Me.dgvRecipFormsNotReadyForFiling)
        Me.pnlLists.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLists.Name = "pnlLists"
        Me.pnlLists.Size = New System.Drawing.Size(360, 656)
        '
        'lblReady
        '
        Me.lblReady.AutoSize = True
        Me.lblReady.Location = New System.Drawing.Point(8, 6)
        Me.lblReady.Name = "lblReady"
        Me.lblReady.Text = "Forms ready for filing"
        '
        'dgvRecipFormsReadyForFiling
        '
        Me.dgvRecipFormsReadyForFiling.AllowUserToAddRows = False
        Me.dgvRecipFormsReadyForFiling.AllowUserToDeleteRows = False
        Me.dgvRecipFormsReadyForFiling.Location = New System.Drawing.Point(8, 26)
        Me.dgvRecipFormsReadyForFiling.MultiSelect = False
        Me.dgvRecipFormsReadyForFiling.Name = "dgvRecipFormsReadyForFiling"
        Me.dgvRecipFormsReadyForFiling.ReadOnly = True
        Me.dgvRecipFormsReadyForFiling.RowHeadersVisible = False
        Me.dgvRecipFormsReadyForFiling.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRecipFormsReadyForFiling.Size = New System.Drawing.Size(344, 300)
        '
        'lblNotReady
        '
        Me.lblNotReady.AutoSize = True
        Me.lblNotReady.Location = New System.Drawing.Point(8, 334)
        Me.lblNotReady.Name = "lblNotReady"
        Me.lblNotReady.Text = "Recipients without this form"
        '
        'dgvRecipFormsNotReadyForFiling
        '
        Me.dgvRecipFormsNotReadyForFiling.AllowUserToAddRows = False
        Me.dgvRecipFormsNotReadyForFiling.AllowUserToDeleteRows = False
        Me.dgvRecipFormsNotReadyForFiling.Location = New System.Drawing.Point(8, 354)
        Me.dgvRecipFormsNotReadyForFiling.MultiSelect = False
        Me.dgvRecipFormsNotReadyForFiling.Name = "dgvRecipFormsNotReadyForFiling"
        Me.dgvRecipFormsNotReadyForFiling.ReadOnly = True
        Me.dgvRecipFormsNotReadyForFiling.RowHeadersVisible = False
        Me.dgvRecipFormsNotReadyForFiling.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRecipFormsNotReadyForFiling.Size = New System.Drawing.Size(344, 292)
        '
        'pnlForm
        '
        Me.pnlForm.AutoScroll = True
        Me.pnlForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlForm.Name = "pnlForm"
        '
        'DataList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1320, 700)
        Me.Controls.Add(Me.pnlForm)
        Me.Controls.Add(Me.pnlLists)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "DataList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlLists.ResumeLayout(False)
        Me.pnlLists.PerformLayout()
        CType(Me.dgvRecipFormsReadyForFiling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRecipFormsNotReadyForFiling, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblFiler As System.Windows.Forms.Label
    Friend WithEvents lblFilingMethod As System.Windows.Forms.Label
    Public WithEvents cbGetEfile As System.Windows.Forms.ComboBox
    Public WithEvents btnAddRecipient As System.Windows.Forms.Button
    Public WithEvents btnSave As System.Windows.Forms.Button
    Public WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pnlLists As System.Windows.Forms.Panel
    Friend WithEvents lblReady As System.Windows.Forms.Label
    Public WithEvents dgvRecipFormsReadyForFiling As System.Windows.Forms.DataGridView
    Friend WithEvents lblNotReady As System.Windows.Forms.Label
    Public WithEvents dgvRecipFormsNotReadyForFiling As System.Windows.Forms.DataGridView
    Friend WithEvents pnlForm As System.Windows.Forms.Panel
End Class
