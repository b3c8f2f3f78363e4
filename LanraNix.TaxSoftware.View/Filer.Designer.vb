<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Filer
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
        Me.tblFields = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlTaxIdType = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbEin = New System.Windows.Forms.RadioButton()
        Me.rbSsn = New System.Windows.Forms.RadioButton()
        Me.txtTaxId = New System.Windows.Forms.TextBox()
        Me.txtEntityName1 = New System.Windows.Forms.TextBox()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.txtMiddleName = New System.Windows.Forms.TextBox()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.txtSuffix = New System.Windows.Forms.TextBox()
        Me.txtEntityName2 = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.txtPostalCode = New System.Windows.Forms.TextBox()
        Me.cboCountry = New System.Windows.Forms.ComboBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.txtContactName = New System.Windows.Forms.TextBox()
        Me.txtContactEmail = New System.Windows.Forms.TextBox()
        Me.txtOfficeCode = New System.Windows.Forms.TextBox()
        Me.cboKindOfPayer = New System.Windows.Forms.ComboBox()
        Me.cboKindOfEmployer = New System.Windows.Forms.ComboBox()
        Me.pnlButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tblFields.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblFields
        '
        Me.tblFields.AutoSize = True
        Me.tblFields.ColumnCount = 2
        Me.tblFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.tblFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.tblFields.Dock = System.Windows.Forms.DockStyle.Top
        Me.tblFields.Name = "tblFields"
        Me.tblFields.Padding = New System.Windows.Forms.Padding(8)
        '
        'pnlTaxIdType
        '
        Me.rbEin.AutoSize = True
        Me.rbEin.Checked = True
        Me.rbEin.Name = "rbEin"
        Me.rbEin.Text = "EIN"
        Me.rbSsn.AutoSize = True
        Me.rbSsn.Name = "rbSsn"
        Me.rbSsn.Text = "SSN"
        Me.pnlTaxIdType.AutoSize = True
        Me.pnlTaxIdType.Controls.Add(Me.rbEin)
        Me.pnlTaxIdType.Controls.Add(Me.rbSsn)
        Me.pnlTaxIdType.Name = "pnlTaxIdType"
        '
        'fields
        '
        AddField("Tax ID type", Me.pnlTaxIdType)
        AddField("Tax ID", Me.txtTaxId)
        AddField("Name", Me.txtEntityName1)
        AddField("First name", Me.txtFirstName)
        AddField("Middle name", Me.txtMiddleName)
        AddField("Last name", Me.txtLastName)
        AddField("Suffix", Me.txtSuffix)
        AddField("Company name", Me.txtEntityName2)
        AddField("Address", Me.txtAddress1)
        AddField("Address line 2", Me.txtAddress2)
        AddField("City", Me.txtCity)
        AddField("State", Me.txtState)
        AddField("ZIP / postal code", Me.txtPostalCode)
        Me.cboCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        AddField("Country", Me.cboCountry)
        AddField("Phone", Me.txtPhone)
        AddField("Fax", Me.txtFax)
        AddField("E-mail", Me.txtEmail)
        AddField("Account number", Me.txtAccountNumber)
        AddField("Contact name", Me.txtContactName)
        AddField("Contact e-mail", Me.txtContactEmail)
        AddField("Office code", Me.txtOfficeCode)
        Me.cboKindOfPayer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        AddField("Kind of payer", Me.cboKindOfPayer)
        Me.cboKindOfEmployer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        AddField("Kind of employer", Me.cboKindOfEmployer)
        '
        'pnlButtons
        '
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(100, 28)
        Me.btnSave.Text = "Save"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 28)
        Me.btnCancel.Text = "Cancel"
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Controls.Add(Me.btnSave)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Padding = New System.Windows.Forms.Padding(8)
        Me.pnlButtons.Size = New System.Drawing.Size(460, 50)
        '
        'Filer
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(470, 700)
        Me.Controls.Add(Me.tblFields)
        Me.Controls.Add(Me.pnlButtons)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Filer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.tblFields.ResumeLayout(False)
        Me.tblFields.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tblFields As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlTaxIdType As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rbEin As System.Windows.Forms.RadioButton
    Friend WithEvents rbSsn As System.Windows.Forms.RadioButton
    Public WithEvents txtTaxId As System.Windows.Forms.TextBox
    Public WithEvents txtEntityName1 As System.Windows.Forms.TextBox
    Public WithEvents txtFirstName As System.Windows.Forms.TextBox
    Public WithEvents txtMiddleName As System.Windows.Forms.TextBox
    Public WithEvents txtLastName As System.Windows.Forms.TextBox
    Public WithEvents txtSuffix As System.Windows.Forms.TextBox
    Public WithEvents txtEntityName2 As System.Windows.Forms.TextBox
    Public WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Public WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Public WithEvents txtCity As System.Windows.Forms.TextBox
    Public WithEvents txtState As System.Windows.Forms.TextBox
    Public WithEvents txtPostalCode As System.Windows.Forms.TextBox
    Public WithEvents cboCountry As System.Windows.Forms.ComboBox
    Public WithEvents txtPhone As System.Windows.Forms.TextBox
    Public WithEvents txtFax As System.Windows.Forms.TextBox
    Public WithEvents txtEmail As System.Windows.Forms.TextBox
    Public WithEvents txtAccountNumber As System.Windows.Forms.TextBox
    Public WithEvents txtContactName As System.Windows.Forms.TextBox
    Public WithEvents txtContactEmail As System.Windows.Forms.TextBox
    Public WithEvents txtOfficeCode As System.Windows.Forms.TextBox
    Public WithEvents cboKindOfPayer As System.Windows.Forms.ComboBox
    Public WithEvents cboKindOfEmployer As System.Windows.Forms.ComboBox
    Friend WithEvents pnlButtons As System.Windows.Forms.FlowLayoutPanel
    Public WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
