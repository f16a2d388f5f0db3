' Stands in for the DevComponents DotNetBar library (a commercial UI library no registry serves):
' validation - SuperValidator running each control's validator (required text, regular expression),
' listing the failures and showing their messages through an ErrorProvider.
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

    ''' <summary>Marks failed controls on a form; here it only holds its settings.</summary>
    Public Class Highlighter
        Inherits Component

        Public Property ContainerControl As Control
        Public Property LicenseKey As String = ""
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
            Next
            Return _failed.Count = 0
        End Function
    End Class

End Namespace
