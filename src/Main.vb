' Designer part of the Main form that releases its component container on disposal and declares
' two private fields.
Imports RenlaRex.Globals
Imports SchedulerShared
Imports SharedBilling
Imports SharedAdmin
Imports Mono.Database.Globals

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, not from the finalizer, and only
            ' if any were created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, this still disposes the base form when releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private bOkToContinue As Boolean
    Private patientIdSelectedBeforeTabChange As Integer

End Class
