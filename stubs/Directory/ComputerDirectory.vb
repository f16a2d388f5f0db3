' Stands in for the Active Directory domain that the account lookup and the object picker read:
' one plain text file of computer names, one per line, whose path the DST_DIRECTORY variable names.
Friend Module ComputerDirectory

    ' The listed computer names, or Nothing where no directory file is named or found.
    Friend Function Computers() As List(Of String)
        Dim file As String = Environment.GetEnvironmentVariable("DST_DIRECTORY")
        If String.IsNullOrEmpty(file) OrElse Not IO.File.Exists(file) Then Return Nothing
        Return IO.File.ReadAllLines(file).Select(Function(l) l.Trim()).Where(Function(l) l <> "").ToList()
    End Function

End Module
