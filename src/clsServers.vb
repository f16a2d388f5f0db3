' Holds the program's account, SCCM, MDT, branding and location settings as properties, each
' tagged with DisplayName, Description and Category attributes so a property grid can show them
' labelled and grouped. Every property is a plain wrapper over a private backing field. Each
' string field starts empty, the ping interval starts at 10 and the MDT flag starts at True. Only
' the PingInterval setter raises PropertyChanged, so a listener bound to this object hears about
' changes to that property alone, while every other setter updates its field silently.
Imports System.ComponentModel
Imports DevComponents.DotNetBar

Public Class clsServers : Implements INotifyPropertyChanged
    'declare variables
    Private _ADUser As String = ""
    Private _ADPassword As String = ""

    Private _SCCMUser As String = ""
    Private _SCCMPassword As String = ""

    Private _Site As String = ""
    Private _SiteServer As String = ""

    Private _Domains As String = ""

    ''' <summary>
    ''' Starts at 10, the lower bound given to the ping interval's integer editor further down.
    ''' </summary>
    Private _PingInterval As Integer = 10

    Private _SQLUser As String = ""
    Private _SQLPassword As String = ""
    Private _MDTConString As String = ""
    ''' <summary>
    ''' Defaults to True, so MDT integration counts as switched on until the setting is changed.
    ''' </summary>
    Private _MDT As Boolean = True

    Private _Style As String = ""

    Private _Logo As String = ""

    Private _TitleText As String = ""

    Private _LDAPPath As String = ""
    Private _ADAttribute As String = ""
    Private _Location As String = ""

    <DisplayName("Active Directory Account"),
            Description("User Account to make changes in Active Directory"),
            Category("User Accounts")>
    Public Property ADUSer() As String
        Get
            Return _ADUser
        End Get
        Set(ByVal value As String)
            _ADUser = value
        End Set
    End Property
    ''' <summary>
    ''' PasswordPropertyText(True) makes a property grid mask this value with password characters,
    ''' but the getter still returns the plain text.
    ''' </summary>
    <DisplayName("Password"),
        Description("Password for AD user"),
         PasswordPropertyText(True),
         Category("User Accounts")>
    Public Property ADPassword() As String
        Get
            Return _ADPassword
        End Get
        Set(ByVal value As String)
            _ADPassword = value
        End Set
    End Property
    <DisplayName("SCCM User"),
    Description("SCCM User Account used to make changes in SCCM"),
     Category("User Accounts")>
    Public Property SCCMUser() As String
        Get
            Return _SCCMUser
        End Get
        Set(ByVal value As String)
            _SCCMUser = value
        End Set
    End Property
    <DisplayName("SCCM Password"),
    Description("SCCM Password"),
     PasswordPropertyText(True),
     Category("User Accounts")>
    Public Property SCCMPassword() As String
        Get
            Return _SCCMPassword
        End Get
        Set(ByVal value As String)
            _SCCMPassword = value
        End Set
    End Property
    <DisplayName("SQL User"),
