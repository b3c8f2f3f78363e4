<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainForm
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
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.grpFiler = New System.Windows.Forms.GroupBox()
        Me.cboFiler = New System.Windows.Forms.ComboBox()
        Me.lblNoFiler = New System.Windows.Forms.Label()
        Me.btnAddFiler = New System.Windows.Forms.Button()
        Me.btnEditFiler = New System.Windows.Forms.Button()
        Me.btnStateIds = New System.Windows.Forms.Button()
        Me.grpForm = New System.Windows.Forms.GroupBox()
        Me.rbForm1096 = New System.Windows.Forms.RadioButton()
        Me.rbForm1099Misc = New System.Windows.Forms.RadioButton()
        Me.rbForm1099S = New System.Windows.Forms.RadioButton()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.grpReports = New System.Windows.Forms.GroupBox()
        Me.pnlReports = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.grpFiler.SuspendLayout()
        Me.grpForm.SuspendLayout()
        Me.grpReports.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(12, 12)
        Me.lblTitle.Name = "lblTitle"
        '
        'grpFiler
        '
        Me.grpFiler.Controls.Add(Me.cboFiler)
        Me.grpFiler.Controls.Add(Me.lblNoFiler)
        Me.grpFiler.Controls.Add(Me.btnAddFiler)
        Me.grpFiler.Controls.Add(Me.btnEditFiler)
        Me.grpFiler.Controls.Add(Me.btnStateIds)
        Me.grpFiler.Location = New System.Drawing.Point(12, 50)
        Me.grpFiler.Name = "grpFiler"
        Me.grpFiler.Size = New System.Drawing.Size(560, 110)
        Me.grpFiler.Text = "Filer (payer)"
        '
        'cboFiler
        '
        Me.cboFiler.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFiler.Location = New System.Drawing.Point(12, 26)
        Me.cboFiler.Name = "cboFiler"
        Me.cboFiler.Size = New System.Drawing.Size(536, 24)
        '
        'lblNoFiler
        '
        Me.lblNoFiler.AutoSize = True
        Me.lblNoFiler.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblNoFiler.Location = New System.Drawing.Point(12, 54)
        Me.lblNoFiler.Name = "lblNoFiler"
        Me.lblNoFiler.Text = "There is no filer yet: add one to start."
        '
        'btnAddFiler
        '
        Me.btnAddFiler.Location = New System.Drawing.Point(12, 72)
        Me.btnAddFiler.Name = "btnAddFiler"
        Me.btnAddFiler.Size = New System.Drawing.Size(130, 28)
        Me.btnAddFiler.Text = "Add Filer..."
        '
        'btnEditFiler
        '
        Me.btnEditFiler.Location = New System.Drawing.Point(150, 72)
        Me.btnEditFiler.Name = "btnEditFiler"
        Me.btnEditFiler.Size = New System.Drawing.Size(130, 28)
        Me.btnEditFiler.Text = "Edit Filer..."
        '
        'btnStateIds
        '
        Me.btnStateIds.Location = New System.Drawing.Point(288, 72)
        Me.btnStateIds.Name = "btnStateIds"
        Me.btnStateIds.Size = New System.Drawing.Size(130, 28)
        Me.btnStateIds.Text = "State IDs..."
        '
        'grpForm
        '
        Me.grpForm.Controls.Add(Me.rbForm1096)
        Me.grpForm.Controls.Add(Me.rbForm1099Misc)
        Me.grpForm.Controls.Add(Me.rbForm1099S)
        Me.grpForm.Controls.Add(Me.btnOpen)
        Me.grpForm.Location = New System.Drawing.Point(12, 170)
        Me.grpForm.Name = "grpForm"
        Me.grpForm.Size = New System.Drawing.Size(560, 130)
        Me.grpForm.Text = "Form"
        '
        'rbForm1096
        '
        Me.rbForm1096.AutoSize = True
        Me.rbForm1096.Checked = True
        Me.rbForm1096.Location = New System.Drawing.Point(12, 24)
        Me.rbForm1096.Name = "rbForm1096"
        Me.rbForm1096.Text = "1096 - Annual Summary and Transmittal of U.S. Information Returns"
        '
        'rbForm1099Misc
        '
        Me.rbForm1099Misc.AutoSize = True
        Me.rbForm1099Misc.Location = New System.Drawing.Point(12, 48)
        Me.rbForm1099Misc.Name = "rbForm1099Misc"
        Me.rbForm1099Misc.Text = "1099-MISC - Miscellaneous Information"
        '
        'rbForm1099S
        '
        Me.rbForm1099S.AutoSize = True
        Me.rbForm1099S.Location = New System.Drawing.Point(12, 72)
        Me.rbForm1099S.Name = "rbForm1099S"
        Me.rbForm1099S.Text = "1099-S - Proceeds From Real Estate Transactions"
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(418, 92)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(130, 28)
        Me.btnOpen.Text = "Open"
        '
        'grpReports
        '
        Me.grpReports.Controls.Add(Me.pnlReports)
        Me.grpReports.Location = New System.Drawing.Point(12, 310)
        Me.grpReports.Name = "grpReports"
        Me.grpReports.Size = New System.Drawing.Size(560, 90)
        Me.grpReports.Text = "Reports"
        '
        'pnlReports
        '
        Me.pnlReports.Location = New System.Drawing.Point(10, 22)
        Me.pnlReports.Name = "pnlReports"
        Me.pnlReports.Size = New System.Drawing.Size(540, 60)
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(442, 410)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(130, 28)
        Me.btnExit.Text = "Exit"
        '
        'MainForm
        '
        Me.AcceptButton = Me.btnOpen
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 450)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.grpFiler)
        Me.Controls.Add(Me.grpForm)
        Me.Controls.Add(Me.grpReports)
        Me.Controls.Add(Me.btnExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LanraNix Tax Software"
        Me.grpFiler.ResumeLayout(False)
        Me.grpFiler.PerformLayout()
        Me.grpForm.ResumeLayout(False)
        Me.grpForm.PerformLayout()
        Me.grpReports.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents grpFiler As System.Windows.Forms.GroupBox
    Public WithEvents cboFiler As System.Windows.Forms.ComboBox
    Friend WithEvents lblNoFiler As System.Windows.Forms.Label
    Public WithEvents btnAddFiler As System.Windows.Forms.Button
    Public WithEvents btnEditFiler As System.Windows.Forms.Button
    Public WithEvents btnStateIds As System.Windows.Forms.Button
    Friend WithEvents grpForm As System.Windows.Forms.GroupBox
    Public WithEvents rbForm1096 As System.Windows.Forms.RadioButton
    Public WithEvents rbForm1099Misc As System.Windows.Forms.RadioButton
    Public WithEvents rbForm1099S As System.Windows.Forms.RadioButton
    Public WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents grpReports As System.Windows.Forms.GroupBox
    Public WithEvents pnlReports As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
