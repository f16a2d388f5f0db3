Imports DST

Public Class SearchTests

    <Fact>
    Public Sub ANameOpensAComputerWindowInTheDirectorysSpellingAndCancelOpensNone()
        Reset("Settings/License/ShowWarningMsg=False")
        ' The name is typed in lower case and comes back with the directory's capitalisation as
        ' the title of an MDI child of the main window.
        Dim window = Start("laptop-0042")
        Assert.Equal("Laptop-0042", window.Text)
        Assert.Equal(MainWindow(), window.MdiParent)

        Reset("Settings/License/ShowWarningMsg=False")
        ' With no name the search is cancelled: Start returns Nothing and the main window gets no
        ' child.
        Assert.Null(Start())
        Assert.Empty(MainWindow().MdiChildren)
    End Sub

    <Fact>
    Public Sub ANameTheDirectoryLacksOrNoDirectoryKeepsTheTypedName()
        Reset("Settings/License/ShowWarningMsg=False")
        Assert.Equal("NewPC", Start("NewPC").Text)

        Dim directory = Environment.GetEnvironmentVariable("DST_DIRECTORY")
        ' DST_DIRECTORY is cleared so that no directory is found and the typed spelling is kept;
        ' Finally puts it back for later tests.
        Environment.SetEnvironmentVariable("DST_DIRECTORY", Nothing)
        Try
            Reset("Settings/License/ShowWarningMsg=False")
            Assert.Equal("laptop-0042", Start("laptop-0042").Text)
        Finally
            Environment.SetEnvironmentVariable("DST_DIRECTORY", directory)
        End Try
    End Sub

    <Fact>
    Public Sub ThePickerFillsTheComputerName()
        Reset()
        Using search As New frmSearch
            search.Show()
            ' The pick is set before the embedded button is clicked, and the chosen name then
            ' appears in the box.
            PickFromDirectory("ws-finance-07")
            ClickOn(search.txtComputerName.Controls(0))
            Assert.Equal("ws-finance-07", search.txtComputerName.Text)
        End Using
    End Sub
End Class
