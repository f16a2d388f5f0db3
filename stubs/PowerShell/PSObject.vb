' Stands in for System.Management.Automation.PSObject (Windows PowerShell's in-process host):
' one output object of a pipeline, kept here by its string form.
Namespace System.Management.Automation

    Public Class PSObject
        Private ReadOnly _text As String

        Public Sub New(text As String)
            _text = text
        End Sub

        Public Overrides Function ToString() As String
            Return _text
        End Function
    End Class

End Namespace
