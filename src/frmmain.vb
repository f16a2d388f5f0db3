Imports System.Security.Cryptography.X509Certificates
Imports System.ServiceProcess
Imports DevComponents.DotNetBar

''' <summary>
''' Main MDI window of the tool. Load reads the settings XML, decrypts account passwords and fills
''' the shared GlobalVar.args collection that every PowerShell script receives. It also checks the
''' license and applies the theme. Shown then reports policy or license problems and opens the
''' computer search.
''' </summary>
Public Class frmmain
    ''' <summary>
    ''' One PowerShell wrapper shared by Load and the add-device handler; each use is bracketed by
    ''' InitPS before RunScript and ClosePS afterwards.
    ''' </summary>
    Dim objPOSH As New PowerShellc
    ''' <summary>
    ''' The frmSearch dialog leaves its choice in GlobalVar.StrComputer; an empty value means no
    ''' computer was picked, so both forms are disposed and no child opens. frmmain_Shown also calls
    ''' this with Nothing arguments.
    ''' </summary>
    Private Sub MDIChildNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewComputerToolStripMenuItem.Click
        Dim FrmComputer As New FrmComputer
        Dim Frm As New frmSearch
        Frm.ShowDialog(Me)
        If GlobalVar.StrComputer = "" Then
            Frm.Dispose()
            FrmComputer.Dispose()
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' MdiParent must be set before Show so the child opens inside this window; the child is
        ' titled with the chosen computer name.
        FrmComputer.MdiParent = Me
        FrmComputer.Text = GlobalVar.StrComputer
        FrmComputer.Show()
        Me.Cursor = Cursors.Default
        Frm.Dispose()

    End Sub

    Private Sub frmmain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Inferred as a String, not a Boolean; it is replaced by the MDT setting and passed on as
        ' text in args.
        Dim bMDTIntergrated = "True"
        Dim strMDTConnString As String = ""

        ' License dates are compared against this fixed build date, parsed with an exact
        ' day/month/year format.
        GlobalVar.Creation_Date = DateTime.ParseExact("15/05/2019", "dd/MM/yyyy", Nothing)

        '-----------------------------------------------------------
        objPOSH.InitPS()
        'start up
        '-----------------------------------------------------------
        Dim strVersionSettings As String = XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings", "TESTFILEFORMAT", "")
        Dim strVersionUsers As String = XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLFile, "Settings", "TESTFILEFORMAT", "")
        Dim strVersionSCCM As String = XML.Read_XML_Value(GlobalVar.strFileSCCM, "Settings", "TESTFILEFORMAT", "")
        Dim strVersionSCCMLogs As String = XML.Read_XML_Value(GlobalVar.strFileSCCMLogs, "Settings", "TESTFILEFORMAT", "")
        ' The title falls back to the given default when the Branding/Title element is missing.
        ' Me.Text is also passed to RunScript below and may be rewritten by the license checks.
        Me.Text = XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/Branding", "Title", "Desktop Support Tool - Example Software Co.")

        Dim strDisableSettings As String = XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings", "DisableSettings", "FALSE")
        ' Only "FALSE", in any letter case, keeps Settings enabled; any other value disables the
        ' menu.
        If strDisableSettings.ToUpper = "FALSE" Then
            SettingsToolStripMenuItem.Enabled = True
        Else
            SettingsToolStripMenuItem.Enabled = False

        End If

        GlobalVar.AdUser = XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/UserAccounts", "ADUser", "")
        ' ReadEncypt returns an empty string if decryption fails, so a missing or corrupt password
        ' leaves that account with an empty password and Load carries on.
        GlobalVar.ADPassword = ReadEncypt(XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/UserAccounts", "ADPassword", ""))
        GlobalVar.SCCMUser = XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/UserAccounts", "SCCMUser", "")
        GlobalVar.SCCMPassword = ReadEncypt(XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/UserAccounts", "SCCMPassword", ""))
        GlobalVar.SQLUser = XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/UserAccounts", "SQLUser", "")
        GlobalVar.SQLPassword = ReadEncypt(XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/UserAccounts", "SQLPassword", ""))

        ' The password is placed inside a single-quoted PowerShell literal, so each ' is doubled
        ' (it's becomes 'it''s'). ConvertFrom-SecureString without a key returns a DPAPI-protected
        ' string for the current user, which is later stored in args instead of the plain text.
        Dim strscript As String = " $Password = convertto-securestring  '" & Replace(GlobalVar.SCCMPassword, "'", "''") & "' -AsPlainText -Force;" & "$Encrypted = ConvertFrom-SecureString -SecureString $Password;" & "Write-output $Encrypted"
        ' This runs before any of the account keys below are added to args, so those keys are not
        ' available to this script.
        Dim sCCMPassword = objPOSH.RunScript("Invoke-Command -ScriptBlock {" & strscript & "}", GlobalVar.args, Me.Text, 0)

        Dim strscriptAD As String = " $Password = convertto-securestring  '" & Replace(GlobalVar.ADPassword, "'", "''") & "' -AsPlainText -Force;" & "$Encrypted = ConvertFrom-SecureString -SecureString $Password;" & "Write-output $Encrypted"
        Dim objpassAD = objPOSH.RunScript("Invoke-Command -ScriptBlock {" & strscriptAD & "}", GlobalVar.args, Me.Text, 0)

        bMDTIntergrated = XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/MDT", "MDTIntergrated", "True")
        strMDTConnString = XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/MDT", "MDTConnectionString", "")


        'Check powershell policy
        strscript = "Get-ExecutionPolicy"
        ' Only the exact output "Restricted" clears bPSScripts; frmmain_Shown reads the flag to
        ' warn the user.
        Dim sPOLICY = objPOSH.RunScript("Invoke-Command -ScriptBlock {" & strscript & "}", GlobalVar.args, Me.Text, 0)
        If sPOLICY = "Restricted" Then
            GlobalVar.bPSScripts = False
        End If


        ' Scripts read these entries by key name, so the key spellings, including
        ' "MDTCOnnectionString", must stay as they are.
        GlobalVar.args.Add("SCCMUser", GlobalVar.SCCMUser)
        GlobalVar.args.Add("SCCMPassword", sCCMPassword)

        GlobalVar.args.Add("ADUser", GlobalVar.AdUser)
        GlobalVar.args.Add("ADPassword", objpassAD)

        GlobalVar.args.Add("SQLUser", GlobalVar.SQLUser)
        ' SQLPassword is stored as ReadEncypt decrypted it, whereas the SCCM and AD entries hold
        ' the PowerShell-protected form.
        GlobalVar.args.Add("SQLPassword", GlobalVar.SQLPassword)

        GlobalVar.args.Add("Site", XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/SCCM", "Site", ""))
        GlobalVar.args.Add("SiteServer", XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/SCCM", "SiteServer", ""))

        GlobalVar.args.Add("MDTIntergrated", bMDTIntergrated)
        GlobalVar.args.Add("MDTCOnnectionString", strMDTConnString)

        Try

            'get build collections
            If GlobalVar.args.Get("SiteServer") <> "" And GlobalVar.args.Get("Site") <> "" Then
                ' Build collections are fetched only when both SiteServer and Site are set.
                Dim strpath As String = GlobalVar.ScriptPathSystem & "SCCMGetBuildCollections.ps1"
                Dim results = objPOSH.RunScript(strpath, GlobalVar.args, Me.Text, 0)

                Dim separator = New String() {vbCrLf}
                ' The script output is split on CRLF with empty lines removed and read as
                ' name/value pairs. For example, lines A,1,B,2 give A→1 and B→2. The loop stops at
                ' Count-2, so an odd trailing line is dropped (5 lines give k=0,2), and empty
                ' output adds nothing.
                Dim str As String() = results.Split(separator, StringSplitOptions.RemoveEmptyEntries)
                For k = 0 To str.Count - 2 Step 2
                    GlobalVar.BuildCollections.Add(str(k), str(k + 1))
                Next
            End If

            ' The empty Catch below swallows any failure in this block, so BuildCollections may be
            ' left partly filled and Load continues.
            objPOSH.ClosePS()
        Catch
        End Try


        ' "NULL" marks a missing element; the tool counts as unlicensed only when all three are
        ' missing. Check_License receives the user's domain name, not strName, and returns a date
        ' in Item1 and a status text in Item2.
        Dim strName As String = XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/License", "Name", "NULL")
        Dim strSerial As String = XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/License", "Serial", "NULL")
        Dim strKey As String = XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/License", "Key", "NULL")
        Dim Result = clsLicense.Check_License(Environment.UserDomainName, strSerial, strKey)
        If strKey = "NULL" And strSerial = "NULL" And strName = "NULL" Then
            GlobalVar.Licensed = False
        Else
            ' Demo keys are rejected if dated before Creation_Date. Otherwise they are valid until
            ' Item1 passes Now, and the title is reset first so suffixes are not stacked.
            If Result.Item2.Contains("Demo") Then
                Me.Text = "Desktop Support Tool"
                ' The ToShortDateString/CDate round trip drops the time from Creation_Date, so
                ' only the day is compared.
                If Result.Item1 < CDate(GlobalVar.Creation_Date.ToShortDateString) Then
                    'error messesage
                    DevComponents.DotNetBar.MessageBoxEx.Show("License can not be used with this version - New key is required")
                    GlobalVar.Licensed = False
                Else
                    If Result.Item1 < Now Then
                        'epired
                        GlobalVar.Licensed = False
                        Me.Text = Me.Text & " - Unregistered"
                        DevComponents.DotNetBar.MessageBoxEx.Show("Demo license has expired")
                    Else
                        GlobalVar.Licensed = True
                        Me.Text = Me.Text & " - Demo"
                    End If
                End If

            End If
            ' The status checks are separate Ifs, not ElseIf, so a status holding several of these
            ' words runs each matching branch. A status matching none leaves GlobalVar.Licensed
            ' unchanged.
            If Result.Item2.Contains("Invalid") Then
                Me.Text = Me.Text & " - Unregistered"
                GlobalVar.Licensed = False
            End If
            If Result.Item2.Contains("Registered") Then

                ' Both sides are reduced to whole days, so a registered key dated on the creation
                ' day itself is accepted.
                If CDate(Result.Item1.ToShortDateString) < CDate(GlobalVar.Creation_Date.ToShortDateString) Then
                    'error messesage
                    DevComponents.DotNetBar.MessageBoxEx.Show("License can not be used with this version - New key is required")
                    Me.Text = Me.Text & " - Unlicensed"
                    GlobalVar.Licensed = False
                Else
                    GlobalVar.Licensed = True
                End If

            End If

        End If

        ' Apply the theme
        Try
            Dim strTheme As String = XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/Branding", "Style", "Office2010Blue")
            Dim val As DevComponents.DotNetBar.eStyle
            ' The setting is matched against each eStyle name by exact, case-sensitive text. If
            ' nothing matches, the current style stays, and any error is ignored.
            For Each val In [Enum].GetValues(GetType(DevComponents.DotNetBar.eStyle))
                If val.ToString = strTheme Then
                    StyleManager.Style = val
                    Exit For
                End If

            Next


        Catch ex As Exception

        End Try
        MainStripStatus.Text = "© 2019 Example Software Co."
        ' Element 0 is the program path, so a count other than 1 means arguments were passed; only
        ' the first one is tested for /DEBUG, case-insensitively.
        Dim commandLineArgs = Environment.GetCommandLineArgs
        If commandLineArgs.Count <> 1 Then
            'Enabled logging for debugging or troubleshooting
            If Environment.GetCommandLineArgs(1).ToUpper = "/DEBUG" Then
                'logging
                GlobalVar.Debug = True


            End If

        End If
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AddNewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewToolStripMenuItem.Click
        Try
            ' "Default", or a missing setting, opens the built-in form. Any other value is taken
            ' as a script file under ScriptPath, run with the shared args in its own session,
            ' because Load already closed the one it used.
            Dim strPath As String = XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings", "AddNewDevice", "Default")
            If strPath = "Default" Then
                'Default
                Dim newaddform As New AddNewDevice("", "")
                newaddform.ShowDialog(Me.Owner)
                newaddform.Dispose()

            Else
                objPOSH.InitPS()
                objPOSH.RunScript(GlobalVar.ScriptPath & strPath, GlobalVar.args, "", 0)
                objPOSH.ClosePS()
            End If
        Catch ex As Exception
            MessageBoxEx.Show(ex.Message, "Adding New Device")
        End Try
    End Sub

    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        Dim settings As New frmSettings
        settings.ShowDialog(Me.Owner)
        settings.Dispose()
    End Sub
    ''' <summary>
    ''' Decrypts a settings value with RijndaelSimple using the fixed parameters below, which must
    ''' match those used when the value was encrypted. Any exception, such as from blank or damaged
    ''' input, yields an empty string.
    ''' </summary>
    Public Function ReadEncypt(ByVal strCode As String) As String
        Dim PASS_PHRASE As String = "<PASSPHRASE>"        ' can be any string
        Dim SALT_VALUE As String = "<SALT-VALUE>"        ' can be any string
        Dim HASH_ALGORITHM As String = "SHA1"
        Dim PASSWORD_ITERATIONS As Integer = 2                  ' can be any number
        Dim INITIAL_VECTOR As String = "<INIT-VECTOR-16>" ' must be 16 bytes
        Dim KEY_SIZE As Integer = 256
        Try
            Return encyption.RijndaelSimple.Decrypt(strCode, PASS_PHRASE, SALT_VALUE, HASH_ALGORITHM, PASSWORD_ITERATIONS, INITIAL_VECTOR, KEY_SIZE)
        Catch
            Return ""
        End Try
    End Function
    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem1.Click
        AboutBox1.ShowDialog()
    End Sub

    Private Sub LicenseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicenseToolStripMenuItem.Click
        Dim Frm As New frmLicenseKey
        Frm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Shown fires after Load, so bPSScripts and Licensed already hold the results of the checks
    ''' made there; the search dialog is opened at the end.
    ''' </summary>
    Private Sub frmmain_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Try
            '---------------------------------------------------------------------------
            ' POWERSHELL POLICY
            '---------------------------------------------------------------------------
            If GlobalVar.bPSScripts = False Then
                MessageBoxEx.Show("Execution policy is set to resticted, some script will not be able to run.")
            End If

            '---------------------------------------------------------------------------
            ' LICENSE KEY STATUS MESSAGES CHECK 
            '---------------------------------------------------------------------------



            Dim strShowWarningMsg As String = XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/License", "ShowWarningMsg", "True")
            ' The dialog's check box is wired to CheckboxCommand, which lets the user turn this
            ' warning off for later starts.
            If GlobalVar.Licensed = False Then
                If strShowWarningMsg = "True" Then
                    Dim Res = TaskDialog.Show(New TaskDialogInfo("Application License", eTaskDialogIcon.Warning, "Software License", "This software requires a license to run.<br/><br/>" _
                                     & "Go to the Help menu and select the <b>'License'</b> option and email the serial number to obtain a free demo license", eTaskDialogButton.OK) With {.CheckBoxCommand = CheckboxCommand, .FooterText = "Software is restricted with a invalid license", .FooterImage = My.Resources.Warning})

                End If

            End If
            'Show Search form 
            '---------------------------------------------------------------------------
            MDIChildNew_Click(Nothing, Nothing)

        Catch ex As Exception
            MessageBoxEx.Show(ex.Message, "Error -Shown form")
        End Try
    End Sub

    ''' <summary>
    ''' Each toggle rewrites ShowWarningMsg at once: checked stores "False" to suppress the warning,
    ''' unchecked restores "True". It takes effect the next time the form is shown.
    ''' </summary>
    Private Sub CheckboxCommand_Executed(ByVal sender As Object, ByVal e As EventArgs) Handles CheckboxCommand.Executed
        Try
            If CheckboxCommand.Checked = True Then
                XML.Write_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/License", "ShowWarningMsg", "False")
            Else
                XML.Write_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/License", "ShowWarningMsg", "True")
            End If
        Catch ex As Exception
            MessageBoxEx.Show(ex.Message, "Error updating xml file")
        End Try
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        Try
            ' Opens the "Main Window.htm" topic of the CHM help file; any failure is reported in a
            ' message box rather than thrown.
            Help.ShowHelp(Me.Owner, "Desktop Support Tool Help.chm", HelpNavigator.Topic, "Main Window.htm") 'Name of our help file
        Catch ex As Exception
            MessageBoxEx.Show(ex.Message, "Error Opening help file")
        End Try
    End Sub

End Class
