Imports System.IO
Imports LanraNix.TaxSoftware.ViewModel
Imports Xunit

''' <summary>
''' The documents the forms' instruction links open stand beside the built program.
''' </summary>
Public Class InstructionTests

    <Fact>
    Public Sub EachFormsInstructionDocumentStandsBesideTheProgram()
        ' The folder of the assembly that holds TaxDatabase, taken from its CodeBase URI, so the
        ' documents are looked for where the built program sits and not in the current directory.
        Dim programFolder As String = Path.GetDirectoryName(New Uri(GetType(TaxDatabase).Assembly.CodeBase).LocalPath)
        ' Each view model gets Nothing, and only its folder and instruction file name are read.
        Dim f1096 As New IrsForm1096Vm(Nothing)
        Dim f1099Misc As New IrsForm1099MiscVm(Nothing)
        Dim f1099S As New IrsForm1099Svm(Nothing)
        For Each document In {Path.Combine(f1096.StrFolder, f1096.F1096Instruction),
                              Path.Combine(f1099Misc.StrFolder, f1099Misc.F1099MiscInstruction),
                              Path.Combine(f1099S.StrFolder, f1099S.F1099SInstruction)}
            ' The relative path doubles as the failure message, so a failure names the missing
            ' document.
            Assert.True(File.Exists(Path.Combine(programFolder, document)), document)
        Next
    End Sub

End Class
