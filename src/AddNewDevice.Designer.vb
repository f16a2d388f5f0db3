<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddNewDevice
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddNewDevice))
    Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
    Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
    Me.txtDeviceName = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.txtMacAddress = New DevComponents.DotNetBar.Controls.MaskedTextBoxAdv()
    Me.LabelC1 = New DevComponents.DotNetBar.LabelX()
    Me.cBuildCollections = New DevComponents.DotNetBar.Controls.ComboBoxEx()
    Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
    Me.txtbOU = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.strCopyPC = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
    Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
    Me.cbGuid = New DevComponents.DotNetBar.Controls.CheckBoxX()
    Me.SuperValidator1 = New DevComponents.DotNetBar.Validator.SuperValidator()
    Me.RequiredFieldValidator4 = New DevComponents.DotNetBar.Validator.RequiredFieldValidator("Computer name cannot be blank")
    Me.RegularExpressionValidator1 = New DevComponents.DotNetBar.Validator.RegularExpressionValidator()
    Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
    Me.Highlighter1 = New DevComponents.DotNetBar.Validator.Highlighter()
    Me.RichTextBoxEx1 = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
    Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
    Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
    Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
    Me.LabelC5 = New DevComponents.DotNetBar.LabelX()
    Me.ComboBoxEx4 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
    Me.ComboBoxEx3 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
    Me.ComboBoxEx2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
    Me.ComboBoxEx1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
    Me.LabelC4 = New DevComponents.DotNetBar.LabelX()
    Me.LabelC3 = New DevComponents.DotNetBar.LabelX()
    Me.LabelC2 = New DevComponents.DotNetBar.LabelX()
    Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
    Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
    Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.PanelEx1.SuspendLayout()
    Me.GroupPanel2.SuspendLayout()
    Me.GroupPanel1.SuspendLayout()
    Me.SuspendLayout()
    '
    'ButtonX1
    '
    Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
    Me.ButtonX1.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.ButtonX1.Location = New System.Drawing.Point(357, 518)
    Me.ButtonX1.Name = "ButtonX1"
    Me.ButtonX1.Size = New System.Drawing.Size(67, 23)
    Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ButtonX1.TabIndex = 1
    Me.ButtonX1.Text = "Close"
    Me.ButtonX1.Tooltip = "Close Form"
    '
    'ButtonX2
    '
    Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
    Me.ButtonX2.Image = CType(resources.GetObject("ButtonX2.Image"), System.Drawing.Image)
    Me.ButtonX2.Location = New System.Drawing.Point(283, 518)
    Me.ButtonX2.Name = "ButtonX2"
    Me.ButtonX2.Size = New System.Drawing.Size(67, 23)
    Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ButtonX2.TabIndex = 2
    Me.ButtonX2.Text = "Add"
    Me.ButtonX2.Tooltip = "Add New Device"
    '
    'txtDeviceName
    '
    '
    '
    '
    Me.txtDeviceName.Border.Class = "TextBoxBorder"
    Me.txtDeviceName.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.txtDeviceName.DisabledBackColor = System.Drawing.Color.White
    Me.txtDeviceName.Location = New System.Drawing.Point(100, 9)
    Me.txtDeviceName.Name = "txtDeviceName"
    Me.txtDeviceName.PreventEnterBeep = True
    Me.txtDeviceName.Size = New System.Drawing.Size(233, 20)
    Me.SuperTooltip1.SetSuperTooltip(Me.txtDeviceName, New DevComponents.DotNetBar.SuperTooltipInfo("Computer Name", "", "Enter in the Name for the new computer", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System, True, False, New System.Drawing.Size(0, 0)))
    Me.txtDeviceName.TabIndex = 3
    Me.SuperValidator1.SetValidator1(Me.txtDeviceName, Me.RequiredFieldValidator4)
    Me.txtDeviceName.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty
    Me.txtDeviceName.WatermarkText = "Enter new name"
    '
    'txtMacAddress
    '
    '
    '
    '
    Me.txtMacAddress.AntiAlias = True
    Me.txtMacAddress.AsciiOnly = True
    Me.txtMacAddress.BackgroundStyle.Class = "TextBoxBorder"
    Me.txtMacAddress.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.txtMacAddress.ButtonClear.Visible = True
    Me.txtMacAddress.Location = New System.Drawing.Point(99, 44)
    Me.txtMacAddress.Mask = "AA:AA:AA:AA:AA:AA"
    Me.txtMacAddress.Name = "txtMacAddress"
    Me.txtMacAddress.Size = New System.Drawing.Size(234, 19)
    Me.txtMacAddress.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.SuperTooltip1.SetSuperTooltip(Me.txtMacAddress, New DevComponents.DotNetBar.SuperTooltipInfo("MAC Address", "", "Enter in the 12 chars for the MAC address", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
    Me.txtMacAddress.TabIndex = 4
    Me.txtMacAddress.Text = ""
    Me.SuperValidator1.SetValidator1(Me.txtMacAddress, Me.RegularExpressionValidator1)
    '
    'LabelC1
    '
    '
    '
    '
    Me.LabelC1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelC1.Location = New System.Drawing.Point(3, 8)
    Me.LabelC1.Name = "LabelC1"
    Me.LabelC1.Size = New System.Drawing.Size(114, 23)
    Me.LabelC1.TabIndex = 5
    Me.LabelC1.Text = "LabelX3"
    Me.LabelC1.TextAlignment = System.Drawing.StringAlignment.Far
    '
    'cBuildCollections
    '
    Me.cBuildCollections.DisplayMember = "Text"
    Me.cBuildCollections.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.cBuildCollections.FormattingEnabled = True
    Me.cBuildCollections.ItemHeight = 15
    Me.cBuildCollections.Location = New System.Drawing.Point(124, 8)
    Me.cBuildCollections.Name = "cBuildCollections"
    Me.cBuildCollections.Size = New System.Drawing.Size(209, 21)
    Me.cBuildCollections.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.SuperTooltip1.SetSuperTooltip(Me.cBuildCollections, New DevComponents.DotNetBar.SuperTooltipInfo("Build Collection", "Used to select different OS's", "You may have different build types (32bit or 64bit or different versions of windo" &
        "ws) Use this option to put the new computer in the correct collection for the OS " &
        "you require.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
    Me.cBuildCollections.TabIndex = 6
    '
    'LabelX4
    '
    '
    '
    '
    Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelX4.Location = New System.Drawing.Point(3, 143)
    Me.LabelX4.Name = "LabelX4"
    Me.LabelX4.Size = New System.Drawing.Size(114, 23)
    Me.LabelX4.TabIndex = 7
    Me.LabelX4.Text = "OU:"
    Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
    '
    'txtbOU
    '
    '
    '
    '
    Me.txtbOU.Border.Class = "TextBoxBorder"
    Me.txtbOU.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.txtbOU.ButtonCustom.Text = "..."
    Me.txtbOU.ButtonCustom.Tooltip = "Select OU"
    Me.txtbOU.ButtonCustom.Visible = True
    Me.txtbOU.DisabledBackColor = System.Drawing.Color.White
    Me.txtbOU.Location = New System.Drawing.Point(124, 144)
    Me.txtbOU.Name = "txtbOU"
    Me.txtbOU.PreventEnterBeep = True
    Me.txtbOU.Size = New System.Drawing.Size(209, 20)
    Me.SuperTooltip1.SetSuperTooltip(Me.txtbOU, New DevComponents.DotNetBar.SuperTooltipInfo("OU", "", "Select the OU to add the Computer to. This is stored in the MDT database and can" &
        " be used by the Task sequence so the computer is added to the correct OU at build" &
        " time.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
    Me.txtbOU.TabIndex = 8
    '
    'strCopyPC
    '
    '
    '
    '
    Me.strCopyPC.Border.Class = "TextBoxBorder"
    Me.strCopyPC.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.strCopyPC.ButtonCustom.Text = "..."
    Me.strCopyPC.ButtonCustom.Visible = True
    Me.strCopyPC.ButtonCustom2.DisplayPosition = 1
    Me.strCopyPC.ButtonCustom2.Image = CType(resources.GetObject("strCopyPC.ButtonCustom2.Image"), System.Drawing.Image)
    Me.strCopyPC.ButtonCustom2.Tooltip = "Clear Selected PC"
    Me.strCopyPC.ButtonCustom2.Visible = True
    Me.strCopyPC.DisabledBackColor = System.Drawing.Color.White
    Me.strCopyPC.Location = New System.Drawing.Point(124, 171)
    Me.strCopyPC.Name = "strCopyPC"
    Me.strCopyPC.PreventEnterBeep = True
    Me.strCopyPC.ReadOnly = True
    Me.strCopyPC.Size = New System.Drawing.Size(209, 22)
    Me.SuperTooltip1.SetSuperTooltip(Me.strCopyPC, New DevComponents.DotNetBar.SuperTooltipInfo("Copy PC", "", "Select a PC to copy. The new PC will be put in the same SCCM collections as the " &
        "one selected here.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System, True, False, New System.Drawing.Size(0, 0)))
    Me.strCopyPC.TabIndex = 9
    Me.strCopyPC.WatermarkText = "Select PC to copy"
    '
    'LabelX5
    '
    '
    '
    '
    Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelX5.Location = New System.Drawing.Point(3, 170)
    Me.LabelX5.Name = "LabelX5"
    Me.LabelX5.Size = New System.Drawing.Size(114, 23)
    Me.LabelX5.TabIndex = 10
    Me.LabelX5.Text = "Copy PC"
    Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
    Me.LabelX5.UseWaitCursor = True
    '
    'SuperTooltip1
    '
    Me.SuperTooltip1.DefaultTooltipSettings = New DevComponents.DotNetBar.SuperTooltipInfo("", "", "", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System)
    Me.SuperTooltip1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
    '
    'cbGuid
    '
    '
    '
    '
    Me.cbGuid.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.cbGuid.Location = New System.Drawing.Point(350, 42)
    Me.cbGuid.Name = "cbGuid"
    Me.cbGuid.Size = New System.Drawing.Size(51, 23)
    Me.cbGuid.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.SuperTooltip1.SetSuperTooltip(Me.cbGuid, New DevComponents.DotNetBar.SuperTooltipInfo("GUID", "", "When selected you can enter the GUID", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System))
    Me.cbGuid.TabIndex = 5
    Me.cbGuid.Text = "GUID"
    '
    'SuperValidator1
    '
    Me.SuperValidator1.ContainerControl = Me
    Me.SuperValidator1.ErrorProvider = Me.ErrorProvider1
    Me.SuperValidator1.Highlighter = Me.Highlighter1
    Me.SuperValidator1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
    '
    'RequiredFieldValidator4
    '
    Me.RequiredFieldValidator4.ErrorMessage = "Computer name cannot be blank"
    Me.RequiredFieldValidator4.HighlightColor = DevComponents.DotNetBar.Validator.eHighlightColor.Red
    '
    'RegularExpressionValidator1
    '
    Me.RegularExpressionValidator1.ErrorMessage = "Enter MAC Address"
    Me.RegularExpressionValidator1.HighlightColor = DevComponents.DotNetBar.Validator.eHighlightColor.Red
    Me.RegularExpressionValidator1.ValidationExpression = "^([0-9A-Fa-f]{2}[:-]){5}([0-9A-Fa-f]{2})$"
    '
    'ErrorProvider1
    '
    Me.ErrorProvider1.ContainerControl = Me
    Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
    '
    'Highlighter1
    '
    Me.Highlighter1.ContainerControl = Me
    Me.Highlighter1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
    '
    'RichTextBoxEx1
    '
    '
    '
    '
    Me.RichTextBoxEx1.BackgroundStyle.Class = "RichTextBoxBorder"
    Me.RichTextBoxEx1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.RichTextBoxEx1.Location = New System.Drawing.Point(14, 360)
    Me.RichTextBoxEx1.Name = "RichTextBoxEx1"
    Me.RichTextBoxEx1.ReadOnly = True
    Me.RichTextBoxEx1.Rtf = "{\rtf1\ansi\ansicpg1252\deff0\deflang5129{\fonttbl{\f0\fnil\fcharset0 Microsoft Sans" &
        " Serif;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "\viewkind4\uc1\pard\f0\fs17\par" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
    Me.RichTextBoxEx1.Size = New System.Drawing.Size(410, 152)
    Me.RichTextBoxEx1.TabIndex = 11
    '
    'PanelEx1
    '
    Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
    Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.PanelEx1.Controls.Add(Me.ButtonX3)
    Me.PanelEx1.Controls.Add(Me.GroupPanel2)
    Me.PanelEx1.Controls.Add(Me.GroupPanel1)
    Me.PanelEx1.Controls.Add(Me.RichTextBoxEx1)
    Me.PanelEx1.Controls.Add(Me.ButtonX1)
    Me.PanelEx1.Controls.Add(Me.ButtonX2)
    Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
    Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
    Me.PanelEx1.Name = "PanelEx1"
    Me.PanelEx1.Size = New System.Drawing.Size(449, 550)
    Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
    Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
    Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
    Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
    Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
    Me.PanelEx1.Style.GradientAngle = 90
    Me.PanelEx1.TabIndex = 12
    '
    'ButtonX3
    '
    Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
    Me.ButtonX3.Image = CType(resources.GetObject("ButtonX3.Image"), System.Drawing.Image)
    Me.ButtonX3.Location = New System.Drawing.Point(210, 518)
    Me.ButtonX3.Name = "ButtonX3"
    Me.ButtonX3.Size = New System.Drawing.Size(67, 23)
    Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ButtonX3.TabIndex = 14
    Me.ButtonX3.Text = "Rebuild"
    '
    'GroupPanel2
    '
    Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
    Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.GroupPanel2.Controls.Add(Me.LabelC5)
    Me.GroupPanel2.Controls.Add(Me.ComboBoxEx4)
    Me.GroupPanel2.Controls.Add(Me.ComboBoxEx3)
    Me.GroupPanel2.Controls.Add(Me.ComboBoxEx2)
    Me.GroupPanel2.Controls.Add(Me.ComboBoxEx1)
    Me.GroupPanel2.Controls.Add(Me.LabelC4)
    Me.GroupPanel2.Controls.Add(Me.LabelC3)
    Me.GroupPanel2.Controls.Add(Me.LabelC2)
    Me.GroupPanel2.Controls.Add(Me.txtbOU)
    Me.GroupPanel2.Controls.Add(Me.LabelC1)
    Me.GroupPanel2.Controls.Add(Me.cBuildCollections)
    Me.GroupPanel2.Controls.Add(Me.LabelX4)
    Me.GroupPanel2.Controls.Add(Me.LabelX5)
    Me.GroupPanel2.Controls.Add(Me.strCopyPC)
    Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
    Me.GroupPanel2.Location = New System.Drawing.Point(14, 111)
    Me.GroupPanel2.Name = "GroupPanel2"
    Me.GroupPanel2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.GroupPanel2.Size = New System.Drawing.Size(410, 243)
    '
    '
    '
    Me.GroupPanel2.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.GroupPanel2.Style.BackColorGradientAngle = 90
    Me.GroupPanel2.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
    Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GroupPanel2.Style.BorderBottomWidth = 1
    Me.GroupPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
    Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GroupPanel2.Style.BorderLeftWidth = 1
    Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GroupPanel2.Style.BorderRightWidth = 1
    Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GroupPanel2.Style.BorderTopWidth = 1
    Me.GroupPanel2.Style.CornerDiameter = 4
    Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
    Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
    Me.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
    Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
    '
    '
    '
    Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
    '
    '
    '
    Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.GroupPanel2.TabIndex = 13
    Me.GroupPanel2.Text = "Build Options"
    '
    'LabelC5
    '
    '
    '
    '
    Me.LabelC5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelC5.Location = New System.Drawing.Point(3, 116)
    Me.LabelC5.Name = "LabelC5"
    Me.LabelC5.Size = New System.Drawing.Size(114, 23)
    Me.LabelC5.TabIndex = 18
    Me.LabelC5.Text = "LabelC5"
    Me.LabelC5.TextAlignment = System.Drawing.StringAlignment.Far
    '
    'ComboBoxEx4
    '
    Me.ComboBoxEx4.DisplayMember = "Text"
    Me.ComboBoxEx4.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.ComboBoxEx4.FormattingEnabled = True
    Me.ComboBoxEx4.ItemHeight = 14
    Me.ComboBoxEx4.Location = New System.Drawing.Point(124, 117)
    Me.ComboBoxEx4.Name = "ComboBoxEx4"
    Me.ComboBoxEx4.Size = New System.Drawing.Size(209, 20)
    Me.ComboBoxEx4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ComboBoxEx4.TabIndex = 17
    '
    'ComboBoxEx3
    '
    Me.ComboBoxEx3.DisplayMember = "Text"
    Me.ComboBoxEx3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.ComboBoxEx3.FormattingEnabled = True
    Me.ComboBoxEx3.ItemHeight = 14
    Me.ComboBoxEx3.Location = New System.Drawing.Point(124, 90)
    Me.ComboBoxEx3.Name = "ComboBoxEx3"
    Me.ComboBoxEx3.Size = New System.Drawing.Size(209, 20)
    Me.ComboBoxEx3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ComboBoxEx3.TabIndex = 16
    '
    'ComboBoxEx2
    '
    Me.ComboBoxEx2.DisplayMember = "Text"
    Me.ComboBoxEx2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.ComboBoxEx2.FormattingEnabled = True
    Me.ComboBoxEx2.ItemHeight = 14
    Me.ComboBoxEx2.Location = New System.Drawing.Point(124, 63)
    Me.ComboBoxEx2.Name = "ComboBoxEx2"
    Me.ComboBoxEx2.Size = New System.Drawing.Size(209, 20)
    Me.ComboBoxEx2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ComboBoxEx2.TabIndex = 15
    '
    'ComboBoxEx1
    '
    Me.ComboBoxEx1.DisplayMember = "Text"
    Me.ComboBoxEx1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.ComboBoxEx1.FormattingEnabled = True
    Me.ComboBoxEx1.ItemHeight = 14
    Me.ComboBoxEx1.Location = New System.Drawing.Point(124, 36)
    Me.ComboBoxEx1.Name = "ComboBoxEx1"
    Me.ComboBoxEx1.Size = New System.Drawing.Size(209, 20)
    Me.ComboBoxEx1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ComboBoxEx1.TabIndex = 14
    '
    'LabelC4
    '
    '
    '
    '
    Me.LabelC4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelC4.Location = New System.Drawing.Point(3, 89)
    Me.LabelC4.Name = "LabelC4"
    Me.LabelC4.Size = New System.Drawing.Size(114, 23)
    Me.LabelC4.TabIndex = 13
    Me.LabelC4.Text = "LabelX3"
    Me.LabelC4.TextAlignment = System.Drawing.StringAlignment.Far
    '
    'LabelC3
    '
    '
    '
    '
    Me.LabelC3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelC3.Location = New System.Drawing.Point(3, 62)
    Me.LabelC3.Name = "LabelC3"
    Me.LabelC3.Size = New System.Drawing.Size(114, 23)
    Me.LabelC3.TabIndex = 12
    Me.LabelC3.Text = "LabelX3"
    Me.LabelC3.TextAlignment = System.Drawing.StringAlignment.Far
    '
    'LabelC2
    '
    '
    '
    '
    Me.LabelC2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelC2.Location = New System.Drawing.Point(3, 35)
    Me.LabelC2.Name = "LabelC2"
    Me.LabelC2.Size = New System.Drawing.Size(114, 23)
    Me.LabelC2.TabIndex = 11
    Me.LabelC2.Text = "LabelX3"
    Me.LabelC2.TextAlignment = System.Drawing.StringAlignment.Far
    '
    'GroupPanel1
    '
    Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
    Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.GroupPanel1.Controls.Add(Me.cbGuid)
    Me.GroupPanel1.Controls.Add(Me.txtMacAddress)
    Me.GroupPanel1.Controls.Add(Me.LabelX2)
    Me.GroupPanel1.Controls.Add(Me.txtDeviceName)
    Me.GroupPanel1.Controls.Add(Me.LabelX1)
    Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
    Me.GroupPanel1.Location = New System.Drawing.Point(14, 12)
    Me.GroupPanel1.Name = "GroupPanel1"
    Me.GroupPanel1.Size = New System.Drawing.Size(410, 93)
    '
    '
    '
    Me.GroupPanel1.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.GroupPanel1.Style.BackColorGradientAngle = 90
    Me.GroupPanel1.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
    Me.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GroupPanel1.Style.BorderBottomWidth = 1
    Me.GroupPanel1.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
    Me.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GroupPanel1.Style.BorderLeftWidth = 1
    Me.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GroupPanel1.Style.BorderRightWidth = 1
    Me.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GroupPanel1.Style.BorderTopWidth = 1
    Me.GroupPanel1.Style.CornerDiameter = 4
    Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
    Me.GroupPanel1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
    Me.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
    Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
    '
    '
    '
    Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
    '
    '
    '
    Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.GroupPanel1.TabIndex = 12
    Me.GroupPanel1.Text = "Computer Details"
    '
    'LabelX2
    '
    '
    '
    '
    Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelX2.Location = New System.Drawing.Point(3, 40)
    Me.LabelX2.Name = "LabelX2"
    Me.LabelX2.Size = New System.Drawing.Size(90, 23)
    Me.LabelX2.TabIndex = 4
    Me.LabelX2.Text = "MAC Address"
    Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
    '
    'LabelX1
    '
    '
    '
    '
    Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelX1.Location = New System.Drawing.Point(4, 9)
    Me.LabelX1.Name = "LabelX1"
    Me.LabelX1.Size = New System.Drawing.Size(89, 17)
    Me.LabelX1.TabIndex = 3
    Me.LabelX1.Text = "Computer Name"
    Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
    '
    'AddNewDevice
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.ButtonX1
    Me.ClientSize = New System.Drawing.Size(449, 550)
    Me.Controls.Add(Me.PanelEx1)
    Me.DoubleBuffered = True
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "AddNewDevice"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Add New Device - Imports into SCCM"
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PanelEx1.ResumeLayout(False)
    Me.GroupPanel2.ResumeLayout(False)
    Me.GroupPanel1.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
    Friend WithEvents txtDeviceName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtMacAddress As DevComponents.DotNetBar.Controls.MaskedTextBoxAdv
    Friend WithEvents LabelC1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cBuildCollections As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtbOU As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents strCopyPC As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents SuperValidator1 As DevComponents.DotNetBar.Validator.SuperValidator
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Highlighter1 As DevComponents.DotNetBar.Validator.Highlighter
    Friend WithEvents RichTextBoxEx1 As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ComboBoxEx3 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboBoxEx2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboBoxEx1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelC4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelC3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelC2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelC5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ComboBoxEx4 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cbGuid As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RequiredFieldValidator4 As DevComponents.DotNetBar.Validator.RequiredFieldValidator
    Friend WithEvents RegularExpressionValidator1 As DevComponents.DotNetBar.Validator.RegularExpressionValidator
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
End Class
