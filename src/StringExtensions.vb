''' <summary>
''' Extension letting a List(Of String) append several strings in one Add call, in argument order.
''' </summary>
Module StringExtensions

    <System.Runtime.CompilerServices.Extension()>
    Public Sub Add(ByVal list As List(Of String), ByVal ParamArray values() As String)
        For Each value As String In values
            list.Add(value)
        Next
    End Sub

End Module
