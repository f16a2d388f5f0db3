' Design-time helpers for a property grid, plus a license check. LocationType and clsStyle are
' string converters that offer fixed drop-down lists, clsGetImage is a modal editor that picks an
' image file path, and clsLicense parses a dash-separated license key against a name and returns a
' date with a status.
#Region "Imports"
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Design
Imports System.ComponentModel.Design

#End Region

Public Class LocationType
    Inherits StringConverter

    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
        Return New StandardValuesCollection(mylist)
    End Function

    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Exclusive standard values make the grid accept only the listed entries, not free text.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
    Private Function mylist() As System.Collections.IList
        Dim myColl As New Collection

        myColl.Add("PCM")
        myColl.Add("SCCM")
        myColl.Add("None")
        Return myColl
    End Function
End Class
Public Class clsLicense
#Region "License Check"
    ''' <summary>
    ''' Returns a date with Registered, Demo or Invalid; any parse or date error falls into the
    ''' Catch and yields Invalid with the current date.
    ''' </summary>
    Public Shared Function Check_License(ByRef Name As String, ByRef Serial As String, ByRef License As String) As Tuple(Of DateTime, String)
        Try
            Dim _strDecrypt As Decimal
            If Name = "NULL" Or Serial = "NULL" Or License = "NULL" Then Return New Tuple(Of DateTime, String)(Date.Now, "Invalid License")
            ' InStr is 1-based while Substring is 0-based, so each dash position is also the start
            ' index of the next part. For 12-34-56-78, p1=3, p2=6, p3=9, giving SDK 12, SD 34, PN
            ' 56 and MDP 78.
            Dim p1 As Integer = InStr(License, "-")
            Dim p2 As Integer = InStr(p1 + 1, License, "-")
            Dim p3 As Integer = InStr(p2 + 1, License, "-")

            Dim PN As Integer = License.Substring(p2, p3 - p2 - 1)
            Dim MDP As Long = License.Substring(p3, License.Length - p3)
            Dim SDK As Long = License.Substring(0, p1 - 1)
            Dim SD As Integer = License.Substring(p1, p2 - (p1 + 1))
            Dim SDT As Integer = 0
            ' The name is reduced to the sum of its character codes; D and DT are derived from it
            ' and differ only in the divisor.
            For Each c As Char In Name
                _strDecrypt += Asc(c)
            Next
            Dim D1 As Decimal = _strDecrypt
            Dim divis As Long = 44
            Dim D As String = CStr(Math.Round(CDbl((D1 / 2) + ((7456 * D1) / 27))) + (196248 / divis))
            divis = 8664
            Dim DT As String = CStr(Math.Round(CDbl((D1 / 2) + ((7456 * D1) / 27))) + (196248 / divis))
            ' The third part yields two candidate dates, one for each offset, each read below as
            ' eight digits in DDMMYYYY order.
            Dim STD As Integer = ((CInt(License.Substring(p2, p3 - p2 - 1)) - 44) / 4)
            Dim SDK_C As Integer = ((CInt(License.Substring(p2, p3 - p2 - 1)) - 8664) / 4)
            Dim Safe As Boolean = False
            ' The fourth part must equal thirteen times the sum of the second and third; in the
            ' example (34+56)*13 is 1170, not 78.
            If MDP = (PN + SD) * 13 Then
                Safe = True
            Else
                Safe = False
            End If


            Dim m, dd, y As Integer
            dd = SDK_C.ToString("D8").Substring(0, 2)
            m = SDK_C.ToString("D8").Substring(2, 2)
            y = SDK_C.ToString("D8").Substring(4, 4)
            ' Both dates are built before the key type is known, so an impossible date in either
            ' makes the whole key Invalid.
            Dim rstr_DataSerialNumber As DateTime = New DateTime(y, m, dd)
            dd = STD.ToString("D8").Substring(0, 2)
            m = STD.ToString("D8").Substring(2, 2)
            y = STD.ToString("D8").Substring(4, 4)
            Dim rstr_DataSerialDate As DateTime = New DateTime(y, m, dd)

            ' A first part matching DT gives Registered with the SDK_C date, and one matching D
            ' gives Demo with the STD date; both also need the check above to hold.
            Select Case SDK
                Case CLng(DT)
                    If Safe = True Then Return New Tuple(Of DateTime, String)(rstr_DataSerialNumber, "Registered") Else Return New Tuple(Of DateTime, String)(Date.Now, "Invalid")
                Case CLng(D)
                    If Safe = True Then Return New Tuple(Of DateTime, String)(rstr_DataSerialDate, "Demo") Else Return New Tuple(Of DateTime, String)(rstr_DataSerialDate, "Invalid")
                Case Else
                    Return New Tuple(Of DateTime, String)(rstr_DataSerialDate, "Invalid")
            End Select
        Catch ex As Exception
            Return New Tuple(Of DateTime, String)(Date.Now, "Invalid")
        End Try

    End Function
#End Region
End Class
Public Class clsGetImage
    Inherits System.Drawing.Design.UITypeEditor

    Private openFileDialog As New OpenFileDialog
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        If Not context Is Nothing AndAlso Not context.Instance Is Nothing And Not provider Is Nothing Then
            ' The dialog lives in a field and is preloaded with the current path, so cancelling
            ' leaves FileName, and so the value, at that path.
            If Not CStr(value) = "" Then
                openFileDialog.FileName = CStr(value)
            End If
            With openFileDialog
                .ShowReadOnly = False
                .Title = "Select Logo File"
                .ValidateNames = True
                .CheckFileExists = True
                .Filter = "Pictures (*.bmp; *.jpg; *.png;*) | *.bmp; *.jpg; *.png;"
                .ShowDialog()
                value = .FileName
            End With
        End If
        ' CStr turns Nothing into an empty string.
        Return CStr(value)
    End Function

    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        If Not context Is Nothing AndAlso Not context.Instance Is Nothing Then
            ' Modal makes the grid show an ellipsis button that calls EditValue.
            Return UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function
End Class
Public Class clsStyle
    Inherits StringConverter

    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
        Return New StandardValuesCollection(mylist)
    End Function

    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
    Private Function mylist() As System.Collections.IList
        Dim myColl As New Collection

        ' Lists every eStyle member name, so the choices follow that enum.
        For Each eStyle As DevComponents.DotNetBar.eStyle In [Enum].GetValues(GetType(DevComponents.DotNetBar.eStyle))
            myColl.Add(eStyle.ToString)
        Next

        Return myColl
    End Function
End Class
