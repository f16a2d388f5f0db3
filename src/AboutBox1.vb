''' <summary>
''' Fills the About dialog's caption and labels from the assembly's metadata when it loads, then
''' shows a license key read from the settings XML file in the startup folder. The button only
''' closes the form.
''' </summary>
Public NotInheritable Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim ApplicationTitle As String
        ' An empty assembly title falls back to the assembly name without extension, so the
        ' caption never reads just "About ".
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", ApplicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName

        'Get license
        Dim lic As String = Read_XML_Value(Windows.Forms.Application.StartupPath & "\" & strXMLSettings, "Settings/License", "Key", "")
        ' The lookup returns the empty default when no key is stored, so that case shows "No
        ' license".
        If lic = "" Then lic = "No license"

        TextBoxDescription.Text = vbCrLf & "License: " & lic
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Me.Close()
    End Sub

End Class
