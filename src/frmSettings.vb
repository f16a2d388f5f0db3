Imports DevComponents.DotNetBar

''' <summary>
''' PGProperties is bound to the property grid. Form_Load fills it from Settings.xml in the startup
''' folder. When the user edits one property, the change handler writes only that value back to the
''' file and, for settings that scripts consume, refreshes the matching entry in the shared args
''' collection.
''' </summary>
Public Class frmSettings

    Public PGProperties As New clsServers

    ''' <summary>
    ''' Each Read_XML_Value call passes a fallback as its last argument, for example "10" for
    ''' PingInterval and the current user's domain for Domains.
    ''' </summary>
    Public Sub Form_Load() Handles MyBase.Load

        Try

            ' The grid is bound before the values are assigned, so the RefreshPropertyValues call
            ' at the end is what makes the loaded values show.
            AdvPropertyGrid1.PropertySort = ePropertySort.Categorized
            ' Select class as object to display on the grid...
            AdvPropertyGrid1.SelectedObject = PGProperties
            ' Password entries are loaded exactly as stored, in their encrypted form; nothing here
            ' decrypts them.
            PGProperties.ADUSer = XML.Read_XML_Value(Application.StartupPath + "\" + strXMLSettings, "Settings/UserAccounts", "ADUser", "")
            PGProperties.ADPassword = XML.Read_XML_Value(Application.StartupPath + "\" + strXMLSettings, "Settings/UserAccounts", "ADPassword", "")
            PGProperties.SCCMUser = XML.Read_XML_Value(Application.StartupPath + "\" + strXMLSettings, "Settings/UserAccounts", "SCCMUser", "")
            PGProperties.SCCMPassword = XML.Read_XML_Value(Application.StartupPath + "\" + strXMLSettings, "Settings/UserAccounts", "SCCMPassword", "")
            PGProperties.SQLUser = XML.Read_XML_Value(Application.StartupPath + "\" + strXMLSettings, "Settings/UserAccounts", "SQLUser", "")
            PGProperties.SQLPassword = XML.Read_XML_Value(Application.StartupPath + "\" + strXMLSettings, "Settings/UserAccounts", "SQLPassword", "")
            PGProperties.Site = XML.Read_XML_Value(Application.StartupPath + "\" + strXMLSettings, "Settings/SCCM", "Site", "")
            PGProperties.SiteServer = XML.Read_XML_Value(Application.StartupPath + "\" + strXMLSettings, "Settings/SCCM", "SiteServer", "")
            PGProperties.Domains = XML.Read_XML_Value(Application.StartupPath + "\" + strXMLSettings, "Settings/UserAccounts", "Domains", Environment.UserDomainName)
            ' CInt throws on non-numeric text. The outer Catch then skips every remaining read and
            ' the refresh, and only an error box is shown.
            PGProperties.PingInterval = CInt(XML.Read_XML_Value(Application.StartupPath + "\" + strXMLSettings, "Settings", "PingInterval", "10"))
            PGProperties.MDTConString = XML.Read_XML_Value(Application.StartupPath + "\" + strXMLSettings, "Settings/MDT", "MDTConnectionString", "")
            ' Convert.ToBoolean accepts "True" or "False" in any letter case; any other text
            ' throws into the same Catch.
            PGProperties.MDT = Convert.ToBoolean(XML.Read_XML_Value(Application.StartupPath + "\" + strXMLSettings, "Settings/MDT", "MDTIntergrated", "True"))
            PGProperties.Style = XML.Read_XML_Value(Application.StartupPath + "\" + strXMLSettings, "Settings/Branding", "Style", "")
            PGProperties.Logo = XML.Read_XML_Value(Application.StartupPath + "\" + strXMLSettings, "Settings/Branding", "Logo", "")
            PGProperties.TitleText = XML.Read_XML_Value(Application.StartupPath + "\" + strXMLSettings, "Settings/Branding", "Title", "Desktop Support Tool - Sample Company")
            PGProperties.LDAPPath = XML.Read_XML_Value(Application.StartupPath + "\" + strXMLSettings, "Settings/PCM", "LocationRootOU", "")
            PGProperties.ADAttribute = XML.Read_XML_Value(Application.StartupPath + "\" + strXMLSettings, "Settings/PCM", "LocationAttribute", "")
            PGProperties.Location = XML.Read_XML_Value(Application.StartupPath + "\" + strXMLSettings, "Settings/Location", "LocationSource", "")


            ' Refresh values...
            AdvPropertyGrid1.RefreshPropertyValues()

        Catch ex As Exception

            MessageBoxEx.Show(ex.Message, "Error loading Settings")
        End Try
    End Sub

    ''' <summary>
    ''' The match is on the upper-cased property name, so the case of the grid's property names does
    ''' not matter. Each branch saves to its own section of Settings.xml. Where args is touched, the
    ''' key is removed before Add so it keeps a single value.
    ''' </summary>
    Private Sub AdvPropertyGrid1_PropertyValueChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles AdvPropertyGrid1.PropertyValueChanged
        Dim plainpassword As String = ""
        Dim encryptedADPassword As String = ""
        Dim encryptedSCCMPassword As String = ""
        Dim encryptedSQLPassword As String = ""
        Try
            Select Case e.PropertyName.ToUpper
                Case "ADUSER"
                    args.Remove("ADUser")
                    XML.Write_XML_Value(Application.StartupPath & "\" & strXMLSettings, "Settings/UserAccounts", "ADUser", PGProperties.ADUSer)
                    args.Add("ADUser", PGProperties.ADUSer)

                Case "ADPASSWORD"
                    Try
                        ' A blank or whitespace-only password is saved as an empty string and is
                        ' not encrypted.
                        If Trim(PGProperties.ADPassword).Length <> 0 Then
                            plainpassword = PGProperties.ADPassword
                            ' All three password branches use identical parameters, so each
                            ' password is encrypted the same way.
                            Dim passPhrase As String = "<PASSPHRASE>"        ' can be any string
                            Dim saltValue As String = "<SALT-VALUE>"        ' can be any string
                            Dim hashAlgorithm As String = "SHA1"             ' can be "MD5"
                            Dim passwordIterations As Integer = 2                  ' can be any number
                            Dim initVector As String = "<INIT-VECTOR-16>" ' must be 16 bytes
                            Dim keySize As Integer = 256                ' can be 192 or 128
                            encryptedADPassword = encyption.RijndaelSimple.Encrypt(plainpassword, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)
                        Else
                            encryptedADPassword = ""
                        End If
                    Catch ex As Exception

                        ' If Encrypt throws, encryptedADPassword stays "". The lines after the
                        ' Catch still run, so an empty string overwrites the saved password.
                        MessageBox.Show(ex.Message, "Error Encrypting Password")
                    End Try

                    'Save Password and recreate args
                    args.Remove("ADPassword")
                    XML.Write_XML_Value(Application.StartupPath & "\" & strXMLSettings, "Settings/UserAccounts", "ADPassword", encryptedADPassword)
                    ' args receives frmmain.ReadEncypt applied to the encrypted text, not the
                    ' typed text directly.
                    args.Add("ADPassword", frmmain.ReadEncypt(encryptedADPassword))

                Case "SCCMUSER"

                    args.Remove("SCCMUser")
                    XML.Write_XML_Value(Application.StartupPath & "\" & strXMLSettings, "Settings/UserAccounts", "SCCMUser", PGProperties.SCCMUser)
                    args.Add("SCCMUser", PGProperties.SCCMUser)

                Case "SCCMPASSWORD"
                    Try
                        If Trim(PGProperties.SCCMPassword).Length <> 0 Then
                            plainpassword = PGProperties.SCCMPassword
                            Dim passPhrase As String = "<PASSPHRASE>"        ' can be any string
                            Dim saltValue As String = "<SALT-VALUE>"        ' can be any string
                            Dim hashAlgorithm As String = "SHA1"             ' can be "MD5"
                            Dim passwordIterations As Integer = 2                  ' can be any number
                            Dim initVector As String = "<INIT-VECTOR-16>" ' must be 16 bytes
                            Dim keySize As Integer = 256                ' can be 192 or 128
                            encryptedSCCMPassword = encyption.RijndaelSimple.Encrypt(plainpassword, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)
                        Else
                            encryptedSCCMPassword = ""
                        End If
                    Catch ex As Exception

                        ' As in the AD branch, a failed encryption saves "" below.
                        MessageBox.Show(ex.Message, "Error Encrypting Admin Group")
                    End Try

                    'Save SCCM Admin Password and create args
                    args.Remove("SCCMPassword")
                    XML.Write_XML_Value(Application.StartupPath & "\" & strXMLSettings, "Settings/UserAccounts", "SCCMPassword", encryptedSCCMPassword)
                    args.Add("SCCMPassword", frmmain.ReadEncypt(encryptedSCCMPassword))

                Case "SQLUSER"
                    args.Remove("SQLUser")
                    XML.Write_XML_Value(Application.StartupPath & "\" & strXMLSettings, "Settings/UserAccounts", "SQLUser", PGProperties.SQLUser)
                    args.Add("SQLUser", PGProperties.SQLUser)

                Case "SQLPASSWORD"
                    Try
                        If Trim(PGProperties.SQLPassword).Length <> 0 Then
                            plainpassword = PGProperties.SQLPassword
                            Dim passPhrase As String = "<PASSPHRASE>"        ' can be any string
                            Dim saltValue As String = "<SALT-VALUE>"        ' can be any string
                            Dim hashAlgorithm As String = "SHA1"             ' can be "MD5"
                            Dim passwordIterations As Integer = 2                  ' can be any number
                            Dim initVector As String = "<INIT-VECTOR-16>" ' must be 16 bytes
                            Dim keySize As Integer = 256                ' can be 192 or 128
                            encryptedSQLPassword = encyption.RijndaelSimple.Encrypt(plainpassword, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)
                        Else
                            encryptedSQLPassword = ""
                        End If
                    Catch ex As Exception

                        MessageBox.Show(ex.Message, "Error Encrypting Password")
                    End Try

                    'Save Password and recreate args
                    args.Remove("SQLPassword")
                    XML.Write_XML_Value(Application.StartupPath & "\" & strXMLSettings, "Settings/UserAccounts", "SQLPassword", encryptedSQLPassword)
                    ' Unlike the AD and SCCM branches, args receives the typed SQL password
                    ' directly and does not go through frmmain.ReadEncypt.
                    args.Add("SQLPassword", PGProperties.SQLPassword)
                Case "SITESERVER"

                    args.Remove("SiteServer")
                    XML.Write_XML_Value(Application.StartupPath & "\" & strXMLSettings, "Settings/SCCM", "SiteServer", PGProperties.SiteServer)
                    args.Add("SiteServer", PGProperties.SiteServer)
                Case "SITE"

                    args.Remove("Site")
                    XML.Write_XML_Value(Application.StartupPath & "\" & strXMLSettings, "Settings/SCCM", "Site", PGProperties.Site)
                    args.Add("Site", PGProperties.Site)

                Case "DOMAINS"

                    args.Remove("Domains")
                    XML.Write_XML_Value(Application.StartupPath & "\" & strXMLSettings, "Settings/UserAccounts", "Domains", PGProperties.Domains)
                    args.Add("Domains", PGProperties.Domains)
                ' PingInterval is only written to the file. Neither args nor PingTime is changed
                ' here.
                Case "PINGINTERVAL"

                    XML.Write_XML_Value(Application.StartupPath & "\" & strXMLSettings, "Settings", "PingInterval", PGProperties.PingInterval.ToString)
                Case "MDTCONSTRING"
                    args.Remove("MDTConnectionString")
                    XML.Write_XML_Value(Application.StartupPath & "\" & strXMLSettings, "Settings/MDT", "MDTConnectionString", PGProperties.MDTConString)
                    args.Add("MDTConnectionString", PGProperties.MDTConString)
                ' MDT.ToString writes "True" or "False", which Form_Load reads back with
                ' Convert.ToBoolean.
                Case "MDT"

                    args.Remove("MDTIntergrated")
                    XML.Write_XML_Value(Application.StartupPath & "\" & strXMLSettings, "Settings/MDT", "MDTIntergrated", PGProperties.MDT.ToString)
                    args.Add("MDTIntergrated", PGProperties.MDT.ToString)
                Case "STYLE"
                    ' The loop picks the eStyle member whose name exactly matches the text,
                    ' comparing case-sensitively. If none matches, StyleManager.Style stays as it
                    ' was, but the text is still saved.
                    For Each item As eStyle In System.Enum.GetValues(GetType(eStyle))
                        If item.ToString = PGProperties.Style Then
                            StyleManager.Style = item
                            Exit For
                        End If
                    Next
                    XML.Write_XML_Value(Application.StartupPath & "\" & strXMLSettings, "Settings/Branding", "Style", PGProperties.Style.ToString)
                ' The remaining branches only save to the file and add nothing to args. A property
                ' that is Nothing throws on ToString, and the outer Catch reports it.
                Case "LOCATION"
                    XML.Write_XML_Value(Application.StartupPath & "\" & strXMLSettings, "Settings/Location", "LocationSource", PGProperties.Location.ToString)
                Case "LOGO"
                    XML.Write_XML_Value(Application.StartupPath & "\" & strXMLSettings, "Settings/Branding", "Logo", PGProperties.Logo.ToString)
                Case "TITLETEXT"
                    XML.Write_XML_Value(Application.StartupPath & "\" & strXMLSettings, "Settings/Branding", "Title", PGProperties.TitleText.ToString)
                Case "LDAPPATH"
                    XML.Write_XML_Value(Application.StartupPath & "\" & strXMLSettings, "Settings/PCM", "LocationRootOU", PGProperties.LDAPPath.ToString)
                Case "ADATTRIBUTE"
                    XML.Write_XML_Value(Application.StartupPath & "\" & strXMLSettings, "Settings/PCM", "LocationAttribute", PGProperties.ADAttribute.ToString)
            End Select
        Catch ex As Exception

            ' On failure the grid keeps the edited value even though the file or args may not have
            ' been updated.
            MessageBoxEx.Show(ex.Message & " - " & ex.Source)
        End Try

    End Sub
End Class
