' Lets the user pick an office, stores the choice in gSystemOfficeId, and can save it as the
' OfficeId app setting in the application's config file. Load preselects the current
' gSystemOfficeId. The login button validates the choice, sets the global, writes the config if
' the checkbox is set, then closes the form.
Imports System.Xml
Imports sw.Licencing
Imports melralin.solutions
Imports melralin.solutions.swdbhelper.dbHelper


Public Class LocationSelect
    Inherits System.Windows.Forms.Form



#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        cmbOffice.LoadComboBox()

    End Sub

#End Region
    

    Private Sub LocationSelect_Load(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles MyBase.Load

        'Set the default office at login
        cmbOffice.SelectedValue = globals.swglobals.gSystemOfficeId

    End Sub

    Public Function ValidateForm() As Boolean
        ' Empty Text means no office has been chosen.
        If cmbOffice.Text = "" Then
            MessageBox.Show("Please select an office before proceeding.")
            Return False
        End If

        Return True
    End Function

    Private Sub pbLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbLogin.Click

        If ValidateForm() Then

            ' CInt requires the combo's values to be numeric.
            globals.swglobals.gSystemOfficeId = CInt(cmbOffice.SelectedValue)


            'Saves as default office
            If cbDefaultOffice.Checked Then
                Dim doc As XmlDocument
                Dim sVal As String
                Dim node As XmlNode
                Dim element As XmlElement
                Dim attrib As XmlAttribute

                doc = New XmlDocument
                ' With no resolver, no external resources are fetched while the config loads.
                doc.XmlResolver = Nothing
                sVal = globals.swglobals.gSystemOfficeId.ToString

                ' The relative path resolves against the process's current directory.
                doc.Load("chirowrite.exe.config")

                ' Adds an add element under appSettings when no OfficeId key exists; otherwise
                ' overwrites its value attribute. An existing entry without a value attribute is
                ' left unchanged.
                If doc.SelectSingleNode("configuration/appSettings/add[@key = 'OfficeId']") Is Nothing Then
                    'Save the value into the Config file      
                    node = doc.SelectSingleNode("//configuration/appSettings")

                    element = doc.CreateElement("add")
                    element.SetAttribute("key", "OfficeId")
                    element.SetAttribute("value", sVal)

                    node.AppendChild(element)
                Else
                    'change the value of the key node if it exists
                    attrib = doc.SelectSingleNode("configuration/appSettings/add[@key = 'OfficeId']").Attributes("value")

                    If Not attrib Is Nothing Then
                        attrib.Value = sVal
                    End If

                End If


                doc.Save("chirowrite.exe.config")

            End If

            Me.Close()

        End If

    End Sub
End Class
