' Stand-in for the maker's Twilio client (Administration.busobjTwilio): texts go to an outbox folder on this machine; replies and delivery receipts are read from an inbox folder. Nothing leaves the machine.
Imports Melralin.StandIn

Namespace Global.Administration.busobjTwilio
    Public Class Twilio
        Private ReadOnly _accountSid As String
        Private ReadOnly _authToken As String
        Private _lastError As String = ""
        ''' <summary>The SMS folder beside the program: outbox\ gets one file per text sent; inbox\ takes reply and receipt files, moved to inbox\processed\ once read.</summary>
        Public Shared ReadOnly Property SmsFolder As String = System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "sms")
        Public Shared ReadOnly Property OutboxFolder As String = System.IO.Path.Combine(SmsFolder, "outbox")
        Public Shared ReadOnly Property InboxFolder As String = System.IO.Path.Combine(SmsFolder, "inbox")

        Public Sub New(ByVal accountSid As String, ByVal authToken As String)
            _accountSid = If(accountSid, "")
            _authToken = If(authToken, "")
        End Sub

        Public ReadOnly Property LastErrorString As String
            Get
                Return _lastError
            End Get
        End Property

        Private Function Authorised() As Boolean
            If _accountSid.Trim = "" OrElse _authToken = "" Then
                _lastError = "Twilio: the account SID and auth token are required."
                Return False
            End If
            Return True
        End Function

        ''' <summary>A phone number as +digits (10 digits count as a North American number).</summary>
        Public Shared Function NormalizePhone(ByVal phone As String) As String
            Dim digits As String = New String(If(phone, "").Where(AddressOf Char.IsDigit).ToArray())
            If digits = "" Then Return ""
            If digits.Length = 10 Then digits = "1" & digits
            Return "+" & digits
        End Function

        ''' <summary>Sends a text: writes it to the outbox and records it in sms_messages. Returns the message id, or "" when refused.</summary>
        Public Function SendMessage(ByVal fromNumber As String, ByVal toNumber As String, ByVal body As String, ByVal messageType As String, ByVal patientId As Integer, ByVal appointmentId As Integer) As String
            _lastError = ""
            If Not Authorised() Then Return ""
            Dim sTo As String = NormalizePhone(toNumber)
            If sTo.Length < 11 Then
                _lastError = "Twilio: '" & toNumber & "' is not a valid phone number."
                Return ""
            End If
            Dim sid As String = "SM" & Guid.NewGuid.ToString("N")
            Dim sentDt As Date = Now
            System.IO.Directory.CreateDirectory(OutboxFolder)
            System.IO.File.WriteAllText(System.IO.Path.Combine(OutboxFolder, sentDt.ToString("yyyyMMdd-HHmmss-") & sid & ".txt"),
                "MessageSid: " & sid & vbCrLf & "Date: " & sentDt.ToString("yyyy-MM-dd HH:mm:ss") & vbCrLf & "From: " & NormalizePhone(fromNumber) & vbCrLf & "To: " & sTo & vbCrLf & vbCrLf & body)
            Db.Exec("insert into sms_messages (message_sid, direction, from_number, to_number, body, status, message_type, patient_id, appointment_id, sent_dt, status_dt, read_flag, phone, message, message_dt) values (@sid, 'outbound', @from, @to, @body, 'sent', @type, @patient, @appt, @dt, @dt, 'Y', @to, @body, @dt)",
                    "@sid", sid, "@from", NormalizePhone(fromNumber), "@to", sTo, "@body", body, "@type", messageType, "@patient", patientId, "@appt", appointmentId, "@dt", sentDt)
            Return sid
        End Function

        ''' <summary>Reads the delivery receipts in the inbox (files with MessageSid: and Status:) into sms_messages.status.</summary>
        Public Sub GetOutboundStatusReceipts(ByVal fromNumber As String, ByVal sinceUtc As String, ByVal flag As Boolean)
            _lastError = ""
            If Not Authorised() Then Return
            For Each msg In ReadInbox()
                If msg.ContainsKey("messagesid") AndAlso msg.ContainsKey("status") Then
                    Db.Exec("update sms_messages set status = @status, status_dt = @dt where message_sid = @sid", "@status", msg("status"), "@dt", Now, "@sid", msg("messagesid"))
                    Db.Exec("update appointments set sms_status = @status where appointment_id = (select appointment_id from sms_messages where message_sid = @sid)", "@status", msg("status"), "@sid", msg("messagesid"))
                    Processed(msg("file"))
                End If
            Next
        End Sub

        ''' <summary>Reads the replies in the inbox (files with From: and a body) into sms_messages as unread inbound texts, matched to the patient by mobile phone.</summary>
        Public Sub GetMessages(ByVal toNumber As String, ByVal sinceUtc As String)
            _lastError = ""
            If Not Authorised() Then Return
            For Each msg In ReadInbox()
                If msg.ContainsKey("from") AndAlso Not msg.ContainsKey("status") Then
                    Dim sFrom As String = NormalizePhone(msg("from"))
                    Dim receivedDt As Date = Now
                    If msg.ContainsKey("date") AndAlso IsDate(msg("date")) Then receivedDt = CDate(msg("date"))
                    Db.Exec("insert into sms_messages (message_sid, direction, from_number, to_number, body, status, message_type, patient_id, appointment_id, sent_dt, status_dt, read_flag, phone, message, message_dt) values (@sid, 'inbound', @from, @to, @body, 'received', 'Reply', @patient, 0, @dt, @dt, 'N', @from, @body, @dt)",
                            "@sid", If(msg.ContainsKey("messagesid"), msg("messagesid"), "SM" & Guid.NewGuid.ToString("N")), "@from", sFrom,
                            "@to", NormalizePhone(If(msg.ContainsKey("to"), msg("to"), toNumber)), "@body", msg("body"), "@patient", PatientByPhone(sFrom), "@dt", receivedDt)
                    Processed(msg("file"))
                End If
            Next
        End Sub

        ''' <summary>The patient whose mobile phone is this number, or 0.</summary>
        Public Shared Function PatientByPhone(ByVal phone As String) As Integer
            For Each row As DataRow In Db.Table("select patient_id, mobile_phone_1 from patient where mobile_phone_1 is not null").Rows
                If NormalizePhone(CStr(row(1))) = phone Then Return CInt(row(0))
            Next
            Return 0
        End Function

        ' Each inbox file: "Key: value" header lines, then a blank line and the text (or a Body: header).
        Private Function ReadInbox() As List(Of Dictionary(Of String, String))
            Dim list As New List(Of Dictionary(Of String, String))
            If Not System.IO.Directory.Exists(InboxFolder) Then Return list
            For Each f In System.IO.Directory.GetFiles(InboxFolder).OrderBy(Function(x) x)
                Try
                    Dim msg As New Dictionary(Of String, String) From {{"file", f}, {"body", ""}}
                    Dim lines() As String = System.IO.File.ReadAllText(f).Replace(vbCrLf, vbLf).Split(CChar(vbLf))
                    Dim i As Integer = 0
                    While i < lines.Length AndAlso lines(i).Trim <> "" AndAlso lines(i).Contains(":")
                        Dim k As Integer = lines(i).IndexOf(":"c)
                        msg(lines(i).Substring(0, k).Trim.ToLower) = lines(i).Substring(k + 1).Trim
                        i += 1
                    End While
                    If i < lines.Length - 1 Then msg("body") = String.Join(vbCrLf, lines.Skip(i + 1)).Trim
                    list.Add(msg)
                Catch ex As Exception
                    _lastError &= "Twilio: can't read " & f & ": " & ex.Message & " "
                End Try
            Next
            Return list
        End Function

        Private Shared Sub Processed(ByVal file As String)
            Dim done As String = System.IO.Path.Combine(InboxFolder, "processed")
            System.IO.Directory.CreateDirectory(done)
            Dim target As String = System.IO.Path.Combine(done, System.IO.Path.GetFileName(file))
            If System.IO.File.Exists(target) Then System.IO.File.Delete(target)
            System.IO.File.Move(file, target)
        End Sub
    End Class
End Namespace
