Imports DST

Public Class SettingsTests

    <Fact>
    Public Sub AnEditIsSavedAndReachesTheScriptArguments()
        Reset("Settings/License/ShowWarningMsg=False", "Settings/SCCM/SiteServer=sccm01.example.local")
        Dim shown As String = Nothing
        Answer(Of frmSettings)(Sub(f)
                                   ' Reads the value the property grid loaded before any edit,
                                   ' which proves the grid starts from the saved settings.
                                   shown = f.PGProperties.SiteServer
                                   Edit(f, "SiteServer", "sccm02.example.local")
                                   Edit(f, "Domains", "CORP,LAB")
                                   ' Only closing the form comes between the edits and the
                                   ' assertions below that expect them to be saved.
                                   f.Close()
                               End Sub)
        Start(Nothing, Sub(w) MainWindow().SettingsToolStripMenuItem.PerformClick())

        Assert.Equal("sccm01.example.local", shown)
        Assert.Equal("sccm02.example.local", XML.Read_XML_Value(SettingsFile, "Settings/SCCM", "SiteServer", ""))
        ' The edit must reach GlobalVar.args as well as the file, so later script runs receive the
        ' new server.
        Assert.Equal("sccm02.example.local", GlobalVar.args("SiteServer"))
        Using search As New frmSearch
            search.Show()
            ' The comma-separated Domains value must become separate entries in the search form's
            ' domain list.
            Assert.Equal({"CORP", "LAB"}, search.cbDomains.Items.Cast(Of String))
        End Using
    End Sub

    <Fact>
    Public Sub APasswordIsSavedEncryptedAndSurvivesARestart()
        Reset("Settings/License/ShowWarningMsg=False")
        Answer(Of frmSettings)(Sub(f)
                                   ' The password contains an apostrophe, and it must survive
                                   ' encryption, saving and loading unchanged.
                                   Edit(f, "SQLPassword", "s3cret'pw")
                                   Edit(f, "SCCMPassword", "sccm-pw")
                                   f.Close()
                               End Sub)
        Start(Nothing, Sub(w) MainWindow().SettingsToolStripMenuItem.PerformClick())
        Dim saved = XML.Read_XML_Value(SettingsFile, "Settings/UserAccounts", "SQLPassword", "")
        Assert.NotEqual("", saved)
        ' This only checks that the plain text is absent from the file; the saved form is not
        ' examined further.
        Assert.DoesNotContain("s3cret", saved)
        Assert.Equal("sccm-pw", GlobalVar.args("SCCMPassword"))

        ' After Restart and a new Start, the password must come back from the file into both
        ' GlobalVar.SQLPassword and args.
        Restart()
        Start()
        Assert.Equal("s3cret'pw", GlobalVar.SQLPassword)
        Assert.Equal("s3cret'pw", GlobalVar.args("SQLPassword"))
    End Sub
End Class
