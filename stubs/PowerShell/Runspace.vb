' Stands in for System.Management.Automation.Runspaces.RunspaceFactory and Runspace (Windows
' PowerShell's in-process host): a runspace here only hands out pipelines, each run by pwsh.
Namespace System.Management.Automation.Runspaces

    Public NotInheritable Class RunspaceFactory
        Private Sub New()
        End Sub

        Public Shared Function CreateRunspace() As Runspace
            Return New Runspace()
        End Function
    End Class

    Public Class Runspace
        Implements IDisposable

        Private _state As String = "BeforeOpen"

        Friend Sub New()
        End Sub

        ''' <summary>
        ''' This Open even reopens a closed runspace; the real Open throws unless the state is
        ''' BeforeOpen.
        ''' </summary>
        Public Sub Open()
            _state = "Opened"
        End Sub

        Public Sub Close()
            _state = "Closed"
        End Sub

        Public Function CreatePipeline() As Pipeline
            If _state <> "Opened" Then
                Throw New InvalidOperationException("Cannot perform operation because the runspace is not in the 'Opened' state. Current state of runspace is '" & _state & "'.")
            End If
            Return New Pipeline()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            _state = "Closed"
        End Sub
    End Class

End Namespace