Description("SQL User to make changes in MDT"),
 Category("User Accounts")>
    Public Property SQLUser() As String
        Get
            Return _SQLUser
        End Get
        Set(ByVal value As String)
            _SQLUser = value
        End Set
    End Property
    <DisplayName("SQL Password"),
    Description("SQL Password"),
     PasswordPropertyText(True),
     Category("User Accounts")>
    Public Property SQLPassword() As String
        Get
            Return _SQLPassword
        End Get
        Set(ByVal value As String)
            _SQLPassword = value
        End Set
    End Property
    <DisplayName("SCCM Site Server"),
    Description("SCCM Site Server name"),
     Category("SCCM")>
    Public Property SiteServer() As String
        Get
            Return _SiteServer
        End Get
        Set(ByVal value As String)
            _SiteServer = value
        End Set
    End Property
    <DisplayName("Site Code"),
    Description("SCCM Site code (3 letter code)"),
     Category("SCCM")>
    Public Property Site() As String
        Get
            Return _Site
        End Get
        Set(ByVal value As String)
            _Site = value
        End Set
    End Property
    ''' <summary>
    ''' Boolean, so the grid offers only True and False for this setting.
    ''' </summary>
    <DisplayName("MDT Intergrated"),
    Description("MDT Intergrated in SCCM True/False"),
     Category("MDT")>
    Public Property MDT() As Boolean
        Get
            Return _MDT
        End Get
        Set(ByVal value As Boolean)
            _MDT = value
        End Set
    End Property
    <DisplayName("MDT Connection String"),
    Description("MDT Connection String"),
     Category("MDT")>
    Public Property MDTConString() As String
        Get
            Return _MDTConString
        End Get
        Set(ByVal value As String)
            _MDTConString = value
        End Set
    End Property

    <DisplayName("Domain"),
        Description("Domain computers are in"),
        Category("")>
    Public Property Domains() As String
        Get
            Return _Domains
        End Get
        Set(ByVal value As String)
            _Domains = value
        End Set
    End Property
    ''' <summary>
    ''' Raised only through OnPropertyChanged, which in this class is called from the PingInterval
    ''' setter alone.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' PropertyIntegerEditor(10, 300) comes from DevComponents.DotNetBar and gives the grid's
    ''' integer editor the range 10 to 300, matching the "Min 10Sec" in the description.
    ''' </summary>
    <DisplayName("Ping Interval"),
     Description("Time between Pinging remote Computer - Min 10Sec"),
     Category(""),
     PropertyIntegerEditor(10, 300)>
    Public Property PingInterval() As Integer
        Get
            Return _PingInterval
        End Get
        Set(ByVal value As Integer)
            ' The field is updated before the event is raised, so a handler that reads
            ' PingInterval sees the new number. The event fires on every assignment, including one
            ' that repeats the current value, for example setting 10 when it is already 10.
            _PingInterval = value
            OnPropertyChanged(New PropertyChangedEventArgs("PingInterval"))
        End Set
    End Property
    ''' <summary>
    ''' The clsStyle type converter decides how the grid converts and offers values for this string,
    ''' while the property itself just stores whatever string it receives.
    ''' </summary>
    <DisplayName("Select Style"),
     Description("Changes application style"),
     Category("Branding"),
     TypeConverter(GetType(clsStyle))>
    Public Property Style() As String
        Get
            Return _Style
        End Get
        Set(ByVal value As String)
            _Style = value
        End Set
    End Property
    ''' <summary>
    ''' The grid opens the clsGetImage editor to choose the value, and the property stores the
    ''' string that editor hands back.
    ''' </summary>
    <DisplayName("Logo image"),
     Description("Select logo file to display on computer form"),
     Category("Branding"),
    Editor(GetType(clsGetImage), GetType(Drawing.Design.UITypeEditor))>
    Public Property Logo() As String
        Get
            Return _Logo
        End Get
        Set(ByVal value As String)
            _Logo = value
        End Set
    End Property
    <DisplayName("Title Text"),
     Description("Text to display on main form title bar"),
     Category("Branding")>
    Public Property TitleText() As String
        Get
            Return _TitleText
        End Get
        Set(ByVal value As String)
            _TitleText = value
        End Set
    End Property
    ''' <summary>
    ''' Kept as free text: nothing here checks that the value follows the LDAP form shown in the
    ''' description.
    ''' </summary>
    <DisplayName("LDAP Path"),
     Description("LDAP Path for PCM software eg: LDAP://OU=Printers,DC=example,DC=local"),
     Category("PCM")>
    Public Property LDAPPath() As String
        Get
            Return _LDAPPath
        End Get
        Set(ByVal value As String)
            _LDAPPath = value
        End Set
    End Property
    <DisplayName("AD Attribute"),
     Description("AD Attribute holds computer location data"),
     Category("PCM")>
    Public Property ADAttribute() As String
        Get
            Return _ADAttribute
        End Get
        Set(ByVal value As String)
            _ADAttribute = value
        End Set
    End Property
    ''' <summary>
    ''' The LocationType converter governs which values the grid offers for where location data is
    ''' read from, as it does for Style above.
    ''' </summary>
    <DisplayName("Select Location"),
     Description("Where location is read from"),
     Category("Location"),
     TypeConverter(GetType(LocationType))>
    Public Property Location() As String
        Get
            Return _Location
        End Get
        Set(ByVal value As String)
            _Location = value
        End Set
    End Property
    ''' <summary>
    ''' Overridable so a derived class can add its own handling around the event. It passes Me as
    ''' the sender so a handler can tell which settings object changed. With no subscribers
    ''' attached, RaiseEvent does nothing.
    ''' </summary>
    Protected Overridable Sub OnPropertyChanged(ByVal e As PropertyChangedEventArgs)
        RaiseEvent PropertyChanged(Me, e)
    End Sub
End Class
