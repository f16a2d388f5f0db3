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

    ''' <summary>
    ''' Starts the program as My.Application does: the main window in Application.Run with an
    ''' ApplicationContext. The Search dialog it opens is answered with computer (Cancel when Nothing);
    ''' then act, if any, runs in the program's message loop with the computer window that opened, and
    ''' the loop ends with the windows left open (or, stuck, after a minute). Gives that window, if any.
    ''' </summary>
    Public Function Start(Optional computer As String = Nothing, Optional act As Action(Of FrmComputer) = Nothing) As FrmComputer
        Dim main = MainWindow()
        Dim context As New ApplicationContext(main)
        Dim failure As Exception = Nothing
        Answer(Of frmSearch)(Sub(f)
                                 If computer Is Nothing Then
                                     f.ButtonX2.PerformClick()
                                 Else
                                     f.txtComputerName.Text = computer
                                     f.btnSearch.PerformClick()
                                 End If
                             End Sub)
        ' The main window's own Shown handler, which opens the Search dialog, runs first.
        AddHandler main.Shown, Sub() main.BeginInvoke(Sub()
                                                          Try
                                                              act?.Invoke(main.MdiChildren.OfType(Of FrmComputer)().FirstOrDefault())
                                                          Catch ex As Exception
                                                              failure = ex
                                                          End Try
                                                          context.ExitThread()
                                                      End Sub)
        Dim watchdog As New Timer With {.Interval = 60000}
        AddHandler watchdog.Tick, Sub()
                                      failure = New TimeoutException("The program was still running after a minute.")
                                      Application.Exit()
                                  End Sub
        watchdog.Start()
        Application.Run(context)
        watchdog.Dispose()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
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
