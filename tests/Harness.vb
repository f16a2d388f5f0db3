Imports DST

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program as a user does: Settings.xml beside the program, a fresh copy of the seed SCCM
''' site, dialogs answered while the code under test waits in ShowDialog.
''' </summary>
Public Module Harness
    Public ReadOnly SettingsFile As String = Path.Combine(Application.StartupPath, "Settings.xml")
    Public SiteFile As String
    Private ReadOnly Pending As New List(Of Timer)

    ''' <summary>A clean program state; settings are written as "Node/Key" = value pairs.</summary>
    Public Sub Reset(ParamArray settings() As String)
        Restart()
        File.Delete(SettingsFile)
        For Each s In settings
            Dim kv = s.Split({"="c}, 2)
            Dim node = kv(0).Substring(0, kv(0).LastIndexOf("/"c))
            XML.Write_XML_Value(SettingsFile, node, kv(0).Substring(node.Length + 1), kv(1))
        Next
        SiteFile = Path.Combine(Path.GetTempPath(), "dst-site-" & Guid.NewGuid().ToString("N") & ".json")
        File.Copy(Path.Combine(Application.StartupPath, "..", "..", "..", "..", "stubs", "ConfigurationManager", "site.json"), SiteFile)
        Environment.SetEnvironmentVariable("DST_SCCM_SITE", SiteFile)
    End Sub

    ''' <summary>The program as it is before it starts again: no windows, nothing read yet.</summary>
    Public Sub Restart()
        For Each t In Pending
            t.Stop()
        Next
        Pending.Clear()
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        GlobalVar.args.Clear()
        GlobalVar.BuildCollections.Clear()
        GlobalVar.Licensed = False
        GlobalVar.StrComputer = ""
    End Sub

    ''' <summary>Acts on the next shown form that matches, once it is up.</summary>
    Public Sub Answer(Of T As Form)(act As Action(Of T), Optional match As Func(Of T, Boolean) = Nothing)
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                For Each f In Application.OpenForms.OfType(Of T)().ToList()
                                    If f.Visible AndAlso (match Is Nothing OrElse match(f)) Then
                                        tm.Stop()
                                        act(f)
                                        Return
                                    End If
                                Next
                            End Sub
        Pending.Add(tm)
        tm.Start()
    End Sub

    ''' <summary>Runs the message loop until the condition holds (or a minute passes).</summary>
    Public Function Pump(condition As Func(Of Boolean)) As Boolean
        Dim stopAt = Now.AddSeconds(60)
        Do Until condition() OrElse Now > stopAt
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    ''' <summary>
    ''' Starts the main window as My.Application does; the Search dialog it opens is answered with
    ''' computer (Cancel when Nothing). Gives the computer window that opened, if any.
    ''' </summary>
    Public Function Start(Optional computer As String = Nothing) As FrmComputer
        Dim answered As Boolean = False
        Answer(Of frmSearch)(Sub(f)
                                 If computer Is Nothing Then
                                     f.ButtonX2.PerformClick()
                                 Else
                                     f.txtComputerName.Text = computer
                                     f.btnSearch.PerformClick()
                                 End If
                                 answered = True
                             End Sub)
        Dim main = MainWindow()
        main.Show()
        Pump(Function() answered)
        Return main.MdiChildren.OfType(Of FrmComputer)().FirstOrDefault()
    End Function

    ''' <summary>The main window's default instance, the one My.Application shows.</summary>
    Public Function MainWindow() As frmmain
        Return Global.DST.My.MyProject.Forms.frmmain
    End Function

    ''' <summary>Answers the next directory picker with one computer.</summary>
    Public Sub PickFromDirectory(computer As String)
        Answer(Of Form)(Sub(f)
                            DirectCast(f.Controls.Find("lstComputers", True)(0), ListBox).SelectedItem = computer
                            DirectCast(f.Controls.Find("btnOK", True)(0), Button).PerformClick()
                        End Sub, Function(f) f.Text = "Select Computer")
    End Sub

    ''' <summary>Clicks a control as the mouse does (labels and the text boxes' buttons too).</summary>
    Public Sub ClickOn(c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Edits one setting in the Settings grid as a user does: the value typed, then Enter.</summary>
    Public Sub Edit(settings As frmSettings, name As String, value As String)
        Dim grid = settings.AdvPropertyGrid1.Controls.OfType(Of PropertyGrid)().First()
        Dim root = DirectCast(grid.GetType().GetProperty("RootGridItem", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(grid), GridItem)
        Dim item = Descendants(root).First(Function(i) i.PropertyDescriptor IsNot Nothing AndAlso i.PropertyDescriptor.Name = name)
        Dim args As Object() = {value, Nothing}
        item.GetType().GetMethod("SetValue", Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(item, args)
    End Sub

    Private Function Descendants(item As GridItem) As IEnumerable(Of GridItem)
        Return item.GridItems.Cast(Of GridItem).SelectMany(Function(i) {i}.Concat(Descendants(i)))
    End Function

    ''' <summary>The text of the stand-in SCCM site's data.</summary>
    Public Function Site() As String
        Return File.ReadAllText(SiteFile)
    End Function
End Module
