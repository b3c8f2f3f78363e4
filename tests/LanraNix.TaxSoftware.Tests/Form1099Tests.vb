Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.View
Imports LanraNix.TaxSoftware.ViewModel
Imports Mono.Data.Sqlite
Imports Xunit

''' <summary>
''' Form 1099-MISC and 1099-S through their controls on the DataList host, on a database holding
''' one payer (state ID list: TX) and one recipient, and the rules of Validator1099Misc and
''' Validator1099S. The dialogs a step opens are answered as a user would.
''' </summary>
Public Class Form1099Tests
    Implements IDisposable

    Private ReadOnly DatabasePath As String = Path.Combine(Path.GetTempPath(), "taxsoftware-" & Guid.NewGuid().ToString("N") & ".db")
    Private ReadOnly Db As SqliteConnection
    Private ReadOnly Host As MdiHostVm
    Private ReadOnly Payer As FilerVm
    Private ReadOnly Recipient As RecipientVm
    Private List As DataList
    Private ReadOnly Answerer As New Timer With {.Interval = 20}
    Private ReadOnly Shown As New List(Of ShownDialog)
    Private Pending As New Queue(Of Object)

    Public Sub New()
        Db = TaxDatabase.Open("Data Source=" & DatabasePath & ";Version=3")
        Host = New MdiHostVm(Db)
        Payer = New FilerVm With {.TaxId = "12-3456789", .EntityName1 = "Harbor Supply", .AddressLine1 = "1 Main St",
                                  .City = "Austin", .StateOrProvince = "TX", .PostalCode = "78701"}
        Assert.Empty(Payer.Save())
        Recipient = New RecipientVm(Host, Payer, 0) With {.TaxId = "123-45-6789", .IsTaxIdSsn = True, .PersonNameFirst = "Ann",
                                                          .PersonNameLast = "Ray", .AddressLine1 = "2 Oak St", .City = "Austin",
                                                          .StateOrProvince = "TX", .PostalCode = "78702", .CountryCode = "US"}
        Assert.Empty(Recipient.Save())
        BaseVm.ExecuteNonQuery("INSERT INTO PayerStateId (FilerId, StateCode, StateID) VALUES (@FilerId, 'TX', 'TX-7788');", "@FilerId", Payer.Id)
        AddHandler Answerer.Tick, AddressOf AnswerDialog
        Answerer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseList()
        Answerer.Dispose()
        Db.Dispose()
        File.Delete(DatabasePath)
    End Sub

    <Fact>
    Public Sub ANewMiscFormIsSavedAndReopensWithItsValues()
        Open(IrsFormEnum.Form1099Misc, String.Empty)
        Assert.Equal("Ray", Box("txtRecipientNameLast").Text)
        Assert.Equal("TX", Box("txtStateCode1").Text)
        Assert.Equal("TX-7788", Box("txtStateId1").Text)
        Box("txtRents").Text = "1,234.50"
        Box("txtFederalTaxWithheld").Text = "100"
        Box("txtTTOC1").Text = "101"
        Box("txtStateIncome1").Text = "1234.50"
        Check("chkIsFatcaFilingRequirement").Checked = True
        Assert.Empty(List.SaveForm())
        Assert.Equal({"1", "1234.5", "100", "101", "TX", "TX-7788", "True", "False"},
                     Row("SELECT ClientId, AmtRent, AmtFederalIncomeTaxWithheld, TTOC1, StateCode01, PayerStateCode01, IsFATCA, IsCorrected FROM IrsFormData1099Misc;"))

        Open(IrsFormEnum.Form1099Misc, "1")
        Assert.Equal({"1,234.50", "100.00", "101", "1,234.50", "TX-7788"},
                     {"txtRents", "txtFederalTaxWithheld", "txtTTOC1", "txtStateIncome1", "txtStateId1"}.Select(Function(name) Box(name).Text))
        Assert.True(Check("chkIsFatcaFilingRequirement").Checked)
        Box("txtRoyalties").Text = "20"
        Assert.Empty(List.SaveForm())
        Assert.Equal({"1", "1234.5", "20"}, Row("SELECT COUNT(1), SUM(AmtRent), SUM(AmtRoyalties) FROM IrsFormData1099Misc;"))
    End Sub

    <Fact>
    Public Sub ANewSFormIsSavedAndReopensWithItsValues()
        Open(IrsFormEnum.Form1099S, String.Empty)
        Assert.Equal("MM/DD/YYYY", Box("dtpClosingDate").Text)
        Dim closingDate = Box("dtpClosingDate")
        Raise(closingDate, "OnEnter")
        For Each digit As Char In "03072026"
            closingDate.Text &= digit
        Next
        Assert.Equal("03/07/2026", closingDate.Text)
        Box("txtAmtGrossProceeds").Text = "250,000.00"
        Box("txtDescription1").Text = "12 Lake Rd, Austin TX"
        Box("txtDigitalAssetNumber").Text = ".5"
        Check("chkIsForeigner").Checked = True
        Assert.Empty(List.SaveForm())
        Assert.Equal({"1", "2026-03-07", "250000", "12 Lake Rd, Austin TX", "0.5", Nothing, "True", "False"},
                     Row("SELECT ClientId, ClosingDate, AmtGrossProceeds, Description1, DigitalAssetNumber, DigitalAssetDate, IsForeigner, IsServices FROM IrsFormData1099S;"))

        Open(IrsFormEnum.Form1099S, "1")
        Assert.Equal({"03/07/2026", "250,000.00", "12 Lake Rd, Austin TX", "0.5", ""},
                     {"dtpClosingDate", "txtAmtGrossProceeds", "txtDescription1", "txtDigitalAssetNumber", "dtpDigitalAssetDate"}.Select(Function(name) Box(name).Text))
        Assert.True(Check("chkIsForeigner").Checked)
        Assert.True(Check("chkIsVoid").Enabled)
    End Sub

    <Theory>
    <InlineData(IrsFormEnum.Form1099Misc, "txtRoyalties", "12a", "Royalties")>
    <InlineData(IrsFormEnum.Form1099Misc, "txtStateCode2", "ZZ", "StateCode2")>
    <InlineData(IrsFormEnum.Form1099S, "dtpClosingDate", "02/30/2026", "ClosingDate")>
    <InlineData(IrsFormEnum.Form1099S, "txtAmtRealEstateTax", "1.2.3", "AmtRealEstateTax")>
    Public Sub AMistakeIsRefusedWithItsMessageAndNothingIsStored(form As IrsFormEnum, boxName As String, text As String, faultKey As String)
        Open(form, String.Empty)
        Box(If(form = IrsFormEnum.Form1099S, "txtAmtGrossProceeds", "txtRents")).Text = "500"
        If form = IrsFormEnum.Form1099S Then Box("dtpClosingDate").Text = "03/07/2026"
        Box(boxName).Text = text
        Dim shown = Answering(Sub() List.btnSave.PerformClick(), "OK")
        Assert.Equal({List.Text}, shown.Select(Function(dialog) dialog.Title))
        Assert.StartsWith("The form was not saved:", shown(0).Message)
        Dim faults = List.SaveForm()
        Assert.Equal({faultKey}, faults.Keys)
        Assert.Equal({"0"}, Row("SELECT (SELECT COUNT(1) FROM IrsFormData1099Misc) + (SELECT COUNT(1) FROM IrsFormData1099S);"))
    End Sub

    <Fact>
    Public Sub AStateCodeFillsItsStateIdOrAsksForTheStateIdList()
        Open(IrsFormEnum.Form1099Misc, String.Empty)
        Box("txtStateCode2").Text = "tx"
        Raise(Box("txtStateCode2"), "OnLeave")
        Assert.Equal({"TX", "TX-7788"}, {Box("txtStateCode2").Text, Box("txtStateId2").Text})

        Box("txtStateCode1").Text = "OH"
        Dim shown = Answering(Sub() Raise(Box("txtStateCode1"), "OnLeave"), "OK",
                              Sub(dialog As Form)
                                  ' Typed into the grid's new row, which is pending until the row is left.
                                  Dim stateIdBinding = dialog.BindingContext(CType(dialog, StateId).StateIds)
                                  stateIdBinding.AddNew()
                                  CType(stateIdBinding.Current, DataRowView)("StateCode") = "oh"
                                  CType(stateIdBinding.Current, DataRowView)("StateID") = "oh-55"
                                  dialog.Controls.Find("btnSave", True).OfType(Of Button)().Single().PerformClick()
                              End Sub)
        Assert.Equal({"State ID List", GetType(StateId).Name}, shown.Select(Function(dialog) If(TypeOf dialog.Form Is StateId, GetType(StateId).Name, dialog.Title)))
        Assert.Equal({String.Empty, String.Empty}, {Box("txtStateCode1").Text, Box("txtStateId1").Text})
        Box("txtStateCode1").Text = "OH"
        Raise(Box("txtStateCode1"), "OnLeave")
        Assert.Equal("OH-55", Box("txtStateId1").Text)

        Box("txtStateId1").Text = "OH-99"
        Assert.Equal({"State ID"}, Answering(Sub() Raise(Box("txtStateId1"), "OnLeave"), "OK").Select(Function(dialog) dialog.Title))
    End Sub

    <Fact>
    Public Sub TheDirectFilingBoxesFollowTheStateAndTheCorrectedFlag()
        Open(IrsFormEnum.Form1099Misc, String.Empty)
        Dim filing1 = Check("chkStateFiling1"), filing2 = Check("chkStateFiling2")
        Assert.Equal({False, False}, {filing1.Enabled, filing2.Enabled})
        TypeStateCode("txtStateCode1", "OH")
        TypeStateCode("txtStateCode2", "NV")
        Assert.Equal({True, False}, {filing1.Enabled, filing2.Enabled})
        filing1.Checked = True
        TypeStateCode("txtStateCode1", "OK")
        Assert.Equal({True, False}, {filing1.Enabled, filing1.Checked})

        filing1.Checked = True
        Assert.Equal(1, Answering(Sub() Raise(Check("chkIsCorrected"), "OnClick"), "OK").Count)
        TypeStateCode("txtStateCode1", "OH")
        Assert.Equal({False, False}, {filing1.Enabled, filing1.Checked})
    End Sub

    <Theory>
    <InlineData(IrsFormEnum.Form1099Misc)>
    <InlineData(IrsFormEnum.Form1099S)>
    Public Sub ACorrectedFormStartsEmptyIsSavedAsCorrectedAndUntickingRestoresTheSavedForm(form As IrsFormEnum)
        Dim amountBox As String = If(form = IrsFormEnum.Form1099S, "txtAmtGrossProceeds", "txtRents")
        AddSavedForm(form, "1")
        Open(form, "1")
        Assert.Equal("700.00", Box(amountBox).Text)
        Dim corrected = Check("chkIsCorrected")

        Dim shown = Answering(Sub() Raise(corrected, "OnClick"), "OK")
        Assert.IsType(Of CorrectMessage)(shown.Single().Form)
        Assert.True(corrected.Checked)
        Assert.Equal(String.Empty, Box(amountBox).Text)
        Raise(corrected, "OnClick")
        Assert.Equal({"700.00", "False"}, {Box(amountBox).Text, corrected.Checked.ToString()})

        Answering(Sub() Raise(corrected, "OnClick"), "OK")
        Box(amountBox).Text = "650"
        If form = IrsFormEnum.Form1099S Then Box("dtpClosingDate").Text = "03/08/2026"
        Assert.Empty(List.SaveForm())
        Assert.Equal({"1", "650", "True"}, Row("SELECT COUNT(1), " & If(form = IrsFormEnum.Form1099S, "AmtGrossProceeds", "AmtRent") & ", IsCorrected FROM " & FormTable(form) & ";"))
        Assert.True(Check("chkIsCorrected").Checked)
    End Sub

    ''' <summary>
    ''' Voiding a saved form: a corrected or e-filed form is refused; a printed one offers Correct,
    ''' Delete or Cancel; a regular one Cancel or Delete.
    ''' </summary>
    <Theory>
    <InlineData(IrsFormEnum.Form1099Misc, "", "Delete Form", True)>
    <InlineData(IrsFormEnum.Form1099S, "", "Cancel", False)>
    <InlineData(IrsFormEnum.Form1099S, "IsCorrected", "OK", False)>
    <InlineData(IrsFormEnum.Form1099Misc, "IsEFile", "OK", False)>
    <InlineData(IrsFormEnum.Form1099S, "IsPrinted", "Delete Form", True)>
    <InlineData(IrsFormEnum.Form1099Misc, "IsPrinted", "Correct Form", False)>
    Public Sub VoidingFollowsTheRulesOfCanDelete(form As IrsFormEnum, flag As String, answer As String, deleted As Boolean)
        AddSavedForm(form, "1", flag)
        AddSavedForm(form, "2")
        Open(form, "1")
        Dim shown = Answering(Sub() Check("chkIsVoid").Checked = True, answer, "OK")
        Assert.Equal({If(deleted, "1", "2")}, Row("SELECT COUNT(1) FROM " & FormTable(form) & ";"))
        Assert.Equal(If(deleted, "2", "1"), Row("SELECT MIN(ClientId) FROM " & FormTable(form) & ";")(0))
        Assert.False(Check("chkIsVoid").Checked)
        Assert.Equal(flag = "IsCorrected" OrElse answer = "Correct Form", Check("chkIsCorrected").Checked)
        Assert.Equal(If(answer = "Correct Form", 2, 1), shown.Count)
        Assert.Equal(answer = "Correct Form", TypeOf shown.Last().Form Is CorrectMessage)
        Assert.Equal(Not deleted, FormControl().Enabled)
    End Sub

    ''' <summary>
    ''' Editing the recipient from a saved form keeps the form with its recipient: when the new name
    ''' moves it in the ready list, and when the filing method shown does not list the form.
    ''' </summary>
    <Theory>
    <InlineData(IrsFormEnum.Form1099Misc, "All")>
    <InlineData(IrsFormEnum.Form1099Misc, "E-File")>
    <InlineData(IrsFormEnum.Form1099S, "All")>
    <InlineData(IrsFormEnum.Form1099S, "E-File")>
    Public Sub EditingTheRecipientOfASavedFormKeepsItsRecipient(form As IrsFormEnum, filingMethod As String)
        Dim other As New RecipientVm(Host, Payer, 0) With {.TaxId = "987-65-4321", .IsTaxIdSsn = True, .PersonNameFirst = "Bo",
                                                           .PersonNameLast = "Lee", .AddressLine1 = "3 Elm St", .City = "Austin",
                                                           .StateOrProvince = "TX", .PostalCode = "78703", .CountryCode = "US"}
        Assert.Empty(other.Save())
        AddSavedForm(form, "1")
        AddSavedForm(form, "2", recipientId:=other.Id)
        Open(form, "1")
        List.cbGetEfile.Text = filingMethod
        Dim ready = List.dgvRecipFormsReadyForFiling
        If ready.Rows.Count > 0 Then ready.CurrentCell = ready(1, 1)
        Answering(Sub() Raise(Box(If(form = IrsFormEnum.Form1099S, "txtFederalNum", "txtRecipientNameLast")), "OnClick"),
                  Sub(dialog As Form)
                      CType(dialog, Filer).txtLastName.Text = "Able"
                      CType(dialog, Filer).btnSave.PerformClick()
                  End Sub)
        Assert.Equal("Able", Box("txtRecipientNameLast").Text)
        Assert.Empty(List.SaveForm())
        Assert.Equal({Recipient.Id.ToString(), "700"}, Row("SELECT RecipientId, " & If(form = IrsFormEnum.Form1099S, "AmtGrossProceeds", "AmtRent") & " FROM " & FormTable(form) & " WHERE ClientId = '1';"))
    End Sub

    <Theory>
    <InlineData("Rents", "12a", "Rents")>
    <InlineData("TTOC2", "12", "TTOC2")>
    <InlineData("StateCode1", "XX", "StateCode1")>
    <InlineData("StateId1", "", "StateId1")>
    <InlineData("StateCode1", "", "StateCode1")>
    <InlineData("OtherIncome", "", "Amounts")>
    <InlineData("IsCorrected", 1, Nothing)>
    <InlineData("AccountNumber", "A12345678901234567890", "AccountNumber")>
    Public Sub Validator1099MiscReportsTheFieldAtFault(field As String, value As Object, expected As String)
        Dim vm As New IrsForm1099MiscVm(Nothing) With {.OtherIncome = "1,000.00", .StateCode1 = "TX", .StateId1 = "TX-7788", .StateIncome1 = "1000"}
        If field = "IsCorrected" Then vm.OtherIncome = String.Empty : vm.StateIncome1 = String.Empty
        If field = "OtherIncome" Then vm.StateIncome1 = String.Empty
        GetType(IrsForm1099MiscVm).GetProperty(field).SetValue(vm, value)
        Assert.Equal(If(expected Is Nothing, New String() {}, {expected}), New Validator1099Misc().Valid(vm).Keys)
    End Sub

    <Theory>
    <InlineData("ClosingDate", "", "ClosingDate")>
    <InlineData("ClosingDate", "2026-03-07", "ClosingDate")>
    <InlineData("DigitalAssetDate", "13/01/2026", "DigitalAssetDate")>
    <InlineData("AmtGrossProceeds", "", "AmtGrossProceeds")>
    <InlineData("AmtDigitalProceeds", "12,5x", "AmtDigitalProceeds")>
    <InlineData("DigitalAssetNumber", "0.5.1", "DigitalAssetNumber")>
    <InlineData("DigitalAssetDate", "12/31/2025", Nothing)>
    Public Sub Validator1099SReportsTheFieldAtFault(field As String, value As String, expected As String)
        Dim vm As New IrsForm1099Svm(Nothing) With {.ClosingDate = "03/07/2026", .AmtGrossProceeds = "250,000.00", .DigitalAssetNumber = "0.5"}
        GetType(IrsForm1099Svm).GetProperty(field).SetValue(vm, value)
        Assert.Equal(If(expected Is Nothing, New String() {}, {expected}), New Validator1099S().Valid(vm).Keys)
    End Sub

    ''' <summary>Shows the filer's forms of the type and opens the recipient's form (a new one for "").</summary>
    Private Sub Open(form As IrsFormEnum, clientId As String)
        CloseList()
        List = New DataList(Host, New FilerVm(Host, Payer.Id, String.Empty), form)
        List.Show()
        List.OpenForm(Recipient.Id, clientId)
    End Sub

    Private Sub CloseList()
        If List Is Nothing Then Return
        If List.IrsForm1099MiscUc1 IsNot Nothing Then List.IrsForm1099MiscUc1.BChange = False
        If List.IrsForm1099Suc1 IsNot Nothing Then List.IrsForm1099Suc1.BChange = False
        List.Close()
        List.Dispose()
    End Sub

    Private Function FormControl() As UserControl
        Return If(List.IrsForm1099Suc1, CType(List.IrsForm1099MiscUc1, UserControl))
    End Function

    Private Function Box(name As String) As TextBox
        Return FormControl().Controls.Find(name, True).OfType(Of TextBox)().Single()
    End Function

    Private Function Check(name As String) As CheckBox
        Return FormControl().Controls.Find(name, True).OfType(Of CheckBox)().Single()
    End Function

    Private Sub TypeStateCode(name As String, code As String)
        Box(name).Text = code
        Raise(Box(name), "OnKeyUp", New KeyEventArgs(Keys.A))
    End Sub

    ''' <summary>Raises an event of the control as the user's key, click or focus change would.</summary>
    Private Shared Sub Raise(control As Control, onEvent As String, Optional e As EventArgs = Nothing)
        GetType(Control).GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {If(e, EventArgs.Empty)})
    End Sub

    Private Shared Function FormTable(form As IrsFormEnum) As String
        Return If(form = IrsFormEnum.Form1099S, "IrsFormData1099S", "IrsFormData1099Misc")
    End Function

    ''' <summary>A finished form of the recipient (or of recipientId) with an amount of 700 and the flag column set.</summary>
    Private Sub AddSavedForm(form As IrsFormEnum, clientId As String, Optional flag As String = "", Optional recipientId As Integer = 0)
        BaseVm.ExecuteNonQuery("INSERT INTO " & FormTable(form) & " (RecipientId, ClientId, " & If(form = IrsFormEnum.Form1099S, "ClosingDate, AmtGrossProceeds", "AmtRent") &
                               If(flag = String.Empty, String.Empty, ", " & flag) & ", IsFinished) VALUES (@RecipientId, @ClientId, " &
                               If(form = IrsFormEnum.Form1099S, "'2026-03-07', ", String.Empty) & "700" & If(flag = String.Empty, String.Empty, ", 1") & ", 1);",
                               "@RecipientId", If(recipientId = 0, Recipient.Id, recipientId), "@ClientId", clientId)
    End Sub

    Private Function Row(sql As String) As String()
        Using reader = New SqliteCommand(sql, Db).ExecuteReader()
            Assert.True(reader.Read())
            Return Enumerable.Range(0, reader.FieldCount).Select(Function(i) If(reader.IsDBNull(i), Nothing, Convert.ToString(reader(i), Globalization.CultureInfo.InvariantCulture).Trim())).ToArray()
        End Using
    End Function

    Private Class ShownDialog
        Public Property Form As Form
        Public Property Title As String
        Public Property Message As String
    End Class

    ''' <summary>
    ''' Runs the step and answers the modal dialogs it opens, in turn: a String answer presses the
    ''' button with that text, a Sub(dialog As Form) acts on the dialog. Returns the dialogs shown.
    ''' </summary>
    Private Function Answering(steps As Action, ParamArray answers As Object()) As List(Of ShownDialog)
        Shown.Clear()
        Pending = New Queue(Of Object)(answers)
        steps()
        Return Shown.ToList()
    End Function

    ''' <summary>
    ''' Answers the modal dialog open, if any, with the next answer; with none left it closes the
    ''' dialog, so a dialog no step expects cannot hold a test up.
    ''' </summary>
    Private Sub AnswerDialog(sender As Object, e As EventArgs)
        Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(open) open.Modal AndAlso open.Visible)
        If dialog Is Nothing OrElse Shown.Any(Function(seen) seen.Form Is dialog) Then Return
        Dim messageField = dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Shown.Add(New ShownDialog With {.Form = dialog, .Title = dialog.Text,
                                        .Message = If(messageField Is Nothing, String.Join(" ", AllControls(dialog).OfType(Of Label)().Select(Function(label) label.Text)), CStr(messageField.GetValue(dialog)))})
        Dim answer As Object = If(Pending.Count > 0, Pending.Dequeue(), String.Empty)
        If TypeOf answer IsNot String Then
            CType(answer, [Delegate]).DynamicInvoke(dialog)
            Return
        End If
        Dim button = AllControls(dialog).OfType(Of Button)().FirstOrDefault(Function(candidate) candidate.Text = CStr(answer))
        If button Is Nothing Then dialog.Close() Else button.PerformClick()
    End Sub

    Private Shared Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(child) {child}.Concat(AllControls(child)))
    End Function

End Class
