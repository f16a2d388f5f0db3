Imports DST

Public Class StartTests

    <Fact>
    Public Sub UnlicensedStartShowsTheWarningWhoseBoxIsSavedThenTheSearchDialog()
        Reset()
        Dim warning As String = Nothing
        ' The predicate picks the form named TaskDialog; the handler keeps its text, ticks
        ' chkCommand and accepts the dialog.
        Answer(Of Form)(Sub(f)
                            warning = f.Controls.Find("lblText", True)(0).Text
                            DirectCast(f.Controls.Find("chkCommand", True)(0), CheckBox).Checked = True
                            f.AcceptButton.PerformClick()
                        End Sub, Function(f) f.Name = "TaskDialog")
        ' An unlicensed start with no name still shows the main window, under the default title,
        ' but opens no computer window.
        Assert.Null(Start())
        Assert.Equal("Desktop Support Tool - Example Software Co.", MainWindow().Text)
        Assert.False(GlobalVar.Licensed)
        Assert.Contains("This software requires a license to run.", warning)
        ' Ticking the box saves ShowWarningMsg as False, the same value the other tests pass to
        ' Reset to skip this warning.
        Assert.Equal("False", XML.Read_XML_Value(SettingsFile, "Settings/License", "ShowWarningMsg", ""))
    End Sub

    <Fact>
    Public Sub TitleComesFromSettingsAndBuildCollectionsNeedSiteAndSiteServer()
        Reset("Settings/Branding/Title=Help Desk", "Settings/License/ShowWarningMsg=False", "Settings/SCCM/Site=DST")
        Start()
        Assert.Equal("Help Desk", MainWindow().Text)
        ' With Site but no SiteServer, no build collections are loaded.
        Assert.Equal(0, GlobalVar.BuildCollections.Count)

        Reset("Settings/License/ShowWarningMsg=False", "Settings/SCCM/Site=DST", "Settings/SCCM/SiteServer=sccm01.example.local")
        Start()
        ' AllKeys keeps the order of insertion, so the build collections must load in this order,
        ' each name mapped to its ID.
        Assert.Equal({"Build - Windows 11", "Build - Windows 10", "Build - Kiosk"}, GlobalVar.BuildCollections.AllKeys)
        Assert.Equal("DST00010", GlobalVar.BuildCollections("Build - Windows 11"))
    End Sub

    <Fact>
    Public Sub SettingsMenuIsOffWhenDisableSettingsIsSet()
        Reset("Settings/License/ShowWarningMsg=False", "Settings/DisableSettings=TRUE")
        Start()
        ' With DisableSettings set to TRUE, the settings menu item is still there but disabled.
        Assert.False(MainWindow().SettingsToolStripMenuItem.Enabled)
    End Sub
End Class
