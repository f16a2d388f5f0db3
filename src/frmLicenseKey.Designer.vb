<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicenseKey
    Inherits DevComponents.DotNetBar.OfficeForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLicenseKey))
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LICENSEDATE = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtKey = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.txtDomainName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSerialNum = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.BtnOK = New DevComponents.DotNetBar.ButtonX()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControls
        Me.PanelEx1.Controls.Add(Me.LinkLabel1)
        Me.PanelEx1.Controls.Add(Me.LabelX6)
        Me.PanelEx1.Controls.Add(Me.LabelX5)
        Me.PanelEx1.Controls.Add(Me.LabelX4)
        Me.PanelEx1.Controls.Add(Me.LabelX3)
        Me.PanelEx1.Controls.Add(Me.LICENSEDATE)
        Me.PanelEx1.Controls.Add(Me.txtKey)
        Me.PanelEx1.Controls.Add(Me.LabelX2)
        Me.PanelEx1.Controls.Add(Me.LabelX1)
        Me.PanelEx1.Controls.Add(Me.txtDomainName)
        Me.PanelEx1.Controls.Add(Me.txtSerialNum)
        Me.PanelEx1.Controls.Add(Me.ButtonX1)
        Me.PanelEx1.Controls.Add(Me.BtnOK)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(475, 283)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 23
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Image = CType(resources.GetObject("LinkLabel1.Image"), System.Drawing.Image)
        Me.LinkLabel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel1.Location = New System.Drawing.Point(290, 107)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(152, 23)
        Me.LinkLabel1.TabIndex = 43
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "License@vendor.example"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelX6
        '
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Location = New System.Drawing.Point(293, 43)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(162, 68)
        Me.LabelX6.TabIndex = 42
        Me.LabelX6.Text = "The serial number needs to be emailed to the address below to get your license ke" &
    "y"
        Me.LabelX6.WordWrap = True
        '
        'LabelX5
        '
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Location = New System.Drawing.Point(35, 228)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(291, 49)
        Me.LabelX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControls
        Me.LabelX5.TabIndex = 39
        Me.LabelX5.WordWrap = True
        '
        'LabelX4
        '
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Location = New System.Drawing.Point(35, 133)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(124, 21)
        Me.LabelX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControls
        Me.LabelX4.TabIndex = 38
        Me.LabelX4.Text = "License key"
        '
        'LabelX3
        '
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Location = New System.Drawing.Point(35, 180)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(117, 22)
        Me.LabelX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControls
        Me.LabelX3.TabIndex = 37
        Me.LabelX3.Text = "Support expiry date"
        '
        'LICENSEDATE
        '
        '
        '
        '
        Me.LICENSEDATE.Border.Class = "TextBoxBorder"
        Me.LICENSEDATE.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LICENSEDATE.Location = New System.Drawing.Point(35, 202)
        Me.LICENSEDATE.Name = "LICENSEDATE"
        Me.LICENSEDATE.PreventEnterBeep = True
        Me.LICENSEDATE.ReadOnly = True
        Me.LICENSEDATE.Size = New System.Drawing.Size(244, 20)
        Me.SuperTooltip1.SetSuperTooltip(Me.LICENSEDATE, New DevComponents.DotNetBar.SuperTooltipInfo("Date license expires.", "", "A Demo license will expire on this date. A paid license will continue to work but wi" &
        "thout Support/Upgrades.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.LICENSEDATE.TabIndex = 36
        Me.LICENSEDATE.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonWhiteSpace
        Me.LICENSEDATE.WatermarkText = "Invalid License"
        '
        'txtKey
        '
        '
        '
        '
        Me.txtKey.Border.Class = "TextBoxBorder"
        Me.txtKey.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtKey.Location = New System.Drawing.Point(35, 154)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.PreventEnterBeep = True
        Me.txtKey.Size = New System.Drawing.Size(244, 20)
        Me.SuperTooltip1.SetSuperTooltip(Me.txtKey, New DevComponents.DotNetBar.SuperTooltipInfo("License Key", "", "Once you have a license key enter it here.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow))
        Me.txtKey.TabIndex = 35
        '
        'LabelX2
        '
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(35, 90)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(154, 17)
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControls
        Me.LabelX2.TabIndex = 34
        Me.LabelX2.Text = "Serial Number:"
        '
        'LabelX1
        '
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(35, 43)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(154, 15)
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControls
        Me.LabelX1.TabIndex = 33
        Me.LabelX1.Text = "Domain Name:"
        '
        'txtDomainName
        '
        '
        '
        '
        Me.txtDomainName.Border.Class = "TextBoxBorder"
        Me.txtDomainName.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtDomainName.Location = New System.Drawing.Point(35, 58)
        Me.txtDomainName.Name = "txtDomainName"
        Me.txtDomainName.PreventEnterBeep = True
        Me.txtDomainName.Size = New System.Drawing.Size(244, 20)
        Me.SuperTooltip1.SetSuperTooltip(Me.txtDomainName, New DevComponents.DotNetBar.SuperTooltipInfo("User Domain Name", "", "The software is licensed against the User Domain Name.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.txtDomainName.TabIndex = 32
        '
        'txtSerialNum
        '
        '
        '
        '
        Me.txtSerialNum.Border.Class = "TextBoxBorder"
        Me.txtSerialNum.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSerialNum.Location = New System.Drawing.Point(35, 107)
        Me.txtSerialNum.Name = "txtSerialNum"
        Me.txtSerialNum.PreventEnterBeep = True
        Me.txtSerialNum.ReadOnly = True
        Me.txtSerialNum.Size = New System.Drawing.Size(244, 20)
        Me.SuperTooltip1.SetSuperTooltip(Me.txtSerialNum, New DevComponents.DotNetBar.SuperTooltipInfo("Serial Number", "License@vendor.example", "Email this serial number to <b>License@vendor.example</b> to obtain a Demo license k" &
        "ey that will allow full functionality.", Nothing, CType(resources.GetObject("txtSerialNum.SuperTooltip"), System.Drawing.Image), DevComponents.DotNetBar.eTooltipColor.Lime))
        Me.txtSerialNum.TabIndex = 31
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX1.Image = CType(resources.GetObject("ButtonX1.Image"), System.Drawing.Image)
        Me.ButtonX1.Location = New System.Drawing.Point(402, 248)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(61, 23)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControls
        Me.ButtonX1.TabIndex = 23
        Me.ButtonX1.Text = "Close"
        '
        'BtnOK
        '
        Me.BtnOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnOK.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.BtnOK.Image = CType(resources.GetObject("BtnOK.Image"), System.Drawing.Image)
        Me.BtnOK.Location = New System.Drawing.Point(336, 248)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(60, 23)
        Me.BtnOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControls
        Me.BtnOK.TabIndex = 24
        Me.BtnOK.Text = "Enter"
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultTooltipSettings = New DevComponents.DotNetBar.SuperTooltipInfo("", "", "", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Yellow)
        Me.SuperTooltip1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        '
        'frmLicenseKey
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(475, 283)
        Me.Controls.Add(Me.PanelEx1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicenseKey"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Register"
        Me.PanelEx1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LinkLabel1 As LinkLabel
    Private WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Private WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Private WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Private WithEvents LICENSEDATE As DevComponents.DotNetBar.Controls.TextBoxX
    Private WithEvents txtKey As DevComponents.DotNetBar.Controls.TextBoxX
    Private WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Private WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Private WithEvents txtDomainName As DevComponents.DotNetBar.Controls.TextBoxX
    Private WithEvents txtSerialNum As DevComponents.DotNetBar.Controls.TextBoxX
    Private WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Private WithEvents BtnOK As DevComponents.DotNetBar.ButtonX
    Private WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Private WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Private WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
End Class
