Imports DST

Public Class LicenceTests

    ''' <summary>
    ''' Find searches nested controls too, and (0) throws on an empty result, so a misspelt name
    ''' fails the test instead of giving Nothing.
    ''' </summary>
    Private Shared Function Field(f As Form, name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    <Fact>
    Public Sub AnEmptyOrAWrongKeyLeavesTheProgramUnlicensedAndIsSaved()
        Reset()
        Using licence As New frmLicenseKey
            licence.Show()
            Field(licence, "txtDomainName").Text = "AB"
            Field(licence, "txtKey").Text = ""
            DirectCast(Field(licence, "BtnOK"), Button).PerformClick()
            Assert.False(GlobalVar.Licensed)
            Assert.Equal("131", Field(licence, "txtSerialNum").Text)
            ' The serial has to be written to the settings file as well as shown, even though the
            ' empty key leaves the program unlicensed.
            Assert.Equal("131", XML.Read_XML_Value(SettingsFile, "Settings/License", "Serial", ""))

            ' Licensed is forced to True first, so the next assertion proves that a wrong key
            ' clears it rather than merely leaving it False.
            GlobalVar.Licensed = True
            Field(licence, "txtKey").Text = "1234-5678-9012-3456"
            DirectCast(Field(licence, "BtnOK"), Button).PerformClick()
            Assert.False(GlobalVar.Licensed)
            Assert.Equal("Invalid License", Field(licence, "LICENSEDATE").Text)
            Assert.Equal("1234-5678-9012-3456", XML.Read_XML_Value(SettingsFile, "Settings/License", "Key", ""))
        End Using
    End Sub

    <Fact>
    Public Sub ASavedWrongKeyStartsUnregisteredAndASerialOfAnotherDomainIsRefused()
        Reset("Settings/License/ShowWarningMsg=False", "Settings/License/Name=AB", "Settings/License/Serial=131", "Settings/License/Key=1-2-3-4")
        Start()
        Assert.False(GlobalVar.Licensed)
        Assert.EndsWith(" - Unregistered", MainWindow().Text)

        ' The saved serial is changed after start so that it no longer matches the saved domain
        ' name AB, and the form must report the mismatch as soon as it is shown.
        XML.Write_XML_Value(SettingsFile, "Settings/License", "Serial", "999")
        Using licence As New frmLicenseKey
            licence.Show()
            Assert.Equal("Serial numbers do not match - License not vaild for this Domain", Field(licence, "LabelX5").Text)
        End Using
    End Sub
End Class
