''' <summary>
''' Lists the programs installed on a computer by reading its registry. Readreg opens the remote
''' LocalMachine hive and walks both the native and the Wow6432Node Uninstall keys. It skips
''' updates, hidden components and child entries. For Windows Installer products it reads details
''' from the system account's installer data instead. Each product becomes one
''' "name;publisher;version;date" string. EnumKeys shows each subkey name under the current user's
''' Software key in a message box.
''' </summary>
Module Registry

    Private Sub EnumKeys()
        Dim key As Microsoft.Win32.RegistryKey
        key = My.Computer.Registry.CurrentUser.OpenSubKey("Software")

        For Each subKey In key.GetSubKeyNames()
            MessageBox.Show(subKey)
        Next

    End Sub

    Public Function Readreg(ComputerName As String) As List(Of String)

        Dim dsttable As New List(Of String)

        ' function collects all installed products from the  remote computer and loads them to list
        Try

            Dim Name As String = ""
            Dim productPath As String = ""
            Dim installed As String = ""
            Dim Pcode As String = ""
            Dim version As String = ""
            Dim publisher As String = ""
            Dim i As Integer
            Dim key As Microsoft.Win32.RegistryKey
            ' Connecting needs remote registry access to ComputerName; if it throws, the catch
            ' makes the function return an empty list.
            Dim HKLM As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenRemoteBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, ComputerName)
            Dim keyinstaller As Microsoft.Win32.RegistryKey
            Dim installer As Microsoft.Win32.RegistryKey
            installer = HKLM.OpenSubKey("Software\Microsoft\Windows\currentVersion\installer\UserData\S-1-5-18\Products")
            Dim keyprods As Microsoft.Win32.RegistryKey
            For i = 1 To 2
                If i = 1 Then
                    HKLM.OpenSubKey("Software\Microsoft\Windows\currentVersion\Uninstall")
                    keyinstaller = HKLM.OpenSubKey("Software\Microsoft\Windows\currentVersion\Uninstall")
                Else
                    HKLM.OpenSubKey("Software\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall")
                    keyinstaller = HKLM.OpenSubKey("Software\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall")

                End If
                ' A 32-bit Windows has no Wow6432Node uninstall key.
                If keyinstaller Is Nothing Then Continue For
                For Each strItem As String In keyinstaller.GetSubKeyNames()
                    ' Subkeys named like KB123456 are updates, not products.
                    If strItem.StartsWith("KB") Then Continue For

                    ' Closes the previous product's key, which a Continue For or the installer branch
                    ' leaves open.
                    If key IsNot Nothing Then key.Close()
                    If i = 1 Then
                        key = HKLM.OpenSubKey("Software\Microsoft\Windows\currentVersion\Uninstall\" & strItem)
                    End If
                    If i = 2 Then
                        key = HKLM.OpenSubKey("Software\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall\" & strItem)
                    End If

                    Name = key.GetValue("DisplayName", Nothing)
                    ' VB treats Nothing and "" as equal here, so an empty DisplayName is skipped
                    ' too.
                    If Name = Nothing Then Continue For
                    If Name.Contains("(KB") Then Continue For
                    productPath = key.GetValue("UninstallString")
                    If productPath = "" Then Continue For
                    If key.GetValue("SystemComponent", Nothing) = "1" Then Continue For
                    ' Entries that name a parent key are skipped.
                    If key.GetValue("ParentKeyName", Nothing) <> Nothing Then Continue For

                    If key.GetValue("WindowsInstaller", Nothing, Microsoft.Win32.RegistryValueOptions.None) = "1" Then
                        ' Turns a braced GUID subkey name into the packed code used under
                        ' Products, by reversing each group.
                        ' {12345678-ABCD-EF01-2345-6789ABCDEF01} gives
                        ' 87654321DCBA10FE32547698BADCFE10. A name shorter than this throws and
                        ' ends the whole scan.
                        Pcode = StrReverse(strItem.Substring(1, 8)) & StrReverse(strItem.Substring(10, 4)) & StrReverse(strItem.Substring(15, 4)) & StrReverse(strItem.Substring(20, 2)) & StrReverse(strItem.Substring(22, 2)) & StrReverse(strItem.Substring(25, 2)) & StrReverse(strItem.Substring(27, 2)) & StrReverse(strItem.Substring(29, 2)) & StrReverse(strItem.Substring(31, 2)) & StrReverse(strItem.Substring(33, 2)) & StrReverse(strItem.Substring(35, 2))
                        keyprods = installer.OpenSubKey(Pcode & "\InstallProperties")
                        If IsNothing(keyprods) Then Continue For
                        ' Name is replaced by the installer's own DisplayName, which may be
                        ' Nothing.
                        Name = keyprods.GetValue("DisplayName", Nothing)
                        version = keyprods.GetValue("DisplayVersion", Nothing)
                        publisher = keyprods.GetValue("Publisher", Nothing)
                        installed = keyprods.GetValue("InstallDate", Nothing)
                        ' InstallDate is read as yyyyMMdd and rewritten as dd/MM/yyyy. A value
                        ' shorter than eight characters is kept as it is.
                        If installed <> Nothing AndAlso installed.Length >= 8 Then installed = installed.Substring(6, 2) & "/" & installed.Substring(4, 2) & "/" & installed.Substring(0, 4)
                        keyprods.Close()
                    Else
                        installed = key.GetValue("InstallDate", Nothing)
                        If installed <> Nothing AndAlso installed.Length >= 8 Then installed = installed.Substring(6, 2) & "/" & installed.Substring(4, 2) & "/" & installed.Substring(0, 4)
                        version = key.GetValue("DisplayVersion", Nothing)
                        publisher = key.GetValue("Publisher", Nothing)
                        key.Close()
                    End If


                    ' A missing field joins as an empty string.
                    dsttable.Add(String.Join(";", Name, publisher, version, installed))

                Next
                keyinstaller.Close()
            Next
            ' If no product key was ever opened, key is Nothing, the exception is caught, and the
            ' list is returned by the final Return.
            key.Close()
            If installer IsNot Nothing Then installer.Close()
            HKLM.Close()
            Return dsttable
        Catch ex As Exception
        End Try

        Return dsttable

    End Function

End Module
