' Holds a target computer name with an update flag, and a callback type for program lists.
Imports EnumInstalledPrograms

Public Structure Arg
    Public ComputerName As String
    Public IncludeUpdates As Boolean
End Structure
Public Delegate Sub ProgramsCallback(Results As List(Of InstalledProgram))
