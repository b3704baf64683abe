Namespace Global.Melralin.Solutions.swWindowControls
    Public Class swTextBox
        Inherits System.Windows.Forms.TextBox
        Public Property EnableSpellChecking As Boolean
        Public Property ZColumnName As String
        Public Property ZControlId As Integer
        Public Property ZDataType As String
        Public Property ZIsKey As Boolean
        Public Property ZNotesMiscKey As Boolean
        Public Property ZScreenPartId As Integer
        Public Property ZTableName As String
        Public Property Z_Val_FieldReference As Object
        Public Property Z_Val_MaskEdit As String
        Public Property Z_Val_RegExPattern As RegularExpressionModes
        Public Property Z_Val_Required As Boolean
        Public Property Z_Val_ShowErrorIcon As Boolean
        Public Property Z_Val_ValidText As String
        Public Property Z_Val_ValidationMode As ValidationModes
        Public Enum RegularExpressionModes
            None
            All_Email
            NoCheck
            NoneSelected
            NotSet
            RegExPattern_None
            pattern_default
        End Enum
        Public Enum ValidationModes
            None
            All
            Custom
            CustomMaskEdit
            [Integer]
            NoCheck
            NoValidation
            NotSet
            Numeric
            NumericWholeNumbers
            Phone
            validate_lostfocus
        End Enum
    End Class
    Public Class swComboBox
        Inherits System.Windows.Forms.ComboBox
        Public Property ZColumnName As String
        Public Property ZComboBoxId As Short
        Public Property ZControlId As Short
        Public Property ZDataType As String
        Public Property ZIsKey As Boolean
        Public Property ZTableName As String
        Public Sub LoadComboBox()
        End Sub
        Public Sub AddItem(ByVal value As Integer, ByVal text As String)
        End Sub
        Public Sub AddItemString(ByVal value As String, ByVal text As String)
        End Sub
        Public Sub RemoveStaticItem(ByVal value As String)
        End Sub
    End Class
    Public Class swLabel
        Inherits System.Windows.Forms.Label
        Public Property ZControlId As Integer
    End Class
    Public Class swPanel
        Inherits System.Windows.Forms.Panel
        Public Property ZColumnName As String
        Public Property ZPanelType As Short
    End Class
    Public Class swButtonGeneric
        Inherits System.Windows.Forms.Button
        Public Property ZControlId As Integer
    End Class
    Public Class swCheckBox
        Inherits System.Windows.Forms.CheckBox
        Public Property ZCheckedColor As Integer
        Public Property ZColumnName As String
        Public Property ZControlId As Integer
        Public Property ZDatabaseValue As Object
        Public Property ZIsKey As Boolean
        Public Property ZSaveValue As String
        Public Property ZTableName As String
    End Class
    Public Class swDateTimePicker
        Inherits System.Windows.Forms.DateTimePicker
        Public Property ZColumnName As String
        Public Property ZControlId As Integer
        Public Property ZIsKey As Boolean
        Public Property ZTableName As String
        Public bInitializing As Boolean
        Public bStayFalse As Boolean
        Public bSkipValueChangedFormating As Boolean
    End Class
    Public Class swListView
        Inherits System.Windows.Forms.ListView
        Public Property ZAllowDelete As Boolean
        Public Sub AddRow(ByVal item As System.Windows.Forms.ListViewItem)
        End Sub
    End Class
    Public Class swFileOpen
        Inherits System.Windows.Forms.UserControl
        Public Property Image As System.Drawing.Image
        Public Property MyFieldToUpdate As System.Windows.Forms.Control
        Public Property ZFolderOnly As Boolean
    End Class
End Namespace
