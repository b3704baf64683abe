' Stand-in for the maker's global functions that the appointment jobs call (Melralin.Solutions.globals.swglobals): audit trail, ChiroWrite check-in visits, patient charges, balance and deductible.
Imports Melralin.StandIn.Db

Namespace Global.Melralin.Solutions.globals
    Partial Public Module swglobals
        ' Payments that are not voided (patient_payment.voided).
        Private Const NotVoided As String = "(voided is null or voided <> 'Y')"

        ''' <summary>Writes one audit_log row (who, patient, case, table, what, old and new values) while auditing is on.</summary>
        Public Sub AuditInsert(ByVal a As Integer, ByVal patientId As Integer, ByVal caseId As Integer, ByVal d As Integer, ByVal oldValues As String, ByVal newValues As String, ByVal tableName As String, ByVal description As String, ByVal action As String)
            If Not gEnableAuditing Then Exit Sub
            Exec("insert into audit_log (employee_id, patient_id, case_id, table_name, description, action, old_values, new_values, audit_dt) values (@emp, @p, @c, @t, @d, @a, @old, @new, @now)",
                 "@emp", gnEmployeeId, "@p", patientId, "@c", caseId, "@t", tableName, "@d", description, "@a", action, "@old", oldValues, "@new", newValues, "@now", Now)
        End Sub

        ''' <summary>The ChiroWrite side of a check-in: "In" and "Out" make sure the appointment has its visits row
        ''' (dated at check-in, check-out or now); "Remove" deletes it. Visit types marked dont_check_in get none.</summary>
        Public Sub CreateChiroWriteCheckin(ByVal patientId As Integer, ByVal caseId As Integer, ByVal providerId As Integer, ByVal visitTypeId As Integer, ByVal appointmentId As Object, ByVal f As Integer, ByVal mode As String, ByVal checkIn As Object, ByVal checkOut As Object)
            If mode = "Remove" Then
                Exec("delete from visits where appointment_id = @a", "@a", appointmentId)
            ElseIf patientId > 0 AndAlso Not SchedulerGlobals.globals.gVisitTypesIgnored.Contains(visitTypeId) AndAlso CInt(Scalar("select count(*) from visits where appointment_id = @a", "@a", appointmentId)) = 0 Then
                Dim visitDate As Date = dtNullToEmpty(If(mode = "Out", checkOut, checkIn))
                Exec("insert into visits (visit_id, patient_id, case_id, visit_date, appointment_id) values (@v, @p, @c, @dt, @a)",
                     "@v", GetKey("visits", "visit_id"), "@p", patientId, "@c", caseId, "@dt", If(visitDate.Year > 1, visitDate, Now), "@a", appointmentId)
            End If
        End Sub

        ''' <summary>The patient's charges (on the case when one is given) between two dates, either may be "".</summary>
        Public Sub CalculatePatientCharges(ByVal patientId As Integer, ByRef amount As Decimal, ByVal caseId As Integer, ByVal startDt As String, ByVal endDt As String, ByVal includeVoided As Boolean)
            Dim sql As String = "select sum(charge_amt) from patient_payment where patient_id = @p"
            If caseId > 0 Then sql &= " and case_id = @c"
            If startDt <> "" Then sql &= " and payment_dt >= @s"
            If endDt <> "" Then sql &= " and payment_dt < @e"
            If Not includeVoided Then sql &= " and " & NotVoided
            amount = decNullToZero(Scalar(sql, "@p", patientId, "@c", caseId, "@s", If(startDt = "", Nothing, CObj(CDate(startDt))), "@e", If(endDt = "", Nothing, CObj(CDate(endDt).AddDays(1)))))
        End Sub

        ''' <summary>Paid less charged over the patient's payments: above zero a credit, below zero due.</summary>
        Public Sub CalculateCurrentBalance(ByVal patientId As Integer, ByRef balance As Decimal)
            balance = decNullToZero(Scalar("select sum(isnull(paid_amt, 0) - isnull(charge_amt, 0)) from patient_payment where patient_id = @p and " & NotVoided, "@p", patientId))
        End Sub

        ''' <summary>What the case's charges since the deductible's start (to endDt when given) have met of its deductible.</summary>
        Public Function CalculateDeductible(ByVal patientId As Integer, ByVal caseId As Integer, ByVal startDt As Date, ByVal endDt As Date, ByVal e As Integer) As Decimal
            Dim charges As Decimal
            CalculatePatientCharges(patientId, charges, caseId, startDt.ToShortDateString, If(endDt.Year > 1, endDt.ToShortDateString, ""), False)
            Dim deductible As Decimal = decNullToZero(Scalar("select deductible from cases where case_id = @c", "@c", caseId))
            Return If(deductible > 0, Math.Min(charges, deductible), charges)
        End Function
    End Module
End Namespace
