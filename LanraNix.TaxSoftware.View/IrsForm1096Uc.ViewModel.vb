' Shows and edits a payer's Form 1096 summary. SetViewModel loads the payer through the view
' model, and FillData copies the first DtFiler row into both Vm's filer and the text boxes. It
' then clears the tax totals and unchecks the form-type boxes. Text typed into the four contact
' boxes sets BChange, which the host reads through Changes. Save copies the screen back into Vm
' and calls Validator1096, and calls UpdateTaxData only when validation returns no errors.
' FillData and FillTaxData clear BChange after writing text, so filling the boxes from code does
' not count as a user edit.
Imports System.ComponentModel
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.ViewModel.BaseIrsFormVm
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms
Partial Public Class IrsForm1096Uc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Label66 As Label
    Public WithEvents Label35 As Label
    Public WithEvents Label87 As Label
    Public WithEvents Label88 As Label
    Public WithEvents Label89 As Label
    Public WithEvents Label90 As Label
    Public WithEvents Label91 As Label
    Public WithEvents Label92 As Label
    Public WithEvents Label19 As Label

    ''' <summary>
    ''' Stores the value in _currMdiHostVm and reads it back unchanged; nothing in this class reads
    ''' the value.
    ''' </summary>
    Public Property CurrentMdiHostVm As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set
            _currMdiHostVm = Value
        End Set
    End Property

    ''' <summary>
    ''' Dirty flag set by TextBox_TextChanged and cleared after fills, after a save with no errors,
    ''' and on Load; Changes returns it unchanged.
    ''' </summary>
    Public BChange As Boolean = False
    ''' <summary>
    ''' Form-type checkboxes that ResetCheckbox walks; LoadCheckBoxes adds 38 boxes to it on each
    ''' call.
    ''' </summary>
    Private _formTypeBoxes As List(Of CheckBox) = New List(Of CheckBox)

    Private _selectedFormType As String = String.Empty
    Public Vm As IrsForm1096Vm = New IrsForm1096Vm(_currentRecipientVm)

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Clears the flag once the designer setup has run.
        BChange = False
    End Sub

    ''' <summary>
    ''' Reports BChange to the caller, True only after an edit that no fill or successful save has
    ''' since cleared.
    ''' </summary>
    Public Function Changes() As Boolean
        'Return changes from user
        If BChange Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Steps run in this order: load the payer into Vm, copy it to the screen, blank the totals,
    ''' build the checkbox list, uncheck every box, then enable the control.
    ''' </summary>
    Public Sub SetViewModel(ByRef [filer] As Integer)
        Vm.RetrievePayerData([filer])
        FillData()
        ResetTaxData()
        ' ResetCheckbox walks _formTypeBoxes, so the list has to be filled first.
        LoadCheckBoxes()
        ResetCheckbox()
        Enabled = True
    End Sub

    ''' <summary>
    ''' Each call appends all 38 boxes again, so a second SetViewModel call leaves each box in the
    ''' list twice; ResetCheckbox only unchecks them, so the result on screen is the same.
    ''' </summary>
    Private Sub LoadCheckBoxes()
        _formTypeBoxes.Add(IrsFormDataW2g)
        _formTypeBoxes.Add(IrsFormData1097BTC)
        _formTypeBoxes.Add(IrsFormData1098)
        _formTypeBoxes.Add(IrsFormData1098C)
        _formTypeBoxes.Add(IrsFormData1098E)
        _formTypeBoxes.Add(IrsFormData1098F)
        _formTypeBoxes.Add(IrsFormData1098Q)
        _formTypeBoxes.Add(IrsFormData1098t)
        _formTypeBoxes.Add(IrsFormData1098vli)
        _formTypeBoxes.Add(IrsFormData1099A)
        _formTypeBoxes.Add(IrsFormData1099b)
        _formTypeBoxes.Add(IrsFormData1099c)
        _formTypeBoxes.Add(IrsFormData1099Cap)
        _formTypeBoxes.Add(IrsFormData1099DA)
        _formTypeBoxes.Add(IrsFormData1099Div)
        _formTypeBoxes.Add(IrsFormData1099G)
        _formTypeBoxes.Add(IrsFormData1099Int)
        _formTypeBoxes.Add(IrsFormData1099K)
        _formTypeBoxes.Add(IrsFormData1099LPS)
        _formTypeBoxes.Add(IrsFormData1099LS)
        _formTypeBoxes.Add(IrsFormData1099Ltc)
        _formTypeBoxes.Add(IrsFormData1099Misc)
        _formTypeBoxes.Add(IrsFormData1099Nec)
        _formTypeBoxes.Add(IrsFormData1099Oid)
        _formTypeBoxes.Add(IrsFormData1099Patr)
        _formTypeBoxes.Add(IrsFormData1099Q)
        _formTypeBoxes.Add(IrsFormData1099QA)
        _formTypeBoxes.Add(IrsFormData1099R)
        _formTypeBoxes.Add(IrsFormData1099S)
        _formTypeBoxes.Add(IrsFormData1099Sa)
        _formTypeBoxes.Add(IrsFormData1099SB)
        _formTypeBoxes.Add(IrsFormData3921)
        _formTypeBoxes.Add(IrsFormData3922)
        _formTypeBoxes.Add(IrsFormData5498)
        _formTypeBoxes.Add(IrsFormData5498Esa)
        _formTypeBoxes.Add(IrsFormData5498QA)
        _formTypeBoxes.Add(IrsFormData5498Sa)
        _formTypeBoxes.Add(IrsFormData5498TA)
    End Sub

    ''' <summary>
    ''' When DtFiler is empty, the view model objects are still created if missing, but no text box
    ''' is touched and BChange keeps its value.
    ''' </summary>
    Private Sub FillData()
        If Vm.CurrRecipientVm Is Nothing Then Vm.CurrRecipientVm = New RecipientVm
        If DtFiler.Rows.Count > 0 Then
            ' Create the filer view model if none was loaded
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            ' The TaxId column holds encrypted text; only the decrypted value reaches the view
            ' model and, later, the SSN or taxpayer number box.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(DtFiler.Rows(0)("TaxId").ToString)
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = DtFiler.Rows(0)("EntityName1").ToString
            ' A filled PersNameLast puts the person's name on the first line and the entity name
            ' on the second; for example "Ann" and "Lee" with entity "Lee LLC" show "Ann Lee" over
            ' "Lee LLC". Without a last name, the entity name takes the first line.
            If Not String.IsNullOrEmpty(DtFiler.Rows(0)("PersNameLast").ToString) Then
                Vm.CurrRecipientVm.ParentFilerVm.PersonNameFirst = DtFiler.Rows(0)("PersNameFirst").ToString
                Vm.CurrRecipientVm.ParentFilerVm.PersonNameLast = DtFiler.Rows(0)("PersNameLast").ToString
                txtFilerEntityName1.Text = Vm.CurrRecipientVm.ParentFilerVm.PersonNameFirst & " " & Vm.CurrRecipientVm.ParentFilerVm.PersonNameLast
                txtFilerEntityName2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1
            Else
                txtFilerEntityName1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1
                txtFilerEntityName2.Text = String.Empty
            End If


            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = DtFiler.Rows(0)("CompContactName").ToString
            txtPersonName.Text = Vm.CurrRecipientVm.ParentFilerVm.ContactPerson
            Vm.CurrRecipientVm.ParentFilerVm.Email = DtFiler.Rows(0)("CompContactEmail").ToString
            txtEmailAddress.Text = Vm.CurrRecipientVm.ParentFilerVm.Email
            Vm.CurrRecipientVm.ParentFilerVm.AddressLine1 = DtFiler.Rows(0)("AddressStreetLine1").ToString
            txtFilerAddressLine1.Text = DtFiler.Rows(0)("AddressStreetLine1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.AddressLine2 = DtFiler.Rows(0)("AddressStreetLine2").ToString
            txtFilerAddressLine2.Text = DtFiler.Rows(0)("AddressStreetLine2").ToString
            Vm.CurrRecipientVm.ParentFilerVm.City = DtFiler.Rows(0)("AddressCity").ToString
            Vm.CurrRecipientVm.ParentFilerVm.StateOrProvince = DtFiler.Rows(0)("AddressStateOrProvince").ToString
            Vm.CurrRecipientVm.ParentFilerVm.PostalCode = DtFiler.Rows(0)("AddressPostalCode").ToString
            ' 'US' for zip code, skip the word
            Dim country As String
            ' The code is compared in upper case, so "us" also counts as domestic; any other code,
            ' including an empty one, gets the name from GetCountryName between commas.
            If UCase(DtFiler.Rows(0)("AddressCountryCode").ToString) <> "US" Then
                country = ", " & GetCountryName(DtFiler.Rows(0)("AddressCountryCode").ToString) & ", "
            Else
                country = " "
            End If
            ' A US row with city "Austin", state "TX" and postal code "78701" gives "Austin, TX
            ' 78701"; a non-US row gives "City, State, <country name>, Code".
            txtFilerAddressCityStateZip.Text = DtFiler.Rows(0)("AddressCity").ToString & ", " & DtFiler.Rows(0)("AddressStateOrProvince").ToString & country & DtFiler.Rows(0)("AddressPostalCode").ToString
            ' Added additional contact phone number
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            ' A Boolean column reads back as "True" or "False". Only one of the two tax ID fields
            ' is filled here; the other is cleared.
            If DtFiler.Rows(0)("IsTaxIdSSN").ToString = "True" Then
                txtSSN.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
                txtTaxpayerNo.Text = String.Empty
            Else
                txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
                txtSSN.Text = String.Empty
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = DtFiler.Rows(0)("Phone").ToString
            txtPhone.Text = DtFiler.Rows(0)("Phone").ToString
            ' CInt on the ToString text throws InvalidCastException if filerId or id is empty or
            ' not numeric; nothing here catches it.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(DtFiler.Rows(0)("filerId").ToString)
            Vm.CurrRecipientVm.Id = CInt(DtFiler.Rows(0)("id").ToString)

            txtFaxNum.Text = DtFiler.Rows(0)("Fax").ToString

            ' Setting the contact boxes above raises their TextChanged handlers once Load has
            ' attached them, so the flag is cleared after all the writes.
            BChange = False

        End If
    End Sub

    ''' <summary>
    ''' The contact fields are trimmed before storage; the two amount boxes are copied as they
    ''' stand, including any spaces.
    ''' </summary>
    Private Sub CopyViewToVm()
        'Store the view data to the recipient view model to be complete
        Vm.ContactName = txtPersonName.Text.Trim()
        Vm.ContactNum = txtPhone.Text.Trim()
        Vm.ContactEmail = txtEmailAddress.Text.Trim()
        Vm.ContactFaxNum = txtFaxNum.Text.Trim()
        ' The property name TotalAmout is used as it stands.
        Vm.TotalAmout = txtTotalAmout.Text
        Vm.Federal = txtFederal.Text
    End Sub

    ''' <summary>
    ''' Validation errors come back before any update. Otherwise UpdateTaxData's result is returned
    ''' and the dirty flag is cleared when that result holds no errors.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)
        'Save
        CopyViewToVm()
        ' ReSharper disable once UseObjectOrCollectionInitializer
        Dim validResult = (New Validator1096).ValidForm(Vm)
        ' Any validation entry stops the save, so UpdateTaxData never runs on data that failed
        ' validation.
        If validResult.Count > 0 Then
            'Return the validation result
            Return validResult
        Else
            ' Update data only checkbox changes
            validResult = Vm.UpdateTaxData(_selectedFormType)
            'All data are saved successfully.
            If validResult.Count = 0 Then BChange = False
            ' Return empty collection
            Return validResult
        End If
    End Function

    ''' <summary>
    ''' Handlers are attached here, so text written by the designer before Load does not set
    ''' BChange.
    ''' </summary>
    Private Sub frm1096_Load(sender As Object, e As EventArgs) Handles Me.Load
        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)
        ' If Load ran more than once, each run would attach the same handler again; the handler
        ' only sets a flag, so repeats change nothing visible.
        SetEventHandlers()
        BChange = False
        lblFormYear.Text = BaseVm.SoftwareTaxYear.ToString()
    End Sub

    ''' <summary>
    ''' Only these four contact boxes mark the control dirty; edits to name, address or tax ID boxes
    ''' leave BChange as it is.
    ''' </summary>
    Private Sub SetEventHandlers()
        ' setting dirty flag
        AddHandler txtPersonName.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPhone.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFaxNum.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtEmailAddress.TextChanged, AddressOf TextBox_TextChanged
 
    End Sub

    ''' <summary>
    ''' The totals are made read-only, so the user cannot type in them and they can be set only from
    ''' code.
    ''' </summary>
    Private Sub ResetTaxData()
        ' Reset Tax data tab
        txtTotalForm.Text = String.Empty
        txtFederal.Text = String.Empty
        txtTotalAmout.Text = String.Empty
        txtTotalForm.ReadOnly = True
        txtTotalAmout.ReadOnly = True
        txtFederal.ReadOnly = True
    End Sub

    Private Sub lblInstruction_Click(sender As Object, e As EventArgs) Handles lblInstruction.Click
        ' Open web page for 1096 instruction
        WebApiCall.OpenSite(My.Application.Info.DirectoryPath & "\" & Vm.StrFolder & "\" & Vm.F1096Instruction)
        ' The path is the application directory, then Vm.StrFolder, then Vm.F1096Instruction,
        ' joined with backslashes.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        BChange = True
    End Sub

    ''' <summary>
    ''' Errors inside this method are shown in a message box titled "Form 1096" rather than thrown
    ''' to the caller.
    ''' </summary>
    Private Sub FillTaxData()
        Try
            ' If the parent form is not a DataList, formDetail is Nothing and the btnSave access
            ' throws; the Catch then reports it.
            Dim formDetail = TryCast(ParentForm, DataList)
            If DtTax.Rows.Count > 0 Then
                formDetail.btnSave.Enabled = True
                If DtTax.Rows.Count > 1 Then
                    ' Only the first two rows are summed; any further rows are ignored. The form
                    ' count goes through CInt; the amounts keep their cents.
                    Dim totalform As Integer = CInt(DtTax.Rows(0)("totalForms") + DtTax.Rows(1)("totalForms"))
                    ' The column values are added late-bound before conversion; for example,
                    ' withholdings of 100.50 and 20.25 give 120.75, and form counts of 3 and 4
                    ' give 7.
                    Dim totalFedTaxWithheld As Decimal = CDec(DtTax.Rows(0)("FederalIncomeTaxWithheld") + DtTax.Rows(1)("FederalIncomeTaxWithheld"))
                    Dim totalAmount As Decimal = CDec(DtTax.Rows(0)("TotalAmount") + DtTax.Rows(1)("TotalAmount"))
                    ' Integer and Decimal are turned into text through the current culture's
                    ' default format.
                    txtTotalForm.Text = totalform
                    txtFederal.Text = totalFedTaxWithheld
                    txtTotalAmout.Text = totalAmount
                Else
                    txtTotalForm.Text = DtTax.Rows(0)("totalForms").ToString
                    txtFederal.Text = DtTax.Rows(0)("FederalIncomeTaxWithheld").ToString
                    txtTotalAmout.Text = DtTax.Rows(0)("TotalAmount").ToString
                End If
                ' Writing the totals does not fire the contact handlers, but the flag is still
                ' cleared after a fill.
                BChange = False
            Else
                'Disable save button
                formDetail.btnSave.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + MsgBoxStyle.Critical, "Form 1096")
        End Try
    End Sub

    ''' <summary>
    ''' Both amount boxes are replaced with the text returned by ValidationList.FormatNumber.
    ''' </summary>
    Private Sub FormatTaxData()
        txtFederal.Text = ValidationList.FormatNumber(txtFederal.Text, True)
        txtTotalAmout.Text = ValidationList.FormatNumber(txtTotalAmout.Text, True)
    End Sub

    ''' <summary>
    ''' With no argument, every box is unchecked. With a box passed in, every other box is unchecked
    ''' and the passed box keeps its state.
    ''' </summary>
    Public Sub ResetCheckbox(Optional checkedCb As CheckBox = Nothing)
        'Reset all checkboxes' state
        For Each chk As CheckBox In _formTypeBoxes
            ' Boxes are matched by Name, not by reference, so a different CheckBox instance with
            ' the same Name is also spared.
            If checkedCb IsNot Nothing AndAlso chk.Name <> checkedCb.Name Then
                chk.CheckState = CheckState.Unchecked
            End If
            If checkedCb Is Nothing Then
                chk.CheckState = CheckState.Unchecked
            End If
        Next
    End Sub

    ''' <summary>
    ''' The checkboxes and BChange are left as they are; clearing the contact boxes can raise their
    ''' TextChanged handlers and set BChange to True.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        'Reset the UI without recipient information
        Enabled = False
        ' Payer text is cleared before the totals, but both only touch the screen; Vm keeps its
        ' loaded data.
        ResetPayerData()
        ResetTaxData()
    End Sub

    ''' <summary>
    ''' The city, state and postal line is cleared too, but the Fax box is cleared while the view
    ''' model's fax is not touched.
    ''' </summary>
    Private Sub ResetPayerData()
        'Remove payer data
        txtFilerEntityName1.Text = String.Empty
        txtFilerEntityName2.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtPersonName.Text = String.Empty
        txtPhone.Text = String.Empty
        txtEmailAddress.Text = String.Empty
        txtFaxNum.Text = String.Empty
        txtTaxpayerNo.Text = String.Empty
        txtSSN.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Only the checkboxes in _formTypeBoxes that are not listed here can stay checked.
    ''' </summary>
    Private Sub IrsFormUnFinished_CheckedChanged(ByVal sender As Object, e As EventArgs) Handles _
        IrsFormData1097BTC.CheckedChanged,
        IrsFormData1098F.CheckedChanged, IrsFormData1098C.CheckedChanged,
        IrsFormData1099Cap.CheckedChanged, IrsFormData1099DA.CheckedChanged,
        IrsFormData1099Ltc.CheckedChanged, IrsFormData1099Oid.CheckedChanged,
        IrsFormData1099LS.CheckedChanged, IrsFormData1099K.CheckedChanged, IrsFormData1098Q.CheckedChanged,
        IrsFormData1099Q.CheckedChanged, IrsFormData1099QA.CheckedChanged, IrsFormData5498Sa.CheckedChanged, IrsFormData5498QA.CheckedChanged,
        IrsFormData5498Esa.CheckedChanged, IrsFormData1099Sa.CheckedChanged, IrsFormData1099SB.CheckedChanged, IrsFormData3922.CheckedChanged,
        IrsFormData3921.CheckedChanged, IrsFormData1098vli.CheckedChanged, IrsFormData1099LPS.CheckedChanged,
        IrsFormData5498TA.CheckedChanged

        ' The sender is used late-bound. A checked box reads as a nonzero CheckState and is set
        ' back to False, which is Unchecked, and that raises CheckedChanged again.
        If sender.CheckState Then
            ' On the second event CheckState is Unchecked (zero), so the If fails and the handler
            ' stops after one round.
            sender.CheckState = False
        End If

    End Sub


End Class
