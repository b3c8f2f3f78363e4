' Stand-in for the DevExpress report engine, which can't be had here (see README): only the members the
' reports of LanraNix.TaxSoftware.View use, written for this project.

Namespace DevExpress.Utils

    ''' <summary>A control's position on its band, in report units.</summary>
    Public Structure PointFloat
        Public Sub New(x As Single, y As Single)
            Me.X = x
            Me.Y = y
        End Sub

        Public Property X As Single
        Public Property Y As Single
    End Structure

End Namespace
