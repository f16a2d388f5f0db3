Imports DST

Public Class AboutTests

    <Fact>
    Public Sub AboutShowsTheProductAndTheSavedLicenceKey()
        ' Reset deletes Settings.xml and then writes this key under the Settings/License node
        ' before the box is created.
        Reset("Settings/License/Key=1-2-3-4")
        Using about As New AboutBox1
            about.Show()
            Assert.Equal("Desktop Support Tool", about.LabelProductName.Text)
            Assert.Equal("Example Software Co.", about.LabelCompanyName.Text)
            Assert.Equal(vbCrLf & "License: 1-2-3-4", about.TextBoxDescription.Text)
        End Using
    End Sub
End Class
