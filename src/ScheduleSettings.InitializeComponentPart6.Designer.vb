Partial Class ScheduleSettings
    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScheduleSettings))
        Me.cmbSubjectLine3_2.Location = New System.Drawing.Point(385, 221)
        Me.cmbSubjectLine3_2.Name = "cmbSubjectLine3_2"
        Me.cmbSubjectLine3_2.Size = New System.Drawing.Size(187, 26)
        Me.cmbSubjectLine3_2.TabIndex = 34
        Me.cmbSubjectLine3_2.ZColumnName = ""
        Me.cmbSubjectLine3_2.ZComboBoxId = -133
        Me.cmbSubjectLine3_2.ZControlId = 0
        Me.cmbSubjectLine3_2.ZDataType = "String"
        Me.cmbSubjectLine3_2.ZIsKey = False
        Me.cmbSubjectLine3_2.ZTableName = Nothing
        Me.cmbSubjectLine3_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubjectLine3_1.Location = New System.Drawing.Point(195, 221)
        Me.cmbSubjectLine3_1.Name = "cmbSubjectLine3_1"
        Me.cmbSubjectLine3_1.Size = New System.Drawing.Size(187, 26)
        Me.cmbSubjectLine3_1.TabIndex = 33
        Me.cmbSubjectLine3_1.ZColumnName = ""
        Me.cmbSubjectLine3_1.ZComboBoxId = -133
        Me.cmbSubjectLine3_1.ZControlId = 0
        Me.cmbSubjectLine3_1.ZDataType = "String"
        Me.cmbSubjectLine3_1.ZIsKey = False
        Me.cmbSubjectLine3_1.ZTableName = Nothing
        Me.SwLabel28.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel28.Location = New System.Drawing.Point(43, 222)
        Me.SwLabel28.Name = "SwLabel28"
        Me.SwLabel28.Size = New System.Drawing.Size(159, 23)
        Me.SwLabel28.TabIndex = 36
        Me.SwLabel28.Text = "Summary:"
        Me.SwLabel28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel28.ZControlId = 0
        Me.cbEnableGoogleSync.AutoSize = True
        Me.cbEnableGoogleSync.BackColor = System.Drawing.Color.Transparent
        Me.cbEnableGoogleSync.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEnableGoogleSync.Location = New System.Drawing.Point(46, 40)
        Me.cbEnableGoogleSync.Margin = New System.Windows.Forms.Padding(4)
        Me.cbEnableGoogleSync.Name = "cbEnableGoogleSync"
        Me.cbEnableGoogleSync.Size = New System.Drawing.Size(156, 21)
        Me.cbEnableGoogleSync.TabIndex = 31
        Me.cbEnableGoogleSync.Text = "Enable Google Sync"
        Me.cbEnableGoogleSync.UseVisualStyleBackColor = False
        Me.SwLabel16.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel16.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel16.ForeColor = System.Drawing.Color.RoyalBlue
        Me.SwLabel16.Location = New System.Drawing.Point(23, 13)
        Me.SwLabel16.Name = "SwLabel16"
        Me.SwLabel16.Size = New System.Drawing.Size(199, 23)
        Me.SwLabel16.TabIndex = 32
        Me.SwLabel16.Text = "Google Calendar Sync"
        Me.SwLabel16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel16.ZControlId = 0
        Me.pbSyncFutureAppointments.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbSyncFutureAppointments.Location = New System.Drawing.Point(646, 502)
        Me.pbSyncFutureAppointments.Name = "pbSyncFutureAppointments"
        Me.pbSyncFutureAppointments.Size = New System.Drawing.Size(105, 45)
        Me.pbSyncFutureAppointments.TabIndex = 8
        Me.pbSyncFutureAppointments.Text = "Sync Future Appointments"
        Me.pbSyncFutureAppointments.ZControlId = 0
        Me.pbSync.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbSync.Location = New System.Drawing.Point(656, 550)
        Me.pbSync.Name = "pbSync"
        Me.pbSync.Size = New System.Drawing.Size(85, 32)
        Me.pbSync.TabIndex = 9
        Me.pbSync.Text = "Sync"
        Me.pbSync.ZControlId = 0
        Me.SwFileOpen1.Image = CType(resources.GetObject("SwFileOpen1.Image"), System.Drawing.Image)
        Me.SwFileOpen1.Location = New System.Drawing.Point(733, 74)
        Me.SwFileOpen1.MyFieldToUpdate = Me.txtAccessTokenPath
        Me.SwFileOpen1.Name = "SwFileOpen1"
        Me.SwFileOpen1.Size = New System.Drawing.Size(32, 23)
        Me.SwFileOpen1.TabIndex = 1
        Me.SwFileOpen1.ZFolderOnly = True
        Me.txtAccessTokenPath.EnableSpellChecking = False
        Me.txtAccessTokenPath.Location = New System.Drawing.Point(195, 74)
        Me.txtAccessTokenPath.Name = "txtAccessTokenPath"
        Me.txtAccessTokenPath.Size = New System.Drawing.Size(532, 24)
        Me.txtAccessTokenPath.TabIndex = 0
        Me.txtAccessTokenPath.Z_Val_FieldReference = Nothing
        Me.txtAccessTokenPath.Z_Val_MaskEdit = ""
        Me.txtAccessTokenPath.Z_Val_RegExPattern = Melralin.Solutions.swWindowControls.swTextBox.RegularExpressionModes.pattern_default
        Me.txtAccessTokenPath.Z_Val_Required = False
        Me.txtAccessTokenPath.Z_Val_ShowErrorIcon = False
        Me.txtAccessTokenPath.Z_Val_ValidationMode = Melralin.Solutions.swWindowControls.swTextBox.ValidationModes.validate_lostfocus
        Me.txtAccessTokenPath.Z_Val_ValidText = Nothing
        Me.txtAccessTokenPath.ZColumnName = ""
        Me.txtAccessTokenPath.ZControlId = 0
        Me.txtAccessTokenPath.ZDataType = Nothing
        Me.txtAccessTokenPath.ZIsKey = False
        Me.txtAccessTokenPath.ZNotesMiscKey = False
        Me.txtAccessTokenPath.ZScreenPartId = 0
        Me.txtAccessTokenPath.ZTableName = Nothing
        Me.SwLabel17.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel17.Location = New System.Drawing.Point(43, 75)
        Me.SwLabel17.Name = "SwLabel17"
        Me.SwLabel17.Size = New System.Drawing.Size(146, 23)
        Me.SwLabel17.TabIndex = 30
        Me.SwLabel17.Text = "Access Token Path:"
        Me.SwLabel17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel17.ZControlId = 0
        Me.SwLabel31.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel31.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwLabel31.ForeColor = System.Drawing.Color.RoyalBlue
        Me.SwLabel31.Location = New System.Drawing.Point(23, 124)
        Me.SwLabel31.Name = "SwLabel31"
        Me.SwLabel31.Size = New System.Drawing.Size(233, 23)
        Me.SwLabel31.TabIndex = 26
        Me.SwLabel31.Text = "Appointment Subject Display"
        Me.SwLabel31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel31.ZControlId = 0
        Me.cmbSubjectLine2_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubjectLine2_3.Location = New System.Drawing.Point(578, 185)
        Me.cmbSubjectLine2_3.Name = "cmbSubjectLine2_3"
        Me.cmbSubjectLine2_3.Size = New System.Drawing.Size(187, 26)
        Me.cmbSubjectLine2_3.TabIndex = 7
        Me.cmbSubjectLine2_3.ZColumnName = ""
        Me.cmbSubjectLine2_3.ZComboBoxId = -133
        Me.cmbSubjectLine2_3.ZControlId = 0
        Me.cmbSubjectLine2_3.ZDataType = "String"
        Me.cmbSubjectLine2_3.ZIsKey = False
        Me.cmbSubjectLine2_3.ZTableName = Nothing
        Me.cmbSubjectLine2_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubjectLine2_2.Location = New System.Drawing.Point(385, 185)
        Me.cmbSubjectLine2_2.Name = "cmbSubjectLine2_2"
        Me.cmbSubjectLine2_2.Size = New System.Drawing.Size(187, 26)
        Me.cmbSubjectLine2_2.TabIndex = 6
        Me.cmbSubjectLine2_2.ZColumnName = ""
        Me.cmbSubjectLine2_2.ZComboBoxId = -133
        Me.cmbSubjectLine2_2.ZControlId = 0
        Me.cmbSubjectLine2_2.ZDataType = "String"
        Me.cmbSubjectLine2_2.ZIsKey = False
        Me.cmbSubjectLine2_2.ZTableName = Nothing
        Me.cmbSubjectLine2_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubjectLine2_1.Location = New System.Drawing.Point(195, 185)
        Me.cmbSubjectLine2_1.Name = "cmbSubjectLine2_1"
        Me.cmbSubjectLine2_1.Size = New System.Drawing.Size(187, 26)
        Me.cmbSubjectLine2_1.TabIndex = 5
        Me.cmbSubjectLine2_1.ZColumnName = ""
        Me.cmbSubjectLine2_1.ZComboBoxId = -133
        Me.cmbSubjectLine2_1.ZControlId = 0
        Me.cmbSubjectLine2_1.ZDataType = "String"
        Me.cmbSubjectLine2_1.ZIsKey = False
        Me.cmbSubjectLine2_1.ZTableName = Nothing
        Me.cmbSubjectLine1_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubjectLine1_3.Location = New System.Drawing.Point(578, 150)
        Me.cmbSubjectLine1_3.Name = "cmbSubjectLine1_3"
        Me.cmbSubjectLine1_3.Size = New System.Drawing.Size(187, 26)
        Me.cmbSubjectLine1_3.TabIndex = 4
        Me.cmbSubjectLine1_3.ZColumnName = ""
        Me.cmbSubjectLine1_3.ZComboBoxId = -133
        Me.cmbSubjectLine1_3.ZControlId = 0
        Me.cmbSubjectLine1_3.ZDataType = "String"
        Me.cmbSubjectLine1_3.ZIsKey = False
        Me.cmbSubjectLine1_3.ZTableName = Nothing
        Me.cmbSubjectLine1_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubjectLine1_2.Location = New System.Drawing.Point(385, 150)
        Me.cmbSubjectLine1_2.Name = "cmbSubjectLine1_2"
        Me.cmbSubjectLine1_2.Size = New System.Drawing.Size(187, 26)
        Me.cmbSubjectLine1_2.TabIndex = 3
        Me.cmbSubjectLine1_2.ZColumnName = ""
        Me.cmbSubjectLine1_2.ZComboBoxId = -133
        Me.cmbSubjectLine1_2.ZControlId = 0
        Me.cmbSubjectLine1_2.ZDataType = "String"
        Me.cmbSubjectLine1_2.ZIsKey = False
        Me.cmbSubjectLine1_2.ZTableName = Nothing
        Me.cmbSubjectLine1_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubjectLine1_1.Location = New System.Drawing.Point(195, 150)
        Me.cmbSubjectLine1_1.Name = "cmbSubjectLine1_1"
        Me.cmbSubjectLine1_1.Size = New System.Drawing.Size(187, 26)
        Me.cmbSubjectLine1_1.TabIndex = 2
        Me.cmbSubjectLine1_1.ZColumnName = ""
        Me.cmbSubjectLine1_1.ZComboBoxId = -133
        Me.cmbSubjectLine1_1.ZControlId = 0
        Me.cmbSubjectLine1_1.ZDataType = "String"
        Me.cmbSubjectLine1_1.ZIsKey = False
        Me.cmbSubjectLine1_1.ZTableName = Nothing
        Me.SwLabel30.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel30.Location = New System.Drawing.Point(43, 186)
        Me.SwLabel30.Name = "SwLabel30"
        Me.SwLabel30.Size = New System.Drawing.Size(134, 23)
        Me.SwLabel30.TabIndex = 19
        Me.SwLabel30.Text = "Subject Line 2:"
        Me.SwLabel30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel30.ZControlId = 0
        Me.SwLabel29.BackColor = System.Drawing.Color.Transparent
        Me.SwLabel29.Location = New System.Drawing.Point(43, 151)
        Me.SwLabel29.Name = "SwLabel29"
        Me.SwLabel29.Size = New System.Drawing.Size(134, 23)
        Me.SwLabel29.TabIndex = 18
        Me.SwLabel29.Text = "Subject Line 1:"
        Me.SwLabel29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwLabel29.ZControlId = 0
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(895, 627)
        Me.Controls.Add(Me.C1DockingTab1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ScheduleSettings"
        Me.Text = "Settings"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.C1DockingTab1, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTab1.ResumeLayout(False)
        Me.C1DockingTabPage1.ResumeLayout(False)
        Me.C1DockingTabPage1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.C1DockingTabPage2.ResumeLayout(False)
        Me.C1DockingTabPage2.PerformLayout()
        Me.C1DockingTabPage3.ResumeLayout(False)
        Me.C1DockingTabPage3.PerformLayout()
        CType(Me.C1TextDockingTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1TextDockingTab.ResumeLayout(False)
        Me.tpReminders.ResumeLayout(False)
        Me.tpReminders.PerformLayout()
        Me.tpBirthdays.ResumeLayout(False)
        Me.tpBirthdays.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.C1DockingTabPage4.ResumeLayout(False)
        Me.C1DockingTabPage4.PerformLayout()
        CType(Me.fgPanelInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTabPage5.ResumeLayout(False)
        Me.C1DockingTabPage5.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.C1DockingTabPage6.ResumeLayout(False)
        Me.C1DockingTabPage6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TabPageGoogle.ResumeLayout(False)
        Me.TabPageGoogle.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
