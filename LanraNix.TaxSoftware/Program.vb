Imports System.Configuration
Imports LanraNix.TaxSoftware.ViewModel
Imports Mono.Data.Sqlite

''' <summary>
''' The start of the tax software: opens (and if need be creates and upgrades) the database the
''' configuration's connection string TaxSoftware_2026 names, then shows the main window.
''' </summary>
Public Module Program

    <STAThread>
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        ' |DataDirectory| in the connection strings is the program's folder unless set otherwise.
        If AppDomain.CurrentDomain.GetData("DataDirectory") Is Nothing Then
            AppDomain.CurrentDomain.SetData("DataDirectory", AppDomain.CurrentDomain.BaseDirectory)
        End If

        Dim connection As SqliteConnection
        Try
            Dim settings = ConfigurationManager.ConnectionStrings(TaxDatabase.ConnectionName)
            If settings Is Nothing Then Throw New ConfigurationErrorsException("The connection string " & TaxDatabase.ConnectionName & " is missing from the configuration.")
            connection = TaxDatabase.Open(settings.ConnectionString)
        Catch ex As Exception When TypeOf ex Is ConfigurationErrorsException OrElse TypeOf ex Is SqliteException OrElse TypeOf ex Is InvalidOperationException
            MessageBox.Show("The database could not be opened:" & Environment.NewLine & ex.Message, "LanraNix Tax Software", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        Using connection
            Application.Run(New MainForm(New MdiHostVm(connection)))
        End Using
    End Sub

End Module
