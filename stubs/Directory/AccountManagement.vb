' Stands in for System.DirectoryServices.AccountManagement (PrincipalContext, Principal.FindByIdentity,
' Principal.Name): the domain is the plain directory file of ComputerDirectory.
Namespace System.DirectoryServices.AccountManagement

    Public Enum ContextType
        Machine = 0
        Domain = 1
    End Enum

    Public Class PrincipalContext
        Implements IDisposable

        Friend ReadOnly Names As List(Of String)

        ' As the real one where no domain can be reached, this throws when there is no directory file.
        Public Sub New(contextType As ContextType)
            Names = ComputerDirectory.Computers()
            If Names Is Nothing Then Throw New Exception("The server could not be contacted.")
        End Sub

        ' The domain chosen by name: the one directory file answers for any name.
        Public Sub New(contextType As ContextType, name As String)
            Me.New(contextType)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class Principal
        Implements IDisposable

        Public ReadOnly Property Name As String

        Friend Sub New(name As String)
            Me.Name = name
        End Sub

        ' A computer account name ends in "$", which the listed name leaves out; the match ignores case
        ' and the directory's own spelling comes back. An unknown name gives Nothing.
        Public Shared Function FindByIdentity(context As PrincipalContext, identityValue As String) As Principal
            Dim wanted As String = If(identityValue, "")
            If wanted.EndsWith("$") Then wanted = wanted.Substring(0, wanted.Length - 1)
            Dim found As String = context.Names.FirstOrDefault(Function(n) String.Equals(n, wanted, StringComparison.OrdinalIgnoreCase))
            Return If(found Is Nothing, Nothing, New Principal(found))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
