Namespace Global.Melralin.Solutions.swfrmStandard
    Public Class swfrmStandard
        Inherits System.Windows.Forms.Form
        Protected Friend pnlStandard As System.Windows.Forms.Panel
        Protected Friend WithEvents swButtonClose As Melralin.Solutions.swWindowControls.swButtonGeneric
        Protected Friend myDataset As System.Data.DataSet
        Public Sub AddErrorMessage(ByVal message As String)
        End Sub
    End Class
End Namespace
