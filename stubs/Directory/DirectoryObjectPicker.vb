' Stands in for Tulpep.ActiveDirectoryObjectPicker (DirectoryObjectPickerDialog, ObjectTypes,
' Locations, the selected objects): a modal form listing the computers of the plain directory file
' of ComputerDirectory (empty where there is none), with OK and Cancel.
Namespace Tulpep.ActiveDirectoryObjectPicker

    <Flags>
    Public Enum ObjectTypes
        None = 0
        Computers = 1
    End Enum

    <Flags>
    Public Enum Locations
        None = 0
        JoinedDomain = 1
        UserEntered = 2
        All = 3
    End Enum

    Public Class DirectoryObject
        Public ReadOnly Property Name As String
        Public ReadOnly Property Path As String

        Public Sub New(name As String, path As String)
            Me.Name = name
            Me.Path = path
        End Sub
    End Class

    Public Class DirectoryObjectPickerDialog
        Inherits Form

        ''' <summary>
        ''' These type, location and view settings are only stored: the list holds every computer of
        ''' the directory file, where the real dialog limits its search by them.
        ''' </summary>
        Public Property AllowedObjectTypes As ObjectTypes
        Public Property DefaultObjectTypes As ObjectTypes
        Public Property AllowedLocations As Locations
        Public Property DefaultLocations As Locations
        Public Property ShowAdvancedView As Boolean
        Public Property MultiSelect As Boolean
        Public Property SelectedObjects As DirectoryObject() = {}

        Private ReadOnly lstComputers As New ListBox With {.Name = "lstComputers", .Dock = DockStyle.Fill, .IntegralHeight = False}
        Private ReadOnly btnOK As New Button With {.Name = "btnOK", .Text = "OK", .DialogResult = DialogResult.OK}
        Private ReadOnly btnCancel As New Button With {.Name = "btnCancel", .Text = "Cancel", .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Text = "Select Computer"
            ClientSize = New Size(320, 280)
            StartPosition = FormStartPosition.CenterParent
            ShowInTaskbar = False
            MinimizeBox = False
            MaximizeBox = False
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
            buttons.Controls.AddRange({btnCancel, btnOK})
            Controls.Add(lstComputers)
            Controls.Add(buttons)
            AcceptButton = btnOK
            CancelButton = btnCancel
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            SelectedObjects = {}
            lstComputers.SelectionMode = If(MultiSelect, SelectionMode.MultiExtended, SelectionMode.One)
            lstComputers.Items.Clear()
            Dim names As List(Of String) = ComputerDirectory.Computers()
            If names IsNot Nothing Then lstComputers.Items.AddRange(names.ToArray())
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
            If DialogResult = DialogResult.OK Then
                SelectedObjects = lstComputers.SelectedItems.Cast(Of String)().
                    Select(Function(n) New DirectoryObject(n, "LDAP://CN=" & n)).ToArray()
            Else
                SelectedObjects = {}
            End If
            MyBase.OnFormClosed(e)
        End Sub
    End Class

End Namespace
