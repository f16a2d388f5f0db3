' Stands in for the DevComponents DotNetBar library (a commercial UI library no registry serves):
' the property grid - AdvPropertyGrid, hosting a Windows Forms PropertyGrid that edits SelectedObject
' and reporting each edit by the property's name - and the PropertyIntegerEditor attribute.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    ''' <summary>Edits the integer property it marks within Minimum..Maximum.</summary>
    <AttributeUsage(AttributeTargets.Property)>
    Public Class PropertyIntegerEditorAttribute
        Inherits Attribute

        Public Sub New(minimum As Integer, maximum As Integer)
            Me.Minimum = minimum
            Me.Maximum = maximum
        End Sub

        Public ReadOnly Property Minimum As Integer
        Public ReadOnly Property Maximum As Integer
    End Class

    Public Class AdvPropertyGrid
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>Raised after each edit, carrying the edited property's name.</summary>
        Public Event PropertyValueChanged As PropertyChangedEventHandler

        Private ReadOnly _grid As New PropertyGrid With {.Dock = DockStyle.Fill, .ToolbarVisible = False, .AutoScaleMode = AutoScaleMode.None}
        Private _sort As ePropertySort = ePropertySort.CategorizedAlphabetical
        Private _helpType As ePropertyGridHelpType = ePropertyGridHelpType.Panel

        Public Sub New()
            Controls.Add(_grid)
            AddHandler _grid.PropertyValueChanged, AddressOf GridValueChanged
        End Sub

        Public Property SelectedObject As Object
            Get
                Return _grid.SelectedObject
            End Get
            Set(value As Object)
                _grid.SelectedObject = value
            End Set
        End Property

        Public Property PropertySort As ePropertySort
            Get
                Return _sort
            End Get
            Set(value As ePropertySort)
                _sort = value
                Select Case value
                    Case ePropertySort.NoSort : _grid.PropertySort = System.Windows.Forms.PropertySort.NoSort
                    Case ePropertySort.Alphabetical : _grid.PropertySort = System.Windows.Forms.PropertySort.Alphabetical
                    Case ePropertySort.Categorized : _grid.PropertySort = System.Windows.Forms.PropertySort.Categorized
                    Case Else : _grid.PropertySort = System.Windows.Forms.PropertySort.CategorizedAlphabetical
                End Select
            End Set
        End Property

        Public Property GridLinesColor As Color
            Get
                Return _grid.LineColor
            End Get
            Set(value As Color)
                _grid.LineColor = value
            End Set
        End Property

        Public Property HelpType As ePropertyGridHelpType
            Get
                Return _helpType
            End Get
            Set(value As ePropertyGridHelpType)
                _helpType = value
                _grid.HelpVisible = value <> ePropertyGridHelpType.Hide
            End Set
        End Property

        ''' <summary>
        ''' Only stored. This grid shows no search box whatever the value, while the library's grid
        ''' can show one for filtering properties.
        ''' </summary>
        Public Property SearchBoxVisible As Boolean

        ''' <summary>Shows the values the object now holds (after code has set them).</summary>
        Public Sub RefreshPropertyValues()
            _grid.Refresh()
        End Sub

        Private Sub GridValueChanged(sender As Object, e As PropertyValueChangedEventArgs)
            Dim pd As PropertyDescriptor = e.ChangedItem?.PropertyDescriptor
            If pd Is Nothing Then Return
            Dim range = TryCast(pd.Attributes(GetType(PropertyIntegerEditorAttribute)), PropertyIntegerEditorAttribute)
            If range IsNot Nothing AndAlso TypeOf pd.GetValue(_grid.SelectedObject) Is Integer Then
                Dim v As Integer = CInt(pd.GetValue(_grid.SelectedObject))
                Dim limited As Integer = Math.Min(range.Maximum, Math.Max(range.Minimum, v))
                If limited <> v Then
                    pd.SetValue(_grid.SelectedObject, limited)
                    _grid.Refresh()
                End If
            End If
            RaiseEvent PropertyValueChanged(Me, New PropertyChangedEventArgs(pd.Name))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
