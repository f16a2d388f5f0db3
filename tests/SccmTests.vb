Imports DST

Public Class SccmTests
    ''' <summary>
    ''' Shared settings for most tests here: the licence warning is off and both Site and SiteServer
    ''' are set, which StartTests shows is needed before any build collections are loaded.
    ''' </summary>
    Private Shared ReadOnly WithSite() As String = {"Settings/License/ShowWarningMsg=False", "Settings/SCCM/Site=DST", "Settings/SCCM/SiteServer=sccm01.example.local"}

    ''' <summary>
    ''' Returns the text of Site() from the "Name": "&lt;collection&gt;" entry up to, but not
    ''' including, the next ], so it covers that collection's member list. If the name is absent,
    ''' IndexOf gives -1 and the second IndexOf throws, so the test fails instead of searching the
    ''' wrong place.
    ''' </summary>
    Private Shared Function Members(collection As String) As String
        Dim text = Site()
        ' The match is literal, so Site's text must have exactly one space after the colon.
        Dim at = text.IndexOf("""Name"": """ & collection & """")
        Return text.Substring(at, text.IndexOf("]", at) - at)
    End Function

    <Fact>
    Public Sub AddToCollectionListsWhatTheWindowLacksAndAddsTheCheckedOnes()
        Reset(WithSite)
        Dim listed As String() = Nothing
        ' The handler works on the AddtoCollection form once Start brings it up. Whatever it reads
        ' is kept in locals and is only asserted after Start returns.
        Answer(Of AddtoCollection)(Sub(f)
                                       listed = f.ListViewEx1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
                                       ' PC02 is already in Engineering Tools: that one fails, the next one must still be added.
                                       f.ListViewEx1.Items("DST00022").Checked = True
                                       f.ListViewEx1.Items("DST00021").Checked = True
                                       f.ButtonX2.PerformClick()
                                   End Sub)
        Dim window = Start("PC02", Sub(w)
                                       ' The window already shows DST00020 (Office 365), with the
                                       ' ID in Tag, so the dialog must leave it out of the names
                                       ' it offers.
                                       w.lvSCCM.Items.Add(New ListViewItem({"Office 365 - DST00020", "DST00020"}) With {.Tag = "DST00020"})
                                       w.btnAddCollection.PerformClick()
                                   End Sub)

        ' Equal also compares order, so the dialog must list exactly these four names in this
        ' order.
        Assert.Equal({"All Laptops", "Engineering Tools", "Finance Apps", "Pilot Updates"}, listed)
        Assert.Contains("Error: PC02 is already a direct member of 'Engineering Tools'.", window.txtOutput.Text)
        Assert.Contains("#Success# PC02 added to 'Finance Apps'.", window.txtOutput.Text)
        Assert.Contains("PC02", Members("Finance Apps"))
        ' Only the add that succeeded joins the window's list, after the entry that was already
        ' there; the failed DST00022 does not appear.
        Assert.Equal({"DST00020", "DST00021"}, window.lvSCCM.Items.Cast(Of ListViewItem).Select(Function(i) CStr(i.Tag)))
    End Sub

    <Fact>
    Public Sub ReRunAdvertMarksAppsAndPackagesAndReRunsTheChosenOne()
        Reset(WithSite)
        Dim kinds As New Dictionary(Of String, String)
        ' ImageKey tells whether a row is an application (APP) or a package (PKG). Rows are stored
        ' by their Text, so two rows with the same name would overwrite each other.
        Answer(Of FrmReRunAdverrt)(Sub(f)
                                       For Each item As ListViewItem In f.lvRerun.Items
                                           kinds(item.Text) = item.ImageKey
                                       Next
                                       ' First throws if 7-Zip is not listed. Selecting the row is
                                       ' all that chooses what BtnOk re-runs.
                                       f.lvRerun.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "7-Zip").Selected = True
                                       f.BtnOk.PerformClick()
                                   End Sub)
        Dim window = Start("PC01", Sub(w) w.btnReRunAdvert.PerformClick())

        Assert.Equal("APP", kinds("Microsoft 365 Apps"))
        Assert.Equal("PKG", kinds("7-Zip"))
        Assert.Equal("PKG", kinds("Pilot Cumulative Update"))
        ' SAP GUI must be missing from the list altogether, not just marked with another kind.
        Assert.False(kinds.ContainsKey("SAP GUI"))
        Assert.Contains("Re-run of '7-Zip' (DST00100) started on PC01", window.txtOutput.Text)
        ' The re-run must also reach the site data as a record that pairs PC01 with DST00100, with
        ' any whitespace between the fields.
        Assert.Matches("""Computer"":\s*""PC01"",\s*""SoftwareID"":\s*""DST00100""", Site())
    End Sub

    <Fact>
    Public Sub ColumnsSortOnClick()
        Reset(WithSite)
        Dim ids As String() = Nothing
        Answer(Of FrmReRunAdverrt)(Sub(f)
                                       ' Built-in sorting is switched off, because it orders rows
                                       ' by item text; any order seen afterwards then comes from
                                       ' the column click.
                                       f.lvRerun.Sorting = SortOrder.None
                                       ' OnColumnClick is not public, so it is invoked by
                                       ' reflection to raise ColumnClick for column 1, the ID
                                       ' column, the same way a header click would.
                                       f.lvRerun.GetType().GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.lvRerun, {New ColumnClickEventArgs(1)})
                                       ids = f.lvRerun.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray()
                                       f.BtnCancel.PerformClick()
                                   End Sub)
        Start("PC01", Sub(w) w.btnReRunAdvert.PerformClick())
        ' The IDs pass only if they already equal their culture-sorted copy, which means ascending
        ' order; OrderBy is stable, so equal IDs cannot break the check.
        Assert.Equal(ids.OrderBy(Function(s) s, StringComparer.CurrentCulture), ids)
        ' ids(0) also makes the test fail on an empty list, which the order check alone would let
        ' pass.
        Assert.StartsWith("DST", ids(0))
    End Sub

    <Fact>
    Public Sub AddNewDeviceImportsIntoTheChosenBuildCollectionWithTheCopiedPCsAndRefusesBadInput()
        Reset(WithSite)
        Dim refused As New List(Of String)
        Dim output As String = Nothing
        Answer(Of AddNewDevice)(Sub(f)
                                    f.txtMacAddress.Text = "00:1A:2B:3C:4D:5E"
                                    ' First attempt: the MAC address is well formed but there is
                                    ' no device name.
                                    f.ButtonX2.PerformClick()
                                    ' Each refusal records the validator's count of failed checks
                                    ' joined to the output text; the expected "1" means one
                                    ' failure and nothing written to the output.
                                    refused.Add(f.SuperValidator1.LastFailedValidationResults.Count & f.RichTextBoxEx1.Text.Trim())
                                    f.txtDeviceName.Text = "KIOSK-Lobby"
                                    ' Second attempt: there is a name, but the MAC address has
                                    ' five groups, one too few.
                                    f.txtMacAddress.Text = "00:1A:2B:3C:4D"
                                    f.ButtonX2.PerformClick()
                                    refused.Add(f.SuperValidator1.LastFailedValidationResults.Count & f.RichTextBoxEx1.Text.Trim())
                                    ' Once cbGuid is checked, the same box takes a GUID instead of
                                    ' a MAC address.
                                    f.cbGuid.Checked = True
                                    f.txtMacAddress.Text = "4C4C4544-0042-3510-8052-B4C04F4B4E31"
                                    f.cBuildCollections.Text = "Build - Kiosk"
                                    ' As in SearchTests, the pick is set before the first embedded
                                    ' button opens the picker; after the second embedded button is
                                    ' clicked, the box must be empty again.
                                    PickFromDirectory("PC02")
                                    ClickOn(f.strCopyPC.Controls(0))
                                    ClickOn(f.strCopyPC.Controls(1))
                                    refused.Add(f.strCopyPC.Text)
                                    ' Laptop-0042 is then picked and kept, so the new device is
                                    ' copied into that PC's collections: All Laptops but not
                                    ' Engineering Tools.
                                    PickFromDirectory("Laptop-0042")
                                    ClickOn(f.strCopyPC.Controls(0))
                                    f.ButtonX2.PerformClick()
                                    output = f.RichTextBoxEx1.Text
                                    f.ButtonX1.PerformClick()
                                End Sub)
        ' No computer name is given, so no computer window opens; the dialog is opened from the
        ' main window's menu instead.
        Start(Nothing, Sub(w) MainWindow().AddNewToolStripMenuItem.PerformClick())

        Assert.Equal({"1", "1", ""}, refused)
        Assert.Contains("KIOSK-Lobby imported (4C4C4544-0042-3510-8052-B4C04F4B4E31) into build collection 'Build - Kiosk'.", output)
        Assert.Contains("KIOSK-Lobby added to 'All Laptops' (copied from Laptop-0042).", output)
        Assert.Contains("KIOSK-Lobby", Members("Build - Kiosk"))
        Assert.Contains("KIOSK-Lobby", Members("All Laptops"))
        Assert.DoesNotContain("KIOSK-Lobby", Members("Engineering Tools"))
        ' The import must not leave an InputBox1 entry in GlobalVar.args.
        Assert.Null(GlobalVar.args("InputBox1"))
    End Sub

    <Fact>
    Public Sub TheAddNewDeviceSettingRunsAScriptOfItsOwnInstead()
        ' This setup does not use WithSite: AddNewDevice names a script and no SiteServer is set.
        Reset("Settings/License/ShowWarningMsg=False", "Settings/SCCM/Site=DST", "Settings/AddNewDevice=CustomAdd.ps1")
        Dim script = Path.Combine(Application.StartupPath, "Scripts", "CustomAdd.ps1")
        Dim marker = Path.Combine(Path.GetTempPath(), "dst-custom-add.txt")
        ' The script writes "site " plus its Site parameter to a marker file in the temp folder;
        ' the doubled quotes are VB escapes inside the PowerShell text.
        File.WriteAllText(script, "param($Site) Set-Content -LiteralPath '" & marker & "' -Value ""site $Site""")
        ' The marker is deleted before the run so that a file left over from an earlier run cannot
        ' make the test pass.
        File.Delete(marker)
        Try
            Start(Nothing, Sub(w) MainWindow().AddNewToolStripMenuItem.PerformClick())
            ' ReadAllText throws if the script never ran, and the text shows that Site was passed
            ' in as DST.
            Assert.Equal("site DST", File.ReadAllText(marker).Trim())
            Assert.Empty(Application.OpenForms.OfType(Of AddNewDevice)())
        Finally
            ' The script is removed even if the test fails, so it does not stay in the program's
            ' Scripts folder.
            File.Delete(script)
        End Try
    End Sub

    <Fact>
    Public Sub RebuildPutsTheComputerInTheBuildCollectionAgain()
        Reset(WithSite)
        Dim title As String = Nothing, output As String = Nothing, locked As Boolean
        Answer(Of AddNewDevice)(Sub(f)
                                    title = f.Text
                                    ' The rebuild form must open with the name set to PC02 and
                                    ' with both the name box and ButtonX2 disabled; all three
                                    ' checks are folded into one Boolean.
                                    locked = Not f.txtDeviceName.Enabled AndAlso Not f.ButtonX2.Enabled AndAlso f.txtDeviceName.Text = "PC02"
                                    ' ButtonX3 runs the rebuild, and the output is read before
                                    ' ButtonX1 is clicked.
                                    f.ButtonX3.PerformClick()
                                    output = f.RichTextBoxEx1.Text
                                    f.ButtonX1.PerformClick()
                                End Sub)
        Start("PC02", Sub(w) w.btnRebuild.PerformClick())

        Assert.Equal("Rebuild Device", title)
        Assert.True(locked)
        ' The computer goes to 'Build - Windows 11', which StartTests shows is the first build
        ' collection loaded.
        Assert.Contains("PC02 added to build collection 'Build - Windows 11'; it will be rebuilt.", output)
        Assert.Contains("PC02", Members("Build - Windows 11"))
    End Sub
End Class
