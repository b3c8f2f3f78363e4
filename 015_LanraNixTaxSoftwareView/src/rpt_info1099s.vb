Partial Public Class rpt_info1099s

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
