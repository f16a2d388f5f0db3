' Dialog that lists collections returned by a PowerShell script and adds the owner computer to the
' checked ones. Load runs SCCMGetProdCollections.ps1 and fills ListViewEx1 with name and ID pairs,
' skipping IDs already tagged in the owner FrmComputer's lvSCCM list. ButtonX2 then runs
' SCCMAddCollection.ps1 once for each checked row through the shared args collection, echoes each
' result to the owner's output box and copies successful rows into lvSCCM. The form must be shown
' with an FrmComputer owner, because both handlers cast Owner to that type.
Imports DevComponents.DotNetBar
Public Class AddtoCollection

    Private Sub ButtonX2_Click(sender As Object, e As EventArgs) Handles ButtonX2.Click
        Try
            Cursor = Cursors.WaitCursor
            Dim I As Integer = 0
            Dim PS As New PowerShellc
            Dim ComputerName As String = Owner.Text

            PS.InitPS()
            Array.Clear(NewColl, 0, 49)
            For I = 0 To ListViewEx1.Items.Count - 1
                If ListViewEx1.Items.Item(I).Checked = True Then
                    ' The collection name is put into the shared args only for this call and
                    ' removed after it, so each checked row sends its own value and no earlier
                    ' name is left behind.
                    args.Add("Collection", ListViewEx1.Items.Item(I).Text)
                    Dim Results As String = PS.RunScript(ScriptPathSystem & "SCCMAddCollection.ps1", args, ComputerName, 0)
                    CType(Me.Owner, FrmComputer).txtOutput.AppendText(CType(Me.Owner, FrmComputer).FrtOutputText(Results))
                    ' Only rows whose script output contains #Success# are copied to lvSCCM,
                    ' tagged and named by the ID column, so Load treats them as duplicates the
                    ' next time it runs.
                    If Results.Contains("#Success#") Then
                        Dim node As New ListViewItem
                        node.Text = ListViewEx1.Items.Item(I).Text & " - " & ListViewEx1.Items.Item(I).SubItems.Item(1).Text
                        node.SubItems.Add(ListViewEx1.Items.Item(I).SubItems.Item(1).Text)
                        node.Tag = ListViewEx1.Items.Item(I).SubItems.Item(1).Text
                        node.Name = ListViewEx1.Items.Item(I).SubItems.Item(1).Text
                        node.ImageKey = "Comp"
                        CType(Me.Owner, FrmComputer).lvSCCM.Items.Add(node)
                    End If
                    args.Remove("Collection")
                End If
            Next
            PS.ClosePS()
            Cursor = Cursors.Default
            ' OK is set only when the loop finishes; after an exception the dialog still closes
            ' below, but without that result.
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBoxEx.Show(ex.Message)
        End Try
        Me.Close()
    End Sub

    Private Sub AddtoCollection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Cursor = Cursors.WaitCursor
            Dim PS As New PowerShellc
            PS.InitPS()
            Dim Duplicate As Boolean = False
            LabelX1.Text = ""
            Dim iCount As Integer = 0
            If args.Get("SiteServer") <> "" And args.Get("Site") <> "" Then
                ' Here the form's own Text is passed as the computer name, while ButtonX2 uses the
                ' owner's Text.
                Dim Results As String = PS.RunScript(ScriptPathSystem & "SCCMGetProdCollections.ps1", args, Text, 0)
                ' Output is split on CR and LF with empty lines dropped, leaving alternating name
                ' and ID lines.
                Dim arrResults() As String = Results.Split(ControlChars.CrLf.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                If arrResults.Count > 1 Then
                    ' Lines are read two at a time; with five lines x takes 0 and 2, and the
                    ' unpaired last line is ignored.
                    For x As Integer = 0 To arrResults.Count - 2 Step 2
                        Duplicate = False
                        For xx As Integer = 0 To CType(Me.Owner, FrmComputer).lvSCCM.Items.Count - 1
                            ' Rows already in the owner's list are matched by their Tag, which
                            ' holds the ID.
                            If CType(Me.Owner, FrmComputer).lvSCCM.Items.Item(xx).Tag = arrResults(x + 1) Then
                                Duplicate = True
                            End If
                        Next
                        If Duplicate = False Then
                            Dim node As New ListViewItem
                            node.Text = arrResults(x)
                            node.SubItems.Add(arrResults(x + 1))
                            node.Tag = arrResults(x + 1)
                            node.Name = arrResults(x + 1)
                            ListViewEx1.Items.Add(node)
                            iCount = iCount + 1
                        End If
                    Next
                End If
            End If
            PS.ClosePS()
            LabelX1.Text = CStr(iCount) & " Advertisments"
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ListViewEx1_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListViewEx1.ColumnClick
        ' Set the ListViewItemSorter property to a new ListViewItemComparer
        ' object. Setting this property immediately sorts the
        ' ListView using the ListViewItemComparer object.
        ListViewEx1.ListViewItemSorter = New ListViewItemComparerA(e.Column)
    End Sub
End Class
