Namespace Global.Administration.busobjTwilio
    Public Class Twilio
        Public Sub New(ByVal accountSid As String, ByVal authToken As String)
        End Sub
        Public ReadOnly Property LastErrorString As String
        Public Sub GetOutboundStatusReceipts(ByVal fromNumber As String, ByVal sinceUtc As String, ByVal flag As Boolean)
        End Sub
        Public Sub GetMessages(ByVal toNumber As String, ByVal sinceUtc As String)
        End Sub
    End Class
End Namespace
