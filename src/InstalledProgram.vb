Namespace Global.EnumInstalledPrograms

    ''' <summary>
    ''' One program installed on a computer; ProgramsCallback (Types.vb) hands a list of them on.
    ''' </summary>
    Public Class InstalledProgram
    End Class

End Namespace
