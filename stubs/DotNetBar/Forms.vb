' Stands in for the DevComponents DotNetBar library (a commercial UI library no registry serves):
' the form base classes, MessageBoxEx, TaskDialog with its check box Command, and the style manager.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    ''' <summary>
    ''' A plain Form: none of the Office window frame or styling of DotNetBar's Office2007Form is
    ''' drawn.
    ''' </summary>
    Public Class Office2007Form
        Inherits Form
    End Class

    ''' <summary>
    ''' A plain Form, with no DotNetBar styling.
    ''' </summary>
    Public Class OfficeForm
        Inherits Form
    End Class

    Public NotInheritable Class MessageBoxEx
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Passes straight to the standard MessageBox, so the message shows without DotNetBar's
        ''' styling.
        ''' </summary>
        Public Shared Function Show(text As String) As DialogResult
            Return MessageBox.Show(text)
        End Function

        Public Shared Function Show(text As String, caption As String) As DialogResult
            Return MessageBox.Show(text, caption)
        End Function
    End Class

    ''' <summary>A command a control can be bound to; the task dialog's check box sets Checked and raises Executed.</summary>
    Public Class Command
        Inherits Component

        Public Event Executed As EventHandler

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public Property Checked As Boolean

        Friend Sub RaiseExecuted(sender As Object)
            RaiseEvent Executed(sender, EventArgs.Empty)
        End Sub
    End Class

    Public Class TaskDialogInfo
        Public Sub New(title As String, taskDialogIcon As eTaskDialogIcon, header As String, text As String, dialogButtons As eTaskDialogButton)
            Me.Title = title
            Me.TaskDialogIcon = taskDialogIcon
            Me.Header = header
            Me.Text = text
            Me.DialogButtons = dialogButtons
        End Sub

        Public Property Title As String = ""
        Public Property TaskDialogIcon As eTaskDialogIcon
        Public Property Header As String = ""
        Public Property Text As String = ""
        Public Property DialogButtons As eTaskDialogButton = eTaskDialogButton.OK
        Public Property CheckBoxCommand As Command
        Public Property FooterText As String = ""
        Public Property FooterImage As Image
    End Class

    ''' <summary>Shows a TaskDialogInfo as a modal form: header, text, optional check box, footer and buttons.</summary>
    Public NotInheritable Class TaskDialog
        Private Sub New()
        End Sub

        Public Shared Function Show(info As TaskDialogInfo) As eTaskDialogResult
            Using frm As Form = Build(info)
                Select Case frm.ShowDialog()
                    Case DialogResult.OK : Return eTaskDialogResult.OK
                    Case DialogResult.Yes : Return eTaskDialogResult.Yes
                    Case DialogResult.No : Return eTaskDialogResult.No
                    Case DialogResult.Cancel : Return eTaskDialogResult.Cancel
                    Case Else : Return eTaskDialogResult.None
                End Select
            End Using
        End Function

        Private Shared Function Build(info As TaskDialogInfo) As Form
            Const W As Integer = 440
            Dim frm As New Form With {.Name = "TaskDialog", .Text = info.Title, .FormBorderStyle = FormBorderStyle.FixedDialog,
                .MaximizeBox = False, .MinimizeBox = False, .ShowInTaskbar = False, .StartPosition = FormStartPosition.CenterScreen}
            Dim y As Integer = 12, x As Integer = 12
            Dim icon As Icon = Nothing
            Select Case info.TaskDialogIcon
                Case eTaskDialogIcon.Information : icon = SystemIcons.Information
                Case eTaskDialogIcon.Warning : icon = SystemIcons.Warning
                Case eTaskDialogIcon.[Stop] : icon = SystemIcons.Error
                Case eTaskDialogIcon.Help : icon = SystemIcons.Question
            End Select
            If icon IsNot Nothing Then
                frm.Controls.Add(New PictureBox With {.Image = icon.ToBitmap(), .Bounds = New Rectangle(12, 12, 32, 32), .SizeMode = PictureBoxSizeMode.Zoom})
                x = 56
            End If
            Dim headerFont As New Font(frm.Font.FontFamily, frm.Font.Size + 3, FontStyle.Bold)
            y = AddText(frm, Markup.ToPlainText(info.Header), headerFont, x, y, W - x - 12, "lblHeader")
            y = AddText(frm, Markup.ToPlainText(info.Text), frm.Font, x, y, W - x - 12, "lblText")
            If info.CheckBoxCommand IsNot Nothing Then
                Dim cmd As Command = info.CheckBoxCommand
                Dim cb As New CheckBox With {.Name = "chkCommand", .Text = cmd.Text, .Checked = cmd.Checked, .AutoSize = True, .Location = New Point(x, y)}
                AddHandler cb.CheckedChanged, Sub()
                                                  cmd.Checked = cb.Checked
                                                  cmd.RaiseExecuted(cb)
                                              End Sub
                frm.Controls.Add(cb)
                y += 28
            End If
            Dim buttons As New List(Of Button)
            For Each pair In {Tuple.Create(eTaskDialogButton.Yes, DialogResult.Yes, "&Yes"), Tuple.Create(eTaskDialogButton.No, DialogResult.No, "&No"),
                              Tuple.Create(eTaskDialogButton.OK, DialogResult.OK, "OK"), Tuple.Create(eTaskDialogButton.Cancel, DialogResult.Cancel, "Cancel")}
                If (info.DialogButtons And pair.Item1) <> 0 Then buttons.Add(New Button With {.Text = pair.Item3, .DialogResult = pair.Item2, .Size = New Size(75, 25)})
            Next
            If buttons.Count = 0 Then buttons.Add(New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Size = New Size(75, 25)})
            Dim bx As Integer = W - 12 - buttons.Count * 81 + 6
            For Each b In buttons
                b.Location = New Point(bx, y)
                frm.Controls.Add(b)
                bx += 81
            Next
            frm.AcceptButton = buttons(0)
            y += 37
            If info.FooterText <> "" OrElse info.FooterImage IsNot Nothing Then
                Dim footer As New Panel With {.Name = "pnlFooter", .BackColor = SystemColors.ControlLight, .Location = New Point(0, y), .Width = W}
                Dim fx As Integer = 12
                If info.FooterImage IsNot Nothing Then
                    footer.Controls.Add(New PictureBox With {.Image = info.FooterImage, .Bounds = New Rectangle(12, 8, 16, 16), .SizeMode = PictureBoxSizeMode.Zoom})
                    fx = 34
                End If
                footer.Height = AddText(footer, Markup.ToPlainText(info.FooterText), frm.Font, fx, 8, W - fx - 12, "lblFooter") - 4
                footer.Height = Math.Max(footer.Height, 32)
                frm.Controls.Add(footer)
                y += footer.Height
            End If
            frm.ClientSize = New Size(W, y)
            Return frm
        End Function

        ' Adds a word-wrapped label and returns the y below it.
        Private Shared Function AddText(parent As Control, text As String, font As Font, x As Integer, y As Integer, width As Integer, name As String) As Integer
            If text = "" Then Return y
            Dim h As Integer = TextRenderer.MeasureText(text, font, New Size(width, Integer.MaxValue), TextFormatFlags.WordBreak).Height
            parent.Controls.Add(New Label With {.Name = name, .Text = text, .Font = font, .UseMnemonic = False, .Bounds = New Rectangle(x, y, width, h + 4)})
            Return y + h + 12
        End Function
    End Class

    Public Class StyleManager
        Inherits Component

        ''' <summary>The style chosen for the whole application.</summary>
        Public Shared Property Style As eStyle = eStyle.Office2007Blue

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ManagerStyle As eStyle
            Get
                Return Style
            End Get
            Set(value As eStyle)
                Style = value
            End Set
        End Property

        ''' <summary>
        ''' Only stored and changes no colours.
        ''' </summary>
        Public Property MetroColorParameters As Metro.ColorTables.MetroColorGeneratorParameters
    End Class

    ''' <summary>
    ''' Does nothing beyond joining its container.
    ''' </summary>
    Public Class StyleManagerAmbient
        Inherits Component

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Metro.ColorTables
    Public Structure MetroColorGeneratorParameters
        Public Sub New(canvasColor As Color, baseColor As Color)
            Me.CanvasColor = canvasColor
            Me.BaseColor = baseColor
        End Sub

        Public Property CanvasColor As Color
        Public Property BaseColor As Color
    End Structure
End Namespace
