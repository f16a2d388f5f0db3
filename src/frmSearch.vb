' Lets the user choose a domain and a computer, then passes the result back through
' GlobalVar.StrComputer before the form closes. On load, the domain list is filled from a
' comma-separated settings value, and the user's own domain name is passed along with the read.
' Search looks up the computer's account in the chosen domain and stores its name, or the typed
' text if the lookup finds nothing or fails. ButtonX2 clears the shared value instead. The text
' box's custom button opens a directory picker limited to computers and copies the chosen name
' into the box.
Imports DevComponents.DotNetBar
Imports System.DirectoryServices.AccountManagement   ' <-- add a reference to System.DirectoryServices.AccountManagement

Public Class frmSearch

    Private Sub frmSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim strDomains As String
            Dim arrDomains() As String
            Dim strDomain As String
            strDomains = Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/UserAccounts",
                                       "Domains", Environment.UserDomainName)
            ' A value like "A,B" gives two entries, and spaces are not trimmed, so "A, B" leaves a
            ' leading space on "B".
            arrDomains = strDomains.Split(",")
            cbDomains.Items.Clear()
            For Each strDomain In arrDomains
                cbDomains.Items.Add(strDomain)
            Next
            ' The first listed domain becomes the default selection.
            cbDomains.Text = cbDomains.Items.Item(0)
            txtComputerName.Select()
        Catch ex As Exception
            MessageBoxEx.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Try
            GlobalVar.StrComputer = ""
            Using ctx As New PrincipalContext(ContextType.Domain, cbDomains.Text)
                ' Computer accounts carry a trailing "$", so typing "PC01" searches for "PC01$".
                Using computer As Principal = Principal.FindByIdentity(ctx, txtComputerName.Text & "$")
                    If computer IsNot Nothing Then
                        GlobalVar.StrComputer = computer.Name
                        computer.Dispose()
                        ctx.Dispose()
                    Else
                        GlobalVar.StrComputer = txtComputerName.Text
                        ctx.Dispose()
                    End If
                End Using
            End Using
        Catch ex As Exception
            ' Any failure, such as an unreachable domain, still hands back the typed name, so this
            ' path always sets a value.
            GlobalVar.StrComputer = txtComputerName.Text
        End Try
        Me.Close()

    End Sub

    Private Sub ButtonX2_Click_1(sender As Object, e As EventArgs) Handles ButtonX2.Click
        ' Clears the shared value, unlike search, which always leaves a name in it.
        GlobalVar.StrComputer = ""
        Me.Close()
    End Sub

    Private Sub txtComputerName_ButtonCustomClick(sender As Object, e As EventArgs) Handles txtComputerName.ButtonCustomClick
        Dim objDlg As Tulpep.ActiveDirectoryObjectPicker.DirectoryObjectPickerDialog = Nothing
        Try
            ' Create a new instance of the dialog
            objDlg = New Tulpep.ActiveDirectoryObjectPicker.DirectoryObjectPickerDialog()

            ' Specify the types of objects and locations to display in the dialog box
            objDlg.AllowedObjectTypes = Tulpep.ActiveDirectoryObjectPicker.ObjectTypes.Computers
            objDlg.DefaultObjectTypes = Tulpep.ActiveDirectoryObjectPicker.ObjectTypes.Computers
            objDlg.AllowedLocations = Tulpep.ActiveDirectoryObjectPicker.Locations.All
            objDlg.DefaultLocations = Tulpep.ActiveDirectoryObjectPicker.Locations.UserEntered
            ' Do not allow multiSelect for this app.
            objDlg.ShowAdvancedView = True
            objDlg.MultiSelect = False

            'Show the dialog box
            If objDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                ' Get the selected objects from the SelectedObjects
                ' property. Display the name of each selected object.
                For Each objSelObject As Object In objDlg.SelectedObjects
                    ' Multi-select is off, so at most one object comes back; with more, only the
                    ' last name would remain.
                    txtComputerName.Text = objSelObject.Name
                Next

            End If
            objDlg.Dispose()
        Catch ex As Exception
            ' This path disposes the dialog too, because the dispose inside the Try is skipped
            ' when an exception is thrown.
            If objDlg IsNot Nothing Then objDlg.Dispose()
            MessageBoxEx.Show(ex.Message)
        End Try
    End Sub
End Class
