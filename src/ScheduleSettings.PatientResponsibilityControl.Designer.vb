Partial Class ScheduleSettings
    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave

    Friend WithEvents cbZeroAllowedPatientResp As System.Windows.Forms.CheckBox
End Class
