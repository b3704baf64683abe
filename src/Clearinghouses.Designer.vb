<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Clearinghouses
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Clearinghouses))
        Me.fgClearingHouses = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pbEdit = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.pbNew = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.pbDelete = New Melralin.Solutions.swWindowControls.swButtonGeneric
        Me.pnlStandard.SuspendLayout()
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgClearingHouses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStandard
        '
        Me.pnlStandard.Controls.Add(Me.pbDelete)
        Me.pnlStandard.Controls.Add(Me.pbEdit)
        Me.pnlStandard.Controls.Add(Me.pbNew)
        Me.pnlStandard.Size = New System.Drawing.Size(80, 364)
        '
        'swButtonClose
        '
        Me.pnlStandard.Controls.SetChildIndex(Me.swButtonClose, 0)
        '
        'pbNew
        '
        Me.pnlStandard.Controls.SetChildIndex(Me.pbNew, 0)
        '
        'pbEdit
        '
        Me.pnlStandard.Controls.SetChildIndex(Me.pbEdit, 0)
        '
        'pbDelete
        '
        Me.pnlStandard.Controls.SetChildIndex(Me.pbDelete, 0)
        '
        'fgClearingHouses
        '
        Me.fgClearingHouses.AllowEditing = False
        Me.fgClearingHouses.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgClearingHouses.ColumnInfo = resources.GetString("fgClearingHouses.ColumnInfo")
        Me.fgClearingHouses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgClearingHouses.ExtendLastCol = True
        Me.fgClearingHouses.Location = New System.Drawing.Point(80, 0)
        Me.fgClearingHouses.Name = "fgClearingHouses"
        Me.fgClearingHouses.Rows.Count = 1
        Me.fgClearingHouses.Rows.DefaultSize = 23
        Me.fgClearingHouses.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgClearingHouses.Size = New System.Drawing.Size(407, 364)
        Me.fgClearingHouses.StyleInfo = resources.GetString("fgClearingHouses.StyleInfo")
        Me.fgClearingHouses.TabIndex = 19
        '
        'pbEdit
        '
        Me.pbEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbEdit.Location = New System.Drawing.Point(8, 213)
        Me.pbEdit.Name = "pbEdit"
        Me.pbEdit.Size = New System.Drawing.Size(64, 64)
        Me.pbEdit.TabIndex = 4
        Me.pbEdit.Text = "Edit"
        Me.pbEdit.ZControlId = 0
        '
        'pbNew
        '
        Me.pbNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbNew.Location = New System.Drawing.Point(8, 141)
        Me.pbNew.Name = "pbNew"
        Me.pbNew.Size = New System.Drawing.Size(64, 64)
        Me.pbNew.TabIndex = 3
        Me.pbNew.Text = "New"
        Me.pbNew.ZControlId = 0
        '
        'pbDelete
        '
        Me.pbDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pbDelete.Location = New System.Drawing.Point(8, 285)
        Me.pbDelete.Name = "pbDelete"
        Me.pbDelete.Size = New System.Drawing.Size(64, 64)
        Me.pbDelete.TabIndex = 5
        Me.pbDelete.Text = "Delete"
        Me.pbDelete.Visible = False
        Me.pbDelete.ZControlId = 0
        '
        'Clearinghouses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(487, 364)
        Me.Controls.Add(Me.fgClearingHouses)
        Me.Name = "Clearinghouses"
        Me.Text = "Clearinghouses"
        Me.Controls.SetChildIndex(Me.pnlStandard, 0)
        Me.Controls.SetChildIndex(Me.fgClearingHouses, 0)
        Me.pnlStandard.ResumeLayout(False)
        CType(Me.myDataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgClearingHouses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fgClearingHouses As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pbDelete As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents pbEdit As Melralin.Solutions.swWindowControls.swButtonGeneric
    Friend WithEvents pbNew As Melralin.Solutions.swWindowControls.swButtonGeneric
End Class
