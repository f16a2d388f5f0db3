' Stands in for the DevComponents DotNetBar library (a commercial UI library no registry serves):
' validation - SuperValidator running each control's validator (required text, regular expression),
' listing the failures, showing their messages through an ErrorProvider and framing each failed
' control in its validator's HighlightColor (Highlighter).
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace DevComponents.DotNetBar.Validator

    Public Enum eHighlightColor
        None
        Red
        Orange
        Green
        Blue
    End Enum

    Public MustInherit Class ValidatorBase
        Public Property ErrorMessage As String = ""
        Public Property HighlightColor As eHighlightColor

        ''' <summary>True when the control's value passes.</summary>
        Public MustOverride Function Validate(control As Control) As Boolean
    End Class

    ''' <summary>Passes when the control's text is not blank.</summary>
    Public Class RequiredFieldValidator
        Inherits ValidatorBase

        Public Sub New(errorMessage As String)
            Me.ErrorMessage = errorMessage
        End Sub

        Public Overrides Function Validate(control As Control) As Boolean
            Return Not String.IsNullOrWhiteSpace(control.Text)
        End Function
    End Class

    ''' <summary>Passes when the control's text matches ValidationExpression.</summary>
    Public Class RegularExpressionValidator
        Inherits ValidatorBase

        Public Property ValidationExpression As String = ""

        Public Overrides Function Validate(control As Control) As Boolean
            Return Regex.IsMatch(If(control.Text, ""), ValidationExpression)
        End Function
    End Class

    Public Class ValidationResult
        Public Sub New(control As Control, validator As ValidatorBase)
            Me.Control = control
            Me.Validator = validator
        End Sub

        Public ReadOnly Property Control As Control
        Public ReadOnly Property Validator As ValidatorBase
    End Class

    ''' <summary>Marks failed controls on a form: a border of the colour around each, drawn on its container.</summary>
    Public Class Highlighter
        Inherits Component

        Private ReadOnly _marks As New Dictionary(Of Control, eHighlightColor)

        Public Property ContainerControl As Control
        Public Property LicenseKey As String = ""

        ''' <summary>Frames the control in the colour; None takes its frame away.</summary>
        Public Sub SetHighlightColor(control As Control, color As eHighlightColor)
            Dim parent = control.Parent
            If parent Is Nothing Then Return
            RemoveHandler parent.Paint, AddressOf PaintMarks
            AddHandler parent.Paint, AddressOf PaintMarks
            If color = eHighlightColor.None Then _marks.Remove(control) Else _marks(control) = color
            parent.Invalidate()
        End Sub

        Private Sub PaintMarks(sender As Object, e As PaintEventArgs)
            For Each mark In _marks.Where(Function(m) m.Key.Parent Is sender AndAlso m.Key.Visible)
                Using pen As New Pen(Color.FromName(mark.Value.ToString()), 2)
                    Dim r = mark.Key.Bounds
                    r.Inflate(1, 1)
                    e.Graphics.DrawRectangle(pen, r)
                End Using
            Next
        End Sub
    End Class

    Public Class SuperValidator
        Inherits Component

        Private ReadOnly _validators As New Dictionary(Of Control, ValidatorBase)
        Private ReadOnly _failed As New List(Of ValidationResult)

        Public Property ContainerControl As Control
        Public Property ErrorProvider As ErrorProvider
        Public Property Highlighter As Highlighter
        Public Property LicenseKey As String = ""
        Public Property Enabled As Boolean = True

        ''' <summary>The failures of the last Validate call.</summary>
        Public ReadOnly Property LastFailedValidationResults As List(Of ValidationResult)
            Get
                Return _failed
            End Get
        End Property

        ''' <summary>Sets the control's validator; Nothing removes it.</summary>
        Public Sub SetValidator1(control As Control, validator As ValidatorBase)
            If validator Is Nothing Then
                _validators.Remove(control)
                ErrorProvider?.SetError(control, "")
                Highlighter?.SetHighlightColor(control, eHighlightColor.None)
            Else
                _validators(control) = validator
            End If
        End Sub

        ''' <summary>Checks every control that has a validator; True when all pass (or validation is off).</summary>
        Public Function Validate() As Boolean
            _failed.Clear()
            For Each pair In _validators
                Dim ok As Boolean = Not Enabled OrElse pair.Value.Validate(pair.Key)
                If Not ok Then _failed.Add(New ValidationResult(pair.Key, pair.Value))
                ErrorProvider?.SetError(pair.Key, If(ok, "", pair.Value.ErrorMessage))
                Highlighter?.SetHighlightColor(pair.Key, If(ok, eHighlightColor.None, pair.Value.HighlightColor))
            Next
            Return _failed.Count = 0
        End Function
    End Class

End Namespace
