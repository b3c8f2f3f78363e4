Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Opens a page or document in the program the desktop registers for it.
''' </summary>
Public NotInheritable Class WebApiCall

    Private Sub New()
    End Sub

    ''' <summary>
    ''' A web address is handed on as it is. A local path may use "\" separators; a missing local
    ''' file, or a desktop that cannot open the target, is reported in a message box.
    ''' </summary>
    Public Shared Sub OpenSite(path As String)
        Dim target As String = path
        If Not (path.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse path.StartsWith("https://", StringComparison.OrdinalIgnoreCase)) Then
            target = path.Replace("\"c, IO.Path.DirectorySeparatorChar)
            If Not File.Exists(target) Then
                MessageBox.Show("The document could not be found:" & Environment.NewLine & target, "Open", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If
        Try
            Process.Start(New ProcessStartInfo(target) With {.UseShellExecute = True})
        Catch ex As Exception When TypeOf ex Is System.ComponentModel.Win32Exception OrElse TypeOf ex Is InvalidOperationException
            Try
                ' Mono on a Unix-like system does not hand a document to the desktop's opener; xdg-open does.
                If Environment.OSVersion.Platform <> PlatformID.Unix Then Throw ex
                Process.Start(New ProcessStartInfo("xdg-open", """" & target & """") With {.UseShellExecute = False})
            Catch
                MessageBox.Show("The document could not be opened:" & Environment.NewLine & target & Environment.NewLine & ex.Message, "Open", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End Try
    End Sub

End Class
