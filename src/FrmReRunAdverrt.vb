''' <summary>
''' Lists adverts for the owning computer form and reruns the one the user picks. On load,
''' SCCMGetPkgsApps.ps1 output is read as pairs of lines, each pair becoming a list row with a name
''' and an ID sub-item. OK passes the selected row's ID as "AppID" in the shared args to
''' SCCMReRunAdvert.ps1 and appends the script output to the owner's txtOutput. The Owner must be
''' set and be a FrmComputer, since both handlers read Owner.Text and OK casts Owner.
''' </summary>
Public Class FrmReRunAdverrt
    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        Try
            ' OK acts only with exactly one row selected, though the button is enabled for any
            ' selection.
            If lvRerun.SelectedItems.Count = 1 Then
                Cursor = Cursors.WaitCursor
                Dim PS As PowerShellc = New PowerShellc
                'Get the Form caption for Error replies
                Dim FormCaption As String = Owner.Text

                PS.InitPS()

                args.Add("AppID", lvRerun.SelectedItems.Item(0).SubItems(1).Text)
                Dim output As String = PS.RunScript(ScriptPathSystem & "SCCMReRunAdvert.ps1", args, FormCaption, 0)
                DirectCast(Owner, FrmComputer).txtOutput.AppendText(output & vbNewLine)
                ' AppID is removed right after the run so the key is not left in the shared args
                ' for later scripts.
                args.Remove("AppID")
                PS.ClosePS()

                Cursor = Cursors.Default
                DialogResult = DialogResult.OK

                Close()
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            DialogResult = DialogResult.OK
            Close()
        End Try
    End Sub
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub FrmReRunAdverrt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Cursor = Cursors.WaitCursor
            Dim PS As PowerShellc = New PowerShellc
            Dim Counter As Integer = 0

            PS.InitPS()

            LabelX1.Image = ImageList1.Images("APP")
            LabelX1.Text = "Application"
            LabelX2.Image = ImageList1.Images("PKG")
            LabelX2.Text = "Package"
            LabelX3.Text = ""

            Dim output As String = PS.RunScript(ScriptPathSystem & "SCCMGetPkgsApps.ps1", args, Owner.Text, 0)
            PS.ClosePS()
            ' Splitting on both CR and LF with empty entries removed turns each CRLF into one
            ' break.
            Dim AOutput() As String = output.Split(vbCrLf.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
            ' Rows are read as pairs, so an odd line count makes AOutput(intI + 1) throw and ends
            ' in the Catch message. For example, "X" followed by "Scope…" gives one APP row, and
            ' the label reads "1 Adverts."
            For intI As Integer = 0 To (AOutput.Count - 1) Step 2
                Dim item As New ListViewItem
                item.Text = AOutput(intI)
                If AOutput(intI + 1).StartsWith("Scope") Then
                    item.ImageKey = "APP"
                Else
                    item.ImageKey = "PKG"
                End If
                item.SubItems.Add(AOutput(intI + 1))
                lvRerun.Items.Add(item)
                Counter += 1
            Next intI

            LabelX3.Text = Counter.ToString & " Adverts."

            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message & vbNewLine & vbNewLine & "Possible error in SCCMGetPkgsApps.ps1")
        End Try
    End Sub

    Private Sub lvRerun_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvRerun.SelectedIndexChanged
        BtnOk.Enabled = True
        ' This keeps OK disabled whenever the selection is cleared.
        If lvRerun.SelectedItems.Count = 0 Then
            BtnOk.Enabled = False
        End If
    End Sub

    Private Sub lvRerun_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lvRerun.ColumnClick
        ' Set the ListViewItemSorter property to a new ListViewItemComparerA
        ' object. Setting this property immediately sorts the
        ' ListView using the ListViewItemComparerA object.
        lvRerun.ListViewItemSorter = New ListViewItemComparerA(e.Column)
    End Sub
End Class
