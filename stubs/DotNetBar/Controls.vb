' Stands in for the DevComponents DotNetBar library (a commercial UI library no registry serves):
' the controls the designers use, each the Windows Forms control it extends, keeping the designers'
' style settings; plus the tool tip component (SuperTooltip, SuperTooltipInfo).
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    Public Class ButtonX
        Inherits Button

        Private _tip As ToolTip
        Private _tooltip As String = ""

        Public Sub New()
            TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub

        ''' <summary>
        ''' ColorTable, Style and ThemeAware are only stored, so the button draws as a plain Windows
        ''' Forms button, where DotNetBar paints it from these settings.
        ''' </summary>
        Public Property ColorTable As eButtonColor
        Public Property Style As eDotNetBarStyle
        Public Property ThemeAware As Boolean

        Public Property Tooltip As String
            Get
                Return _tooltip
            End Get
            Set(value As String)
                _tooltip = value
                If _tip Is Nothing Then _tip = New ToolTip
                _tip.SetToolTip(Me, value)
            End Set
        End Property

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _tip IsNot Nothing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class LabelX
        Inherits Label

        Public Property Style As eDotNetBarStyle
        ''' <summary>
        ''' BackgroundStyle is only kept for the designers and painting ignores it, where DotNetBar
        ''' draws the label's background and border from it.
        ''' </summary>
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property ImageTextSpacing As Integer

        Private _alignment As StringAlignment = StringAlignment.Near
        Public Property TextAlignment As StringAlignment
            Get
                Return _alignment
            End Get
            Set(value As StringAlignment)
                _alignment = value
                Invalidate()
            End Set
        End Property

        Private _wordWrap As Boolean
        Public Property WordWrap As Boolean
            Get
                Return _wordWrap
            End Get
            Set(value As Boolean)
                _wordWrap = value
                Invalidate()
            End Set
        End Property

        ' Image on the left, then the text aligned by TextAlignment and centred vertically.
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim r As Rectangle = ClientRectangle
            If Image IsNot Nothing Then
                e.Graphics.DrawImage(Image, r.X, r.Y + (r.Height - Image.Height) \ 2, Image.Width, Image.Height)
                r = New Rectangle(r.X + Image.Width + ImageTextSpacing, r.Y, Math.Max(0, r.Width - Image.Width - ImageTextSpacing), r.Height)
            End If
            Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter
            Select Case _alignment
                Case StringAlignment.Center : flags = flags Or TextFormatFlags.HorizontalCenter
                Case StringAlignment.Far : flags = flags Or TextFormatFlags.Right
            End Select
            flags = flags Or If(_wordWrap, TextFormatFlags.WordBreak, TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis)
            If Not UseMnemonic Then flags = flags Or TextFormatFlags.NoPrefix
            TextRenderer.DrawText(e.Graphics, Text, Font, r, If(Enabled, ForeColor, SystemColors.GrayText), flags)
        End Sub
    End Class

    Public Class PanelEx
        Inherits Panel

        ''' <summary>
        ''' These colour and style settings are stored but never painted, so the panel looks like a
        ''' plain Panel, unlike DotNetBar's styled PanelEx.
        ''' </summary>
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color
        Public ReadOnly Property Style As New ItemStyle
    End Class

    ''' <summary>Settings of a button shown inside a text box (ButtonCustom, ButtonCustom2, ButtonClear).</summary>
    Public Class InputButtonSettings
        Private _text As String = ""
        Private _tooltip As String = ""
        Private _visible As Boolean
        Private _image As Image
        Private _displayPosition As Integer

        Friend Event Changed As EventHandler

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Tooltip As String
            Get
                Return _tooltip
            End Get
            Set(value As String)
                _tooltip = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Order of the buttons from left to right.</summary>
        Public Property DisplayPosition As Integer
            Get
                Return _displayPosition
            End Get
            Set(value As Integer)
                _displayPosition = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    ''' <summary>Puts the visible input buttons at the right edge inside a text box and lays them out again when settings or size change.
    ''' They are bordered labels: under Mono a Button this small draws no text.</summary>
    Friend Class InputButtonHost
        Private ReadOnly _box As TextBoxBase
        Private ReadOnly _settings As New List(Of InputButtonSettings)
        Private ReadOnly _buttons As New List(Of Label)
        Private _tips As ToolTip

        Sub New(box As TextBoxBase)
            _box = box
            AddHandler box.Resize, Sub() Arrange()
        End Sub

        ''' <summary>fallbackText shows when the settings give neither text nor image.</summary>
        Sub Add(settings As InputButtonSettings, onClick As Action, fallbackText As String)
            Dim b As New Label With {.Visible = False, .Cursor = Cursors.Default, .BorderStyle = BorderStyle.FixedSingle, .BackColor = SystemColors.Control,
                .ForeColor = SystemColors.ControlText, .TextAlign = ContentAlignment.MiddleCenter, .ImageAlign = ContentAlignment.MiddleCenter, .UseMnemonic = False, .Tag = fallbackText}
            AddHandler b.Click, Sub() If _box.Enabled Then onClick()
            _settings.Add(settings)
            _buttons.Add(b)
            _box.Controls.Add(b)
            AddHandler settings.Changed, Sub() Arrange()
        End Sub

        ''' <summary>Width the visible buttons take.</summary>
        ReadOnly Property Width As Integer

        Sub Arrange()
            Dim h As Integer = Math.Max(8, _box.ClientSize.Height)
            Dim order = Enumerable.Range(0, _settings.Count).OrderBy(Function(i) _settings(i).DisplayPosition).ThenBy(Function(i) i).ToList()
            Dim x As Integer = _box.ClientSize.Width
            For k As Integer = order.Count - 1 To 0 Step -1
                Dim s = _settings(order(k)), b = _buttons(order(k))
                b.Visible = s.Visible
                If Not s.Visible Then Continue For
                b.Image = s.Image
                b.Text = If(s.Text <> "" OrElse s.Image IsNot Nothing, s.Text, CStr(b.Tag))
                Dim w As Integer = Math.Max(h, TextRenderer.MeasureText(b.Text, b.Font).Width + 6)
                If s.Image IsNot Nothing Then w = Math.Max(h, s.Image.Width + 4)
                x -= w
                b.Bounds = New Rectangle(x, 0, w, h)
                If s.Tooltip <> "" OrElse _tips IsNot Nothing Then
                    If _tips Is Nothing Then _tips = New ToolTip
                    _tips.SetToolTip(b, s.Tooltip)
                End If
            Next
            _Width = _box.ClientSize.Width - x
        End Sub
    End Class

    ''' <summary>Settings of the tool tip a SuperTooltip shows for one control.</summary>
    Public Class SuperTooltipInfo
        Public Sub New()
        End Sub

        Public Sub New(headerText As String, footerText As String, bodyText As String, bodyImage As Image, footerImage As Image, color As eTooltipColor)
            Me.HeaderText = headerText
            Me.FooterText = footerText
            Me.BodyText = bodyText
            Me.BodyImage = bodyImage
            Me.FooterImage = footerImage
            Me.Color = color
        End Sub

        Public Sub New(headerText As String, footerText As String, bodyText As String, bodyImage As Image, footerImage As Image, color As eTooltipColor,
                       headerVisible As Boolean, footerVisible As Boolean, customSize As Size)
            Me.New(headerText, footerText, bodyText, bodyImage, footerImage, color)
            Me.HeaderVisible = headerVisible
            Me.FooterVisible = footerVisible
            Me.CustomSize = customSize
        End Sub

        Public Property HeaderText As String = ""
        Public Property BodyText As String = ""
        Public Property FooterText As String = ""
        Public Property BodyImage As Image
        Public Property FooterImage As Image
        Public Property Color As eTooltipColor
        Public Property HeaderVisible As Boolean = True
        Public Property FooterVisible As Boolean = True
        Public Property CustomSize As Size
    End Class

    ''' <summary>Shows each control's SuperTooltipInfo (header, body, footer as lines) as a tool tip.</summary>
    Public Class SuperTooltip
        Inherits Component

        ''' <summary>
        ''' The tip is a standard ToolTip, so only text appears: the images, Color and CustomSize of
        ''' a SuperTooltipInfo are ignored, where DotNetBar shows a formatted tool tip with them.
        ''' </summary>
        Private ReadOnly _tip As New ToolTip

        ''' <summary>
        ''' DefaultTooltipSettings and LicenseKey are stored but never read here.
        ''' </summary>
        Public Property DefaultTooltipSettings As SuperTooltipInfo
        Public Property LicenseKey As String = ""

        Public Sub SetSuperTooltip(control As Control, info As SuperTooltipInfo)
            Dim lines As New List(Of String)
            If info IsNot Nothing Then
                If info.HeaderVisible AndAlso info.HeaderText <> "" Then lines.Add(Markup.ToPlainText(info.HeaderText))
                If info.BodyText <> "" Then lines.Add(Markup.ToPlainText(info.BodyText))
                If info.FooterVisible AndAlso info.FooterText <> "" Then lines.Add(Markup.ToPlainText(info.FooterText))
            End If
            If lines.Count = 0 Then
                _tip.SetToolTip(control, Nothing)
            Else
                _tip.SetToolTip(control, String.Join(vbCrLf, lines))
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    Public Class TextBoxX
        Inherits TextBox

        Public Event ButtonCustomClick As EventHandler
        Public Event ButtonCustom2Click As EventHandler

        Private ReadOnly _host As InputButtonHost
        Private ReadOnly _watermark As New Label With {.Visible = False, .AutoSize = True, .UseMnemonic = False, .ForeColor = SystemColors.GrayText, .Cursor = Cursors.IBeam}
        Private _watermarkText As String = ""
        Private _watermarkBehavior As eWatermarkBehavior = eWatermarkBehavior.HideOnFocus

        Public Sub New()
            _host = New InputButtonHost(Me)
            _host.Add(ButtonCustom, Sub() RaiseEvent ButtonCustomClick(Me, EventArgs.Empty), "...")
            _host.Add(ButtonCustom2, Sub() RaiseEvent ButtonCustom2Click(Me, EventArgs.Empty), "X")
            AddHandler _watermark.Click, Sub() Focus()
            Controls.Add(_watermark)
            AddHandler TextChanged, AddressOf UpdateWatermark
            AddHandler GotFocus, AddressOf UpdateWatermark
            AddHandler LostFocus, AddressOf UpdateWatermark
            AddHandler Resize, AddressOf UpdateWatermark
            AddHandler BackColorChanged, AddressOf UpdateWatermark
            AddHandler ReadOnlyChanged, AddressOf UpdateWatermark
        End Sub

        Public ReadOnly Property Border As New ElementStyle
        Public ReadOnly Property ButtonCustom As New InputButtonSettings
        Public ReadOnly Property ButtonCustom2 As New InputButtonSettings
        ''' <summary>
        ''' PreventEnterBeep, DisabledBackColor and Border are only stored, and nothing here acts on
        ''' them as DotNetBar does.
        ''' </summary>
        Public Property PreventEnterBeep As Boolean
        Public Property DisabledBackColor As Color

        Public Property WatermarkText As String
            Get
                Return _watermarkText
            End Get
            Set(value As String)
                _watermarkText = If(value, "")
                UpdateWatermark()
            End Set
        End Property

        Public Property WatermarkBehavior As eWatermarkBehavior
            Get
                Return _watermarkBehavior
            End Get
            Set(value As eWatermarkBehavior)
                _watermarkBehavior = value
                UpdateWatermark()
            End Set
        End Property

        ' The watermark is a grey label over the empty box, left of the buttons.
        Private Sub UpdateWatermark()
            If _watermark Is Nothing OrElse _host Is Nothing Then Return ' called from the base constructor
            Dim empty As Boolean = If(_watermarkBehavior = eWatermarkBehavior.HideNonWhiteSpace, Text.Trim() = "", Text = "")
            Dim show As Boolean = _watermarkText <> "" AndAlso empty AndAlso Not (_watermarkBehavior = eWatermarkBehavior.HideOnFocus AndAlso Focused)
            _watermark.Text = _watermarkText
            _watermark.Font = Font
            _watermark.BackColor = BackColor
            _watermark.Location = New Point(3, Math.Max(0, (ClientSize.Height - _watermark.PreferredHeight) \ 2))
            _watermark.MaximumSize = New Size(Math.Max(1, ClientSize.Width - _host.Width - 3), 0)
            _watermark.Visible = show
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            _host.Arrange()
            UpdateWatermark()
        End Sub
    End Class

    Public Class MaskedTextBoxAdv
        Inherits MaskedTextBox

        Private ReadOnly _host As InputButtonHost

        Public Sub New()
            _host = New InputButtonHost(Me)
            _host.Add(ButtonClear, Sub() Clear(), "X")
        End Sub

        ''' <summary>
        ''' AntiAlias, Style and BackgroundStyle are only stored and change nothing in the drawing.
        ''' </summary>
        Public Property AntiAlias As Boolean
        Public Property Style As eDotNetBarStyle
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        ''' <summary>When Visible, a button in the box that clears it.</summary>
        Public ReadOnly Property ButtonClear As New InputButtonSettings

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            _host.Arrange()
        End Sub
    End Class

    ''' <summary>A ComboBox that draws its own items, so it shows them under the designers' DrawMode.OwnerDrawFixed.</summary>
    Public Class ComboBoxEx
        Inherits ComboBox

        ''' <summary>
        ''' Style is only stored and changes nothing in the drawing.
        ''' </summary>
        Public Property Style As eDotNetBarStyle

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                Dim text As String = GetItemText(Items(e.Index))
                TextRenderer.DrawText(e.Graphics, text, e.Font, e.Bounds, e.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.NoPrefix)
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    Public Class CheckBoxX
        Inherits CheckBox

        ''' <summary>
        ''' Style and BackgroundStyle are only stored, so the box draws as a plain CheckBox.
        ''' </summary>
        Public Property Style As eDotNetBarStyle
        Public ReadOnly Property BackgroundStyle As New ElementStyle
    End Class

    Public Class ListViewEx
        Inherits ListView

        ''' <summary>
        ''' Border and DisabledBackColor are only stored, so the list draws as a plain ListView.
        ''' </summary>
        Public ReadOnly Property Border As New ElementStyle
        Public Property DisabledBackColor As Color
    End Class

    Public Class RichTextBoxEx
        Inherits RichTextBox

        ''' <summary>
        ''' BackgroundStyle is only stored, so the box draws as a plain RichTextBox.
        ''' </summary>
        Public ReadOnly Property BackgroundStyle As New ElementStyle
    End Class

    ''' <summary>A panel with a caption band showing Text; child controls go into the area below it.</summary>
    Public Class GroupPanel
        Inherits Panel

        Private ReadOnly _body As Panel

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
            _body = New Panel With {.Dock = DockStyle.Fill}
            Controls.Add(_body)
            UpdateCaption()
        End Sub

        ''' <summary>
        ''' Of these only Style.TextAlignment reaches the painting: the colours and the mouse-down
        ''' and mouse-over styles are stored but ignored, and the caption band is always the system
        ''' ControlLight colour, where DotNetBar paints the panel from them.
        ''' </summary>
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color
        Public ReadOnly Property Style As New ElementStyle
        Public ReadOnly Property StyleMouseDown As New ElementStyle
        Public ReadOnly Property StyleMouseOver As New ElementStyle

        <Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Invalidate()
            End Set
        End Property

        Private ReadOnly Property CaptionHeight As Integer
            Get
                Return Font.Height + 6
            End Get
        End Property

        Private Sub UpdateCaption()
            Padding = New Padding(1, CaptionHeight, 1, 1)
            Invalidate()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            UpdateCaption()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim caption As New Rectangle(0, 0, Width - 1, CaptionHeight)
            Using b As New SolidBrush(SystemColors.ControlLight)
                e.Graphics.FillRectangle(b, caption)
            End Using
            e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, CaptionHeight - 1, Width - 1, CaptionHeight - 1)
            Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis
            Select Case Style.TextAlignment
                Case eStyleTextAlignment.Center : flags = flags Or TextFormatFlags.HorizontalCenter
                Case eStyleTextAlignment.Far : flags = flags Or TextFormatFlags.Right
            End Select
            TextRenderer.DrawText(e.Graphics, Text, Font, Rectangle.Inflate(caption, -4, 0), ForeColor, flags)
        End Sub

        Protected Overrides Function CreateControlsInstance() As Control.ControlCollection
            Return New BodyControls(Me)
        End Function

        ' Controls added to the panel go into the body below the caption.
        Private Class BodyControls
            Inherits Control.ControlCollection

            Private ReadOnly _panel As GroupPanel

            Public Sub New(owner As GroupPanel)
                MyBase.New(owner)
                _panel = owner
            End Sub

            Public Overrides Sub Add(value As Control)
                If _panel._body Is Nothing OrElse value Is _panel._body Then
                    MyBase.Add(value)
                Else
                    _panel._body.Controls.Add(value)
                End If
            End Sub
        End Class
    End Class

End Namespace
