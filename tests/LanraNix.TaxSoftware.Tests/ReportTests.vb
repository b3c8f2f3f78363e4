Imports System.IO
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.ViewModel
Imports Mono.Data.Sqlite
Imports Xunit

''' <summary>
''' The four reports opened from the main window's Reports buttons for the payer chosen, on a
''' database the test creates (the configuration's connections, in a folder of the test's own):
''' Harbor Supply with finished 1099-MISC, 1099-S and 1099-NEC forms, Zenith Farms with one
''' 1099-MISC form only.
''' </summary>
Public Class ReportTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temporary folder. The "N" GUID format is 32 hex digits with
    ''' no hyphens, so every test gets its own database file.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "taxreports-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Db As SqliteConnection
    Private ReadOnly Host As MdiHostVm
    Private ReadOnly Harbor As FilerVm
    Private ReadOnly Zenith As FilerVm
    Private ReadOnly Window As MainForm

    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' Connection strings that use |DataDirectory| resolve against this value. The trailing
        ' separator lets a file name be appended directly.
        AppDomain.CurrentDomain.SetData("DataDirectory", Folder & Path.DirectorySeparatorChar)
        ' The database file sits inside the test folder, so Dispose removes it along with the
        ' folder.
        Db = TaxDatabase.Open("Data Source=" & Path.Combine(Folder, "TaxSoftware.db") & ";Version=3")
        Host = New MdiHostVm(Db)
        ' Both payers are saved through their view models before any recipient or form refers to
        ' them.
        Harbor = AddPayer("12-3456789", "Harbor Supply")
        Zenith = AddPayer("98-7654321", "Zenith Farms")
        Dim ann = AddRecipient(Harbor, "Ann")
        Dim bob = AddRecipient(Harbor, "Bob")
        ' Harbor's rents add up to 1000.5 + 200 = 1200.5. The 1099-S proceeds add up to 250000 +
        ' 100000.25 = 350000.25. Only Bob has a 1099-NEC form, for 700. Every row is inserted with
        ' IsFinished = 1.
        AddForm("INSERT INTO IrsFormData1099Misc (RecipientId, ClientId, AmtRent, IsFinished) VALUES (@RecipientId, '1', 1000.5, 1);", ann)
        AddForm("INSERT INTO IrsFormData1099Misc (RecipientId, ClientId, AmtRent, IsFinished) VALUES (@RecipientId, '1', 200, 1);", bob)
        AddForm("INSERT INTO IrsFormData1099S (RecipientId, ClientId, AmtGrossProceeds, IsFinished) VALUES (@RecipientId, '1', 250000, 1);", ann)
        AddForm("INSERT INTO IrsFormData1099S (RecipientId, ClientId, AmtGrossProceeds, IsFinished) VALUES (@RecipientId, '1', 100000.25, 1);", bob)
        AddForm("INSERT INTO IrsFormData1099Nec (RecipientId, ClientId, AmtNonECompensation, IsFinished) VALUES (@RecipientId, '1', 700, 1);", bob)
        ' Zenith gets one 1099-MISC form for Cy and nothing else, which is the case the
        ' empty-report test relies on.
        AddForm("INSERT INTO IrsFormData1099Misc (RecipientId, ClientId, AmtRent, IsFinished) VALUES (@RecipientId, '1', 75, 1);", AddRecipient(Zenith, "Cy"))
        ' The window is created only after all data exists. Showing it is needed because
        ' Button.PerformClick raises Click only when the button can be selected, which requires it
        ' to be visible.
        Window = New MainForm(Host)
        Window.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Order matters here. The window is released before the connection, and the connection is
        ' disposed before the folder holding its file is deleted.
        Window.Close()
        Window.Dispose()
        Db.Dispose()
        ' Clearing DataDirectory stops later code from resolving paths into a folder that no
        ' longer exists.
        AppDomain.CurrentDomain.SetData("DataDirectory", Nothing)
        Directory.Delete(Folder, True)
    End Sub

    <Fact>
    Public Sub EachReportShowsThePayersFormsOrTotals()
        ChoosePayer(Harbor)

        Dim misc = OpenReport("1099-MISC forms")
        ' The names are sorted because the test does not rely on the order in which the report
        ' returns rows.
        Assert.Equal({"Ann", "Bob"}, misc.Cast(Of DataRowView)().Select(Function(row) row("R_FNAME").ToString()).OrderBy(Function(name) name))
        Assert.Equal(1200.5D, misc.Cast(Of DataRowView)().Sum(Function(row) CDec(row("RENTS"))))
        ' P_NAME2 carries the chosen payer's name on each form row.
        Assert.Equal("Harbor Supply", misc(0)("P_NAME2"))

        Dim forms1099S = OpenReport("1099-S forms")
        Assert.Equal(2, forms1099S.Count)
        Assert.Equal(350000.25D, forms1099S.Cast(Of DataRowView)().Sum(Function(row) CDec(row("AmtGrossProceeds"))))

        ' Assert.Single requires the totals report to give exactly one row for the payer.
        Dim totals1099S = Assert.Single(OpenReport("1099-S totals").Cast(Of DataRowView)())
        ' Totals come back as text with two decimals, not as numbers, so the expected value is the
        ' string "350000.25".
        Assert.Equal("350000.25", totals1099S("Proceeds"))
        ' The count is compared as a Long because SQLite returns integers as 64-bit values.
        Assert.Equal(2L, totals1099S("FormCount"))
        Assert.Equal("Harbor Supply", totals1099S("P_NAME2"))

        Dim totalsNec = Assert.Single(OpenReport("1099-NEC totals").Cast(Of DataRowView)())
        Assert.Equal("700.00", totalsNec("NonECompensation"))
        ' The count is 1 because only Bob has a 1099-NEC form.
        Assert.Equal(1L, totalsNec("CountOfCOMPFEDID"))
    End Sub

    <Fact>
    Public Sub APayerWithoutSuchFormsGetsEmptyReports()
        ChoosePayer(Zenith)

        Assert.Equal("Cy", Assert.Single(OpenReport("1099-MISC forms").Cast(Of DataRowView)())("R_FNAME"))
        ' Harbor's 1099-S forms must not appear for Zenith, so the report is filtered by payer.
        Assert.Empty(OpenReport("1099-S forms"))
        ' A payer with no forms gets no totals row at all, rather than a row of zeros.
        Assert.Empty(OpenReport("1099-S totals"))
        Assert.Empty(OpenReport("1099-NEC totals"))
    End Sub

    ''' <summary>Clicks the report's button and returns the rows its preview window shows.</summary>
    Private Function OpenReport(buttonText As String) As DataView
        ' Single throws if no button, or more than one button, has this text.
        Window.pnlReports.Controls.OfType(Of Button)().Single(Function(button) button.Text = buttonText).PerformClick()
        ' The newest open form is taken to be the preview that the click just opened.
        Dim preview As Form = Application.OpenForms(Application.OpenForms.Count - 1)
        Dim rows = CType(preview.Controls.OfType(Of DataGridView)().Single().DataSource, DataView)
        ' Closing the preview keeps the next OpenReport call from picking up this stale form at
        ' the last index.
        preview.Close()
        Return rows
    End Function

    Private Sub ChoosePayer(payer As FilerVm)
        ' Find with True searches nested controls as well, so the combo box does not have to be a
        ' direct child of the window.
        Dim payers = CType(Window.Controls.Find("cboFiler", True).Single(), ComboBox)
        ' FindIndex gives -1 when no row has the payer's Id. That clears the selection, and the
        ' next assertion then fails.
        payers.SelectedIndex = payers.Items.Cast(Of DataRowView)().ToList().FindIndex(Function(row) CInt(row("Id")) = payer.Id)
        ' This confirms that the combo box change reached the window's SelectedFilerId.
        Assert.Equal(payer.Id, Window.SelectedFilerId)
    End Sub

    Private Function AddPayer(taxId As String, name As String) As FilerVm
        Dim payer As New FilerVm With {.TaxId = taxId, .EntityName1 = name, .AddressLine1 = "1 Main St",
                                       .City = "Austin", .StateOrProvince = "TX", .PostalCode = "78701"}
        ' The test requires Save to return an empty collection; any entry in it fails the test.
        Assert.Empty(payer.Save())
        Return payer
    End Function

    Private Function AddRecipient(payer As FilerVm, firstName As String) As RecipientVm
        ' The tax ID ends in the length of the first name, so "Ann" gives 123-45-6783 and "Cy"
        ' gives 123-45-6782.
        Dim recipient As New RecipientVm(Host, payer, 0) With {.TaxId = "123-45-678" & firstName.Length, .IsTaxIdSsn = True,
                                                                .PersonNameFirst = firstName, .PersonNameLast = "Ray",
                                                                .AddressLine1 = "2 Oak St", .City = "Austin",
                                                                .StateOrProvince = "TX", .PostalCode = "78702"}
        Assert.Empty(recipient.Save())
        Return recipient
    End Function

    Private Sub AddForm(insert As String, recipient As RecipientVm)
        ' recipient.Id is bound to @RecipientId. It is set by the earlier Save call.
        BaseVm.ExecuteNonQuery(insert, "@RecipientId", recipient.Id)
    End Sub

End Class
