Namespace Global.Melralin.Solutions.swfrmStandardSave
    Public Class swfrmStandardSave
        Inherits Melralin.Solutions.swfrmStandard.swfrmStandard
        Public Property ZTableName As String
        Public Property ZScreenId As Integer
        Public bManualSave As Boolean
        Public Overridable Function GetNewKey() As Boolean
            Return True
        End Function
        Public Overridable Function ValidateForm() As Boolean
            Return True
        End Function
        Public Overridable Function LoadComplete(ByVal bNew As Boolean) As Boolean
            Return True
        End Function
        Public Overridable Function SaveBegin() As Boolean
            Return True
        End Function
        Public Overridable Function SaveComplete() As Boolean
            Return True
        End Function
    End Class
End Namespace
