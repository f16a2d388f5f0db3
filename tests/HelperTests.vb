Imports DST

Public Class HelperTests

    ''' <summary>StripMarkup on a thread of its own, so that a loop that never ends fails the test.</summary>
    Private Shared Function Strip(markup As String) As String
        Dim run = Threading.Tasks.Task.Run(Function() XMLStripper.StripMarkup(markup))
        Assert.True(run.Wait(10000), "StripMarkup did not end on " & markup)
        Return run.Result
    End Function

    <Fact>
    Public Sub StripMarkupGivesTheTextOfTheMarkup()
        Assert.Equal("Hello world", Strip("<p>Hello <b>world</b></p>"))
        Assert.Equal("Go", Strip("<p title=Don't>Go</p>"))
        Assert.Equal("A", Strip("<p>&# 65;</p>"))
    End Sub
End Class
