' Lets the user enter a domain name and license key, derives a serial number from the domain name,
' and validates the three values through clsLicense.Check_License, which sets GlobalVar.Licensed
' and the status labels. On load it reads the stored key, name and serial from the settings XML
' under Settings/License. On OK it writes the entered values back to that file before checking
' them. Both paths run the same sequence: check demo expiry, then check for an invalid result,
' then check whether the license date is earlier than GlobalVar.Creation_Date. A link opens a
' pre-filled email with the current details.
Imports System.ComponentModel
Imports DevComponents.DotNetBar

Public Class frmLicenseKey
    Private Sub BtnOK_Click_1(sender As Object, e As EventArgs) Handles BtnOK.Click
        Dim sLicenseKey As String = ""
        Dim sLicenseName As String = ""
        Dim lSerialNumber As Integer = 0
        Try
            ' Licensed is cleared first, so an exception or an early exit below leaves the
            ' application unlicensed.
            GlobalVar.Licensed = False
            sLicenseName = Trim(txtDomainName.Text)
            sLicenseKey = UCase(Trim((txtKey.Text)))
            Dim c As Tuple(Of Date, String)

            ' The serial is the sum of the character codes of the domain name; for example, "AB"
            ' gives 65 + 66 = 131.
            For Each charValue As Char In txtDomainName.Text
                lSerialNumber = lSerialNumber + Asc(charValue)
            Next

            txtSerialNum.Text = lSerialNumber.ToString
            ' The values are saved before validation, so a rejected key is still stored and is
            ' reloaded the next time the form opens.
            XML.Write_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/License", "Key", sLicenseKey)
            XML.Write_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/License", "Name", sLicenseName)
            XML.Write_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/License", "Serial", txtSerialNum.Text)

            sLicenseName = Nothing

            ' The check runs only when all three fields are filled; otherwise the method returns
            ' with Licensed still false.
            If txtKey.Text.Length > 0 And txtDomainName.Text.Length > 0 And (txtSerialNum.Text).Length > 0 Then
                c = clsLicense.Check_License(txtDomainName.Text, txtSerialNum.Text, txtKey.Text)
            Else
                Exit Sub
            End If

            ' Check_License returns a date and a status. For a "Demo" status, the date is the
            ' expiry and is compared with today's date.
            If c.Item2 = "Demo" Then
                If Now.Date > c.Item1 Then
                    GlobalVar.Licensed = False
                    LICENSEDATE.Text = c.Item1.ToShortDateString
                    LabelX5.Text = "Demo license has expired"
                Else
                    GlobalVar.Licensed = True
                    LICENSEDATE.Text = c.Item1.ToShortDateString
                    LabelX5.Text = "This is a demo license, after the date expires you will need to purchase a license to continue to use the software"

                End If
            Else
                LabelX5.Text = Nothing
            End If

            ' An "Invalid" status overrides whatever the demo branch set. Every other status, demo
            ' included, is then compared with Creation_Date, and this branch sets Licensed again.
            ' The ToShortDateString/CDate round-trip drops the time of day, so only calendar dates
            ' are compared.
            If c.Item2.Contains("Invalid") Then
                LICENSEDATE.Text = "Invalid License"
                GlobalVar.Licensed = False
            Else
                'Check License is new enough to work with this version
                If CDate(c.Item1.ToShortDateString) < CDate(GlobalVar.Creation_Date.ToShortDateString) Then
                    LabelX5.Text = "License can not be used with this version - New key is required"
                    ' The suffix is appended to the current caption, so repeated OK clicks add it
                    ' again.
                    Me.Text = Me.Text & " - Unlicensed"
                    GlobalVar.Licensed = False
                    LICENSEDATE.Text = "Invalid"
                Else
                    GlobalVar.Licensed = True
                    LICENSEDATE.Text = c.Item1.ToShortDateString
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ButtonX1_Click(sender As Object, e As EventArgs)
        ' Setting DialogResult before closing returns Cancel to a caller that opened the form
        ' modally.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub frmLicenseKey_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Read Licensing from file and check
        Dim c As Tuple(Of Date, String)
        Dim sEmailSubField As String = ""
        ' Missing entries come back as Nothing, which triggers the fallbacks below.
        Dim sLicenseKey As String = XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/License", "Key", Nothing)
        Dim sUserDomainName As String = XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/License", "Name", Nothing)
        Dim sSerialNumber As String = XML.Read_XML_Value(Application.StartupPath & "\" & GlobalVar.strXMLSettings, "Settings/License", "Serial", Nothing)
        Dim lSerialNumber As Int64 'This is the serial number for the current domain

        ' With no stored name, the current Windows user domain name is used.
        If sUserDomainName = Nothing Then
            txtDomainName.Text = System.Environment.UserDomainName
        Else
            txtDomainName.Text = sUserDomainName
        End If

        txtSerialNum.Text = sSerialNumber
        txtKey.Text = sLicenseKey

        'Work out current serial number
        For Each charValue As Char In txtDomainName.Text
            lSerialNumber = lSerialNumber + Asc(charValue)
        Next

        'Compare Serial number from XML file and current serial number
        If txtSerialNum.Text IsNot "" Then
            ' A stored serial must equal the sum computed from the displayed domain name. A
            ' mismatch stops loading before any license check, and load does not reset Licensed
            ' itself.
            If (CLng(txtSerialNum.Text) = lSerialNumber) Then
                'Continue - Its the same domain name
            Else
                LabelX5.Text = "Serial numbers do not match - License not vaild for this Domain"
                Exit Sub
            End If
        End If

        If sSerialNumber = Nothing Then
            ' On a first run with no stored serial, the computed value fills the field so the
            ' check below can proceed.
            txtSerialNum.Text = lSerialNumber.ToString
        End If

        If (txtKey.Text).Length > 0 And (txtDomainName.Text).Length > 0 And (txtSerialNum.Text).Length > 0 Then
            c = clsLicense.Check_License(txtDomainName.Text, txtSerialNum.Text, txtKey.Text)
        Else
            Exit Sub
        End If

        ' This repeats the same decision sequence as BtnOK_Click_1, applied to the stored values.
        If c.Item2 = "Demo" Then
            If DateAndTime.Now.Date > c.Item1 Then
                GlobalVar.Licensed = False
                LICENSEDATE.Text = c.Item1.ToShortDateString
                LabelX5.Text = "Demo license has expired"
            Else
                GlobalVar.Licensed = True
                LICENSEDATE.Text = c.Item1.ToShortDateString
                LabelX5.Text = "This is a demo license, after the date expires you will need to purchase a license to continue to use the software"

            End If
        Else
            LabelX5.Text = Nothing
        End If

        If c.Item2.Contains("Invalid") Then
            LICENSEDATE.Text = "Invalid License"
            GlobalVar.Licensed = False
        Else
            'Check License is new enough to work with this version
            If CDate(c.Item1.ToShortDateString) < CDate(GlobalVar.Creation_Date.ToShortDateString) Then
                LabelX5.Text = "License can not be used with this version - New key is required"
                Me.Text = Me.Text & " - Unlicensed"
                GlobalVar.Licensed = False
                LICENSEDATE.Text = "Invalid"
            Else
                GlobalVar.Licensed = True
                LICENSEDATE.Text = c.Item1.ToShortDateString
            End If
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Try
            ' Process.Start hands the string to the shell; any failure is reported in a DotNetBar
            ' message box.
            System.Diagnostics.Process.Start("www.vendor.example")
        Catch ex As Exception
            MessageBoxEx.Show(ex.Message, "Error launching web site")
        End Try
    End Sub

    Private Sub ButtonX1_Click_1(sender As Object, e As EventArgs) Handles ButtonX1.Click
        ' Closes the form without setting a DialogResult.
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Builds a mailto URI whose body uses %0d%0a as line breaks between the domain,
            ' serial, key and license date. Attach formats Nothing as an empty value. Any error is
            ' ignored silently.
            Dim eMailAction As String = String.Format("mailto:{0}?Subject={1}&Body={2}&Attach={3}", "License@vendor.example", "DST License", "Domain Name:" & txtDomainName.Text & "%0d%0aSerial Number:" & txtSerialNum.Text & "%0d%0aKey:" & txtKey.Text & "%0d%0aDate:" & LICENSEDATE.Text & "%0d%0a", Nothing)
            Process.Start(eMailAction)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
End Class
