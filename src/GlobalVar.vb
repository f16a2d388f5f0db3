Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Module GlobalVar
    ''' <summary>
    ''' New String(50){} gives 51 slots, indices 0 through 50, each Nothing until assigned.
    ''' </summary>
    Public NewColl() As String = New String(50){}
    Public strXMLFile As String = "RibbonButtons.xml"
    Public strXMLSettings As String = "Settings.xml"
    Public xmlString, xmlStringRibbon As String
    ''' <summary>
    ''' These paths are built from Application.StartupPath when the module initialises, so they
    ''' point into the executable's folder whatever the current working directory is.
    ''' </summary>
    Public strFileSCCM As String = Application.StartupPath & "\SCCMTriggers.xml"
    Public strFileSCCMLogs As String = Application.StartupPath & "\SCCMLogs.xml"
    Public strCompDomain As String = "Not Set"
    Public StrComputer As String = ""
    Public BuildCollections As New Specialized.NameValueCollection
    ''' <summary>
    ''' frmSettings keeps these entries current as settings change. It removes each key before
    ''' adding it again because NameValueCollection.Add on an existing key appends a second value,
    ''' and reading that key then returns both values joined by a comma.
    ''' </summary>
    Public args As New Specialized.NameValueCollection
    Public Creation_Date As Date
    Public Imagepath As String = Application.StartupPath & "\Images\"
    Public ScriptPath As String = Application.StartupPath & "\Scripts\"
    Public ScriptPathSystem As String = Application.StartupPath & "\Scripts\System\"
    Public PingTime As Integer = 15
    Public AdUser As String
    Public ADPassword As String = ""
    Public SCCMUser As String
    Public SCCMPassword As String
    Public SQLUser As String
    Public SQLPassword As String
    Public Licensed As Boolean = False
    ''' <summary>
    ''' There is no As clause, so this module field is typed Object and holds a boxed True.
    ''' </summary>
    Public bPSScripts = True
    ''' <summary>
    ''' When True, PowerShellc.RunScript shows each script text in a message box before running it.
    ''' </summary>
    Public Debug As Boolean = False

    ' Restart Service function
    Public Enum SrvStartup
        Manual = 1
        Automatic = 2
        Disabled = 3
    End Enum

    Public Enum SrvStatus
        Running = 3
        Stoped = 2
        Stopping = 1
    End Enum

    Public Class LibWrap
        Public Enum BrowseStatus
            BrowseError = -1
            BrowseOk = 1
            BrowseCancel = 2
        End Enum

        ''' <summary>
        ''' These constants go into the Flags and ReturnFormat fields of DsBrowseInfo when calling
        ''' DsBrowseForContainerW.
        ''' </summary>
        Public Const DSBI_ENTIREDIRECTORY As Integer = &H90000
        Public Const ADS_FORMAT_WINDOWS As Integer = 1

        ''' <summary>
        ''' Declare Unicode binds to the wide-character entry point. The structure is passed ByRef
        ''' so the native call can write its results back into it, and the integer result lines up
        ''' with BrowseStatus (1 ok, 2 cancel, -1 error).
        ''' </summary>
        Declare Unicode Function DsBrowseForContainerW Lib "dsuiext.dll" _
Alias "DsBrowseForContainerW" (ByRef info As DsBrowseInfo) As Integer
    End Class

    ''' <summary>
    ''' Sequential layout keeps the fields in declared order, and CharSet.Unicode marshals each
    ''' String as a wide-character pointer. The native side reads the fields by position, so
    ''' reordering, adding or removing fields breaks the call.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
    Public Structure DsBrowseInfo
        Public Const MAX_PATH As Integer = 256

        Public Size As Integer
        Public OwnerHandle As IntPtr
        Public Caption As String
        Public Title As String
        Public Root As String
        Public Path As String
        Public PathSize As Integer
        Public Flags As Integer
        Public Callback As IntPtr
        Public Param As Integer
        Public ReturnFormat As Integer
        Public UserName As String
        Public Password As String
        Public ObjectClass As String
        Public ObjectClassSize As Integer
    End Structure

End Module
