' A dialog that adds a new device or rebuilds an existing one. It collects a device name, a MAC
' address or SMBIOS GUID, an Active Directory OU, a computer to copy and five configurable
' drop-downs, then hands them to a PowerShell script. The constructor stores the mode, and Load
' uses that mode to choose which action button is live, then configures the drop-downs from
' AddDevice.xml, running scripts to fill some of them. The OU and copy-PC pickers and the GUID
' checkbox adjust fields before either button runs. Both buttons put the fields into the shared
' args collection under fixed keys, run a script, show its output and remove those keys again.
Imports DevComponents.DotNetBar


Public Class AddNewDevice


  'Variables
  Dim Rebuild As String = "Add"
  ''' <summary>
  ''' Rebuild holds the mode passed to the constructor. Only the exact string "Rebuild" puts Load
  ''' into rebuild mode; any other value, including the default "Add", leaves add mode. CompName is
  ''' copied into the device name box only in rebuild mode.
  ''' </summary>
  Dim CompName As String = ""

  'Adds the new device to SCCM
  Private Sub ButtonX2_Click(sender As Object, e As EventArgs) Handles ButtonX2.Click
    Try

      ' Validate runs the field validators, including the one that cbGuid_CheckedChanged attaches
      ' to txtMacAddress. Any failure ends the click before PowerShell starts, so the script never
      ' receives a value that failed its pattern.
      SuperValidator1.Validate()
      If SuperValidator1.LastFailedValidationResults.Count > 0 Then Exit Sub

      RichTextBoxEx1.Clear()

      frmmain.MainStripStatus.Text = "Adding New Device......."
      ' Refresh repaints the main form at once, so the status text shows before the script blocks
      ' the UI thread.
      frmmain.Refresh()

      Me.Cursor = Cursors.WaitCursor
      Dim PS As New PowerShellc
      PS.InitPS()
      frmmain.MainStripStatus.Text = "Ready."

      ' Each field goes into args under a fixed key, and the five drop-downs map to InputBox1
      ' through InputBox5 in on-screen order. The device name is not in args; it is passed
      ' separately as the third RunScript argument.
      args.Add("MacAddress", txtMacAddress.Text)
      args.Add("OU", txtbOU.Text)
      args.Add("CopyPC", strCopyPC.Text)
      args.Add("InputBox1", cBuildCollections.Text)
      args.Add("InputBox2", ComboBoxEx1.Text)
      args.Add("InputBox3", ComboBoxEx2.Text)
      args.Add("InputBox4", ComboBoxEx3.Text)
      args.Add("InputBox5", ComboBoxEx4.Text)

      Dim str As String
      str = PS.RunScript(ScriptPathSystem & "SCCMAddNewDevice.ps1", args, txtDeviceName.Text, 0)
      RichTextBoxEx1.Text = str

      ' Removing the same eight keys after the run leaves args holding only what it held before
      ' this click.
      args.Remove("InputBox1")
      args.Remove("InputBox2")
      args.Remove("InputBox3")
      args.Remove("InputBox4")
      args.Remove("InputBox5")
      args.Remove("MacAddress")
      args.Remove("OU")
      args.Remove("CopyPC")

      PS.ClosePS()
      Me.Cursor = Cursors.Default
      frmmain.MainStripStatus.Text = "New Device Added"
    Catch ex As Exception
      MessageBoxEx.Show("Error Adding Device." & vbCrLf & vbCrLf & ex.Message, "Error Adding device")
    End Try
  End Sub

  'Close
  Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click
    ' Validation is switched off first so the field validators are not applied while the dialog
    ' closes. The caller sees Cancel whether or not a device was added, because the Add button
    ' never sets DialogResult.
    SuperValidator1.Enabled = False
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    frmmain.MainStripStatus.Text = "Ready."
    Me.Close()
  End Sub


  'Set default values on the fields
  Private Sub AddNewDevice_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    'Read XML and Fill Dropdown Boxes
    Dim ReadXmlVal As String
    Dim ReadXmlVal_ToolTip As String
    Dim ReadXmlVal_Visable As String
    Dim ReadXmlVal_ListItems As String
    ' A bound of -1 makes an empty array, so Count is 0 and a drop-down with no ListItems setting
    ' skips the list loop.
    Dim listItemsContent(-1) As String
    Dim ReadXml_Script As String
    Dim ToolTipInfo As New SuperTooltipInfo
    Dim ToolTipInfo2 As New SuperTooltipInfo
    Dim ToolTipInfo3 As New SuperTooltipInfo
    Dim ToolTipInfo4 As New SuperTooltipInfo
    Dim ToolTipInfo5 As New SuperTooltipInfo

    ' Rebuild mode shows the Rebuild button, disables Add, and locks the name, MAC/GUID box and
    ' GUID checkbox. Add mode hides the Rebuild button entirely.
    If Rebuild = "Rebuild" Then
      Me.Text = "Rebuild Device"
      txtDeviceName.Text = CompName
      ButtonX2.Enabled = False
      ButtonX3.Enabled = True
      txtDeviceName.Enabled = False
      txtMacAddress.Enabled = False
      cbGuid.Enabled = False
    Else
      ButtonX3.Enabled = False
      ButtonX3.Visible = False
      ButtonX2.Enabled = True
    End If

    Try
      ' Each pass reads the Label, ToolTip, Visible, ListItems and Script settings of
      ' Settings/DropDownBoxN from AddDevice.xml in the startup folder. It applies them to the Nth
      ' drop-down: cBuildCollections, then ComboBoxEx1 to ComboBoxEx4.
      For i As Integer = 1 To 5
        ReadXmlVal = XML.Read_XML_Value(Application.StartupPath & "\AddDevice.xml", "Settings/DropDownBox" & i, "Label", "")
        ReadXmlVal_ToolTip = XML.Read_XML_Value(Application.StartupPath & "\AddDevice.xml", "Settings/DropDownBox" & i, "ToolTip", "")
        ReadXmlVal_Visable = XML.Read_XML_Value(Application.StartupPath & "\AddDevice.xml", "Settings/DropDownBox" & i, "Visible", "True")
        ReadXmlVal_ListItems = XML.Read_XML_Value(Application.StartupPath & "\AddDevice.xml", "Settings/DropDownBox" & i, "ListItems", "")
        ReadXml_Script = XML.Read_XML_Value(Application.StartupPath & "\AddDevice.xml", "Settings/DropDownBox" & i, "Script", "")
        If ReadXmlVal_ListItems <> "" Then
          ' ListItems is a semicolon list, and an item starting with * becomes the selected text.
          ' For example, "Win10;*Win11" adds Win10 and Win11 and selects Win11. If several items
          ' are marked, the last one stays selected.
          listItemsContent = Split(ReadXmlVal_ListItems, ";")
        End If


        Select Case i
          Case 1
            ' Visible is a string assigned to a Boolean property, so it converts at run time.
            ' "True", "False" and numeric text convert, but any other text throws. That jumps to
            ' the Catch and leaves the remaining drop-downs and the OU and CopyPC settings
            ' unapplied.
            cBuildCollections.Visible = ReadXmlVal_Visable
            LabelC1.Text = ReadXmlVal

            ToolTipInfo.BodyText = ReadXmlVal_ToolTip
            SuperTooltip1.SetSuperTooltip(cBuildCollections, ToolTipInfo)

            If listItemsContent.Count > 0 Then
              For y As Integer = 0 To listItemsContent.Count - 1
                ' TrimStart removes every leading *, so the default marker never appears in the
                ' list itself.
                cBuildCollections.Items.Add(listItemsContent(y).TrimStart("*"))
                If listItemsContent(y).StartsWith("*") = True Then
                  cBuildCollections.Text = listItemsContent(y).TrimStart("*")
                End If
              Next
            End If

            ' A Script setting names a file under ScriptPathSystem. Its output is cleaned by
            ' FrmComputer.FrtOutputText and added after any ListItems entries, with no * handling.
            ' Each script gets its own PowerShellc session, which is closed once the items are
            ' added.
            If ReadXml_Script.Length > 0 Then
              Dim PS As New PowerShellc
              PS.InitPS()
              Dim str As String
              str = PS.RunScript(ScriptPathSystem & ReadXml_Script, args, "", 0)
              str = FrmComputer.FrtOutputText(str)
              Dim sptStr() As String
              ' Splitting on CR and LF as separate characters with RemoveEmptyEntries drops the
              ' empty piece between them. So A CR LF B CR LF yields just A and B.
              sptStr = str.Split(vbCrLf.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
              For Each strword In sptStr
                cBuildCollections.Items.Add(strword)
              Next
              PS.ClosePS()
            End If

          Case 2
            ' Same steps as the first drop-down, applied to ComboBoxEx1 and LabelC2; cases 3 to 5
            ' repeat this for the remaining boxes.
            ComboBoxEx1.Visible = ReadXmlVal_Visable
            LabelC2.Text = ReadXmlVal

            ToolTipInfo2.BodyText = ReadXmlVal_ToolTip
            SuperTooltip1.SetSuperTooltip(ComboBoxEx1, ToolTipInfo2)

            If listItemsContent.Count > 0 Then
              For y As Integer = 0 To listItemsContent.Count - 1
                ComboBoxEx1.Items.Add(listItemsContent(y).TrimStart("*"))
                If listItemsContent(y).StartsWith("*") = True Then
                  ComboBoxEx1.Text = listItemsContent(y).TrimStart("*")
                End If
              Next
            End If

            If ReadXml_Script.Length > 0 Then
              Dim PS As New PowerShellc
              PS.InitPS()
              Dim str As String
              str = PS.RunScript(ScriptPathSystem & ReadXml_Script, args, "", 0)
              str = FrmComputer.FrtOutputText(str)
              Dim sptStr() As String
              sptStr = str.Split(vbCrLf.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
              For Each strword In sptStr
                ComboBoxEx1.Items.Add(strword)
              Next
              PS.ClosePS()
            End If

          Case 3
            ComboBoxEx2.Visible = ReadXmlVal_Visable
            LabelC3.Text = ReadXmlVal

            ToolTipInfo3.BodyText = ReadXmlVal_ToolTip
            SuperTooltip1.SetSuperTooltip(ComboBoxEx2, ToolTipInfo3)

            If listItemsContent.Count > 0 Then
              For y As Integer = 0 To listItemsContent.Count - 1
                ComboBoxEx2.Items.Add(listItemsContent(y).TrimStart("*"))
                If listItemsContent(y).StartsWith("*") = True Then
                  ComboBoxEx2.Text = listItemsContent(y).TrimStart("*")
                End If
              Next
            End If

            If ReadXml_Script.Length > 0 Then
              Dim PS As New PowerShellc
              PS.InitPS()
              Dim str As String
              str = PS.RunScript(ScriptPathSystem & ReadXml_Script, args, "", 0)
              str = FrmComputer.FrtOutputText(str)
              Dim sptStr() As String
              sptStr = str.Split(vbCrLf.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
              For Each strword In sptStr
                ComboBoxEx2.Items.Add(strword)
              Next
              PS.ClosePS()
            End If

          Case 4
            ComboBoxEx3.Visible = ReadXmlVal_Visable
            LabelC4.Text = ReadXmlVal

            ToolTipInfo4.BodyText = ReadXmlVal_ToolTip
            SuperTooltip1.SetSuperTooltip(ComboBoxEx3, ToolTipInfo4)

            If listItemsContent.Count > 0 Then
              For y As Integer = 0 To listItemsContent.Count - 1
                ComboBoxEx3.Items.Add(listItemsContent(y).TrimStart("*"))
                If listItemsContent(y).StartsWith("*") = True Then
                  ComboBoxEx3.Text = listItemsContent(y).TrimStart("*")
                End If
              Next
            End If

            If ReadXml_Script.Length > 0 Then
              Dim PS As New PowerShellc
              PS.InitPS()
              Dim str As String
              str = PS.RunScript(ScriptPathSystem & ReadXml_Script, args, "", 0)
              str = FrmComputer.FrtOutputText(str)
              Dim sptStr() As String
              sptStr = str.Split(vbCrLf.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
              For Each strword In sptStr
                ComboBoxEx3.Items.Add(strword)
              Next
              PS.ClosePS()
            End If

          Case 5
            ComboBoxEx4.Visible = ReadXmlVal_Visable
            LabelC5.Text = ReadXmlVal

            ToolTipInfo5.BodyText = ReadXmlVal_ToolTip
            SuperTooltip1.SetSuperTooltip(ComboBoxEx4, ToolTipInfo5)

            If listItemsContent.Count > 0 Then
              For y As Integer = 0 To listItemsContent.Count - 1
                ComboBoxEx4.Items.Add(listItemsContent(y).TrimStart("*"))
                If listItemsContent(y).StartsWith("*") = True Then
                  ComboBoxEx4.Text = listItemsContent(y).TrimStart("*")
                End If
              Next
            End If

            If ReadXml_Script.Length > 0 Then
              Dim PS As New PowerShellc
              PS.InitPS()
              Dim str As String
              str = PS.RunScript(ScriptPathSystem & ReadXml_Script, args, "", 0)
              str = FrmComputer.FrtOutputText(str)
              Dim sptStr() As String
              sptStr = str.Split(vbCrLf.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
              For Each strword In sptStr
                ComboBoxEx4.Items.Add(strword)
              Next
              PS.ClosePS()
            End If

        End Select
        ' The Split above runs only when ListItems is non-empty. Resetting here stops a box
        ' without ListItems from reusing the previous box's entries.
        listItemsContent = New String(-1) {}
      Next

      ' SelectOU and CopyPC have only a Visible setting, which hides the text box together with
      ' its label. The same Boolean conversion applies.
      ReadXmlVal_Visable = XML.Read_XML_Value(Application.StartupPath & "\AddDevice.xml", "Settings/SelectOU", "Visible", "True")
      txtbOU.Visible = ReadXmlVal_Visable
      LabelX4.Visible = ReadXmlVal_Visable

      ReadXmlVal_Visable = XML.Read_XML_Value(Application.StartupPath & "\AddDevice.xml", "Settings/CopyPC", "Visible", "True")
      strCopyPC.Visible = ReadXmlVal_Visable
      LabelX5.Visible = ReadXmlVal_Visable

    Catch ex As Exception
      MessageBoxEx.Show("Error Loading ADD device Form" & vbCrLf & vbCrLf & ex.Message, "Error loading form")
    End Try
  End Sub


  'Select OU Button pressed
  Private Sub txtbOU_ButtonCustomClick(sender As Object, e As EventArgs) Handles txtbOU.ButtonCustomClick
    Try
      Dim r As New DsBrowseInfo()
      ' Size must hold the marshaled size of the structure before DsBrowseForContainerW reads it.
      ' PathSize tells the call how many characters the Path buffer can take.
      r.Size = Runtime.InteropServices.Marshal.SizeOf(GetType(DsBrowseInfo))
      r.PathSize = DsBrowseInfo.MAX_PATH
      r.Caption = "OU to put in computer account in"
      r.Title = "Select a OU from the list."
      ' The chosen path is returned in Windows format, and browsing covers the entire directory
      ' under the LDAP: root.
      r.ReturnFormat = LibWrap.ADS_FORMAT_WINDOWS
      r.Flags = LibWrap.DSBI_ENTIREDIRECTORY
      r.Root = "LDAP:"
      ' A VB array bound of MAX_PATH gives one char more than PathSize, which leaves room for the
      ' terminator.
      r.Path = New String(New Char(DsBrowseInfo.MAX_PATH) {})
      ' OwnerHandle ties the browse dialog to this form as its owner window.
      r.OwnerHandle = Me.Handle

      Dim Rt As Integer = LibWrap.DsBrowseForContainerW(r)
      ' BrowseOk means a container was chosen. Any other result, including cancel, clears an OU
      ' that was already selected.
      If Rt = LibWrap.BrowseStatus.BrowseOk Then
        txtbOU.Text = r.Path
      Else
        txtbOU.Text = ""
      End If

      r = Nothing
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub

  'Copy PC Button pressed
  Private Sub strCopyPC_ButtonCustomClick(sender As Object, e As EventArgs) Handles strCopyPC.ButtonCustomClick
    Try
      ' The picker allows only computer objects, starts in the joined domain and permits a single
      ' selection.
      Dim sObj = New Tulpep.ActiveDirectoryObjectPicker.DirectoryObjectPickerDialog

      sObj.AllowedObjectTypes = Tulpep.ActiveDirectoryObjectPicker.ObjectTypes.Computers
      sObj.DefaultObjectTypes = Tulpep.ActiveDirectoryObjectPicker.ObjectTypes.Computers
      sObj.AllowedLocations = Tulpep.ActiveDirectoryObjectPicker.Locations.All
      sObj.DefaultLocations = Tulpep.ActiveDirectoryObjectPicker.Locations.JoinedDomain
      sObj.ShowAdvancedView = True
      sObj.MultiSelect = False

      If sObj.ShowDialog = Windows.Forms.DialogResult.OK Then
        ' With MultiSelect off, the loop runs at most once. The name goes into the text box that
        ' feeds the CopyPC argument, and the directory path is kept in Tag.
        For Each selectedObj As Object In sObj.SelectedObjects
          strCopyPC.Text = selectedObj.name
          strCopyPC.Tag = selectedObj.path
        Next
      End If
      sObj.Dispose()
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub

  'Clear the PC selection
  Private Sub strCopyPC_ButtonCustom2Click(sender As Object, e As EventArgs) Handles strCopyPC.ButtonCustom2Click
    ' Clearing Text and Tag together keeps the stored path in Tag from outliving the shown name.
    strCopyPC.Text = Nothing
    strCopyPC.Tag = Nothing
  End Sub

  '***************************************************************
  '*  If the user selects to enter a GUID instead of mac address
  '*  we add a different validator
  '*
  '*
  '***************************************************************
  Private Sub cbGuid_CheckedChanged(sender As Object, e As EventArgs) Handles cbGuid.CheckedChanged
    Try
      Dim val As DevComponents.DotNetBar.Validator.RegularExpressionValidator
      ' The old validator is detached first, so only the pattern for the current mode applies to
      ' the field.
      SuperValidator1.SetValidator1(Me.txtMacAddress, Nothing)

      If cbGuid.Checked = True Then
        LabelX2.Text = "SMBIOS GUID"
        ' In the mask, A accepts any letter or digit, so the mask fixes only the hyphens and
        ' length. The regex below limits the characters to hex, so
        ' 01234567-89AB-CDEF-0123-456789ABCDEF passes.
        txtMacAddress.Mask = "AAAAAAAA-AAAA-AAAA-AAAA-AAAAAAAAAAAA"
        val = New DevComponents.DotNetBar.Validator.RegularExpressionValidator
        val.ErrorMessage = "Please enter GUID."
        val.ValidationExpression = "(^([0-9A-Fa-f]{8}[-][0-9A-Fa-f]{4}[-][0-9A-Fa-f]{4}[-][0-9A-Fa-f]{4}[-][0-9A-Fa-f]{12})$)"
        val.HighlightColor = DevComponents.DotNetBar.Validator.eHighlightColor.Red
        SuperValidator1.SetValidator1(Me.txtMacAddress, val)
      Else
        LabelX2.Text = "MAC Address"
        txtMacAddress.Mask = "AA:AA:AA:AA:AA:AA"
        val = New DevComponents.DotNetBar.Validator.RegularExpressionValidator
        val.ErrorMessage = "Please enter MAC Address."
        ' The pattern takes six hex pairs joined by colons or hyphens. So 00:1A:2B:3C:4D:5E
        ' passes, while a pair containing G fails.
        val.ValidationExpression = "^([0-9A-Fa-f]{2}[:-]){5}([0-9A-Fa-f]{2})$"
        val.HighlightColor = DevComponents.DotNetBar.Validator.eHighlightColor.Red
        SuperValidator1.SetValidator1(Me.txtMacAddress, val)
      End If

    Catch ex As Exception

    End Try
  End Sub


  ''' <summary>
  ''' Runs the same flow as the Add button but calls SCCMReBuildDevice.ps1. Unlike Add, it skips
  ''' SuperValidator1, so nothing is validated before the script starts.
  ''' </summary>
  Private Sub ButtonX3_Click(sender As Object, e As EventArgs) Handles ButtonX3.Click
    Try
      RichTextBoxEx1.Clear()

      frmmain.MainStripStatus.Text = "Rebuild Device......."
      frmmain.Refresh()

      Me.Cursor = Cursors.WaitCursor
      Dim PS As New PowerShellc
      PS.InitPS()
      frmmain.MainStripStatus.Text = "Ready."

      args.Add("MacAddress", txtMacAddress.Text)
      args.Add("OU", txtbOU.Text)
      args.Add("CopyPC", strCopyPC.Text)
      args.Add("InputBox1", cBuildCollections.Text)
      args.Add("InputBox2", ComboBoxEx1.Text)
      args.Add("InputBox3", ComboBoxEx2.Text)
      args.Add("InputBox4", ComboBoxEx3.Text)
      args.Add("InputBox5", ComboBoxEx4.Text)

      Dim str As String
      str = PS.RunScript(ScriptPathSystem & "SCCMReBuildDevice.ps1", args, txtDeviceName.Text, 0)
      RichTextBoxEx1.Text = str

      args.Remove("InputBox1")
      args.Remove("InputBox2")
      args.Remove("InputBox3")
      args.Remove("InputBox4")
      args.Remove("InputBox5")
      args.Remove("MacAddress")
      args.Remove("OU")
      args.Remove("CopyPC")

      PS.ClosePS()
      Me.Cursor = Cursors.Default
      frmmain.MainStripStatus.Text = "Rebuild Ready"
    Catch ex As Exception
      MessageBoxEx.Show("Error Rebuilding Device." & vbCrLf & vbCrLf & ex.Message, "Error Rebuilding device")
    End Try
  End Sub


  ''' <summary>
  ''' InitializeComponent must run before anything touches the controls. The mode and name stored
  ''' here are read later by Load, which fires when the form is first shown.
  ''' </summary>
  Sub New(Mode As String, CName As String)
    ' This call is required by the designer.
    InitializeComponent()
    Rebuild = Mode
    CompName = CName
    ' Add any initialization after the InitializeComponent() call.
  End Sub


End Class
