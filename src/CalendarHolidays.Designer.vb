<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalendarHolidays
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CalendarHolidays))
        Me.pbAdd = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.fgHolidays = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pbEdit = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgHolidays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Controls.Add(Me.pbEdit)
        Me.pnlStandard.Controls.Add(Me.pbAdd)
        Me.pnlStandard.Size = New System.Drawing.Size(80, 481)
        Me.pnlStandard.Controls.SetChildIndex(Me.swButtonClose, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.pbAdd, 0)
        Me.pnlStandard.Controls.SetChildIndex(Me.pbEdit, 0)
        '
        'pbAdd
        '
        Me.pbAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbAdd.Location = New System.Drawing.Point(8, 118)
        Me.pbAdd.Name = "pbAdd"
        Me.pbAdd.Size = New System.Drawing.Size(64, 64)
        Me.pbAdd.TabIndex = 1
        Me.pbAdd.Text = "Add"
        Me.pbAdd.ZControlId = 0
        '
        'fgHolidays
        '
        Me.fgHolidays.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgHolidays.ColumnInfo = resources.GetString("fgHolidays.ColumnInfo")
        Me.fgHolidays.ExtendLastCol = True
        Me.fgHolidays.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgHolidays.Location = New System.Drawing.Point(86, 8)
        Me.fgHolidays.Name = "fgHolidays"
        Me.fgHolidays.Rows.Count = 1
        Me.fgHolidays.Rows.DefaultSize = 25
        Me.fgHolidays.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgHolidays.Size = New System.Drawing.Size(450, 461)
        Me.fgHolidays.StyleInfo = resources.GetString("fgHolidays.StyleInfo")
        Me.fgHolidays.TabIndex = 93
        '
        'pbEdit
        '
        Me.pbEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbEdit.Location = New System.Drawing.Point(8, 188)
        Me.pbEdit.Name = "pbEdit"
        Me.pbEdit.Size = New System.Drawing.Size(64, 64)
        Me.pbEdit.TabIndex = 2
        Me.pbEdit.Text = "Edit"
        Me.pbEdit.ZControlId = 0
        '
        'CalendarHolidays
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(548, 481)
        Me.Controls.Add(Me.fgHolidays)
        Me.Name = "CalendarHolidays"
        Me.Text = "Calendar Holidays"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.fgHolidays, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgHolidays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbAdd As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents fgHolidays As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pbEdit As Melralin.Solutions.swWindowControls.swButtonGeneric
End Class
