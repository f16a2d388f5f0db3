''' <summary>
''' The window of one computer, titled with its name: the script output and the computer's SCCM
''' collections, with the actions that open for it.
''' </summary>
Public Class FrmComputer

    ''' <summary>
    ''' Script output made ready to show in txtOutput: trimmed and ending in a line break.
    ''' </summary>
    Public Function FrtOutputText(Text As String) As String
        Return Trim(Text) & vbCrLf
    End Function

    ' Each action's form reads this window as its Owner. Under Mono ShowDialog makes another window
    ' the owner (the MDI parent for ShowDialog(Me); for ShowDialog(), inside a running program, the
    ' active window that a window manager reports), so Owner is set once the form's handle exists.
    Private Sub ShowAction(frm As Form)
        AddHandler frm.HandleCreated, Sub() frm.Owner = Me
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnAddCollection_Click(sender As Object, e As EventArgs) Handles btnAddCollection.Click
        ShowAction(New AddtoCollection)
    End Sub

    Private Sub btnReRunAdvert_Click(sender As Object, e As EventArgs) Handles btnReRunAdvert.Click
        ShowAction(New FrmReRunAdverrt)
    End Sub

    Private Sub btnRebuild_Click(sender As Object, e As EventArgs) Handles btnRebuild.Click
        ShowAction(New AddNewDevice("Rebuild", Text))
    End Sub
End Class
