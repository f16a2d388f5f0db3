Imports System.Management.Automation.Runspaces
Imports System.Management.Automation
Imports System.Text
Imports DevComponents.DotNetBar

''' <summary>
''' All three run methods build a pipeline from MyRunSpace, so InitPS must be called first;
''' otherwise CreatePipeline throws on Nothing, and RunScript and RunPSCommand return that
''' exception's message. Each call stores its pipeline in the shared MyPipeline field and disposes
''' it after Invoke or in the Catch block. ClosePS ends the runspace.
''' </summary>
Public Class PowerShellc
    Dim MyRunSpace As Runspace
    Dim MyPipeline As Pipeline
    Dim EvalResults As Collections.ObjectModel.Collection(Of PSObject)

    Public Sub InitPS()
        'Create and open the run space
        MyRunSpace = RunspaceFactory.CreateRunspace
        MyRunSpace.Open()
    End Sub

    Public Sub ClosePS()
        ' ClosePS before InitPS raises a NullReferenceException here.
        MyRunSpace.Close()
        MyRunSpace.Dispose()
    End Sub


    ''' <summary>
    ''' On any exception, the exception's message is returned in place of script output, so callers
    ''' receive a string either way.
    ''' </summary>
    Function RunScript(scriptText As String, StrArgs As System.Collections.Specialized.NameValueCollection, ComputerName As String, Optional ResourceID As Integer = 0) As String
        Try
            Dim bPSScript As Boolean = True
            ' Text ending in .ps1, or in .ps1 followed by a closing quote as in a quoted path,
            ' runs as a command with named parameters. Any other text runs as inline script, and
            ' StrArgs, ComputerName and ResourceID are then not passed.
            If scriptText.EndsWith(".ps1") Or scriptText.EndsWith(".ps1""") Then
                bPSScript = True
            Else
                bPSScript = False
            End If

            ' Create a pipeline with the script file in it
            MyPipeline = MyRunSpace.CreatePipeline
            If Debug = True Then MessageBoxEx.Show(scriptText, "Running...")
            If bPSScript = True Then
                Dim cmd As New Runspaces.Command(scriptText)
                ' Each key becomes a parameter name. For example, key "Site" with value "P01"
                ' binds as -Site P01. A key holding several values passes them as one comma-joined
                ' string.
                For i = 0 To StrArgs.Count - 1
                    cmd.Parameters.Add(StrArgs.AllKeys(i), StrArgs(i))
                Next
                ' Computer is added on every .ps1 call. ResourceID is added only when it is
                ' non-zero, because 0 is the default that means none was given.
                cmd.Parameters.Add("Computer", ComputerName)
                If ResourceID <> 0 Then cmd.Parameters.Add("ResourceID", ResourceID)
                MyPipeline.Commands.Add(cmd)
            Else
                MyPipeline.Commands.AddScript(scriptText)
            End If

            ' Add the output command to make sure we also get results
            ' back as a string.
            MyPipeline.Commands.Add("Out-String")
            ' execute the script
            Dim results As Collections.ObjectModel.Collection(Of PSObject) = MyPipeline.Invoke()
            ' Convert the object to a string
            Dim output As New StringBuilder
            ' Out-String turns the output into text. AppendLine plus vbCrLf puts a blank line
            ' after each chunk, and the final Trim removes the trailing line breaks.
            For Each obj As PSObject In results
                output.AppendLine(obj.ToString & vbCrLf)
            Next
            results.Clear()
            MyPipeline.Dispose()
            ' return the results
            Return output.ToString.Trim()
        Catch ex As Exception
            ' Disposing here too means a failed Invoke does not leave its pipeline open.
            If MyPipeline IsNot Nothing Then MyPipeline.Dispose()
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' The result is True when the script emits at least one object. No Out-String is added, so the
    ''' raw object count decides: a query that matches nothing gives 0 and False. Any exception also
    ''' gives False.
    ''' </summary>
    Public Function Eval(scriptText As String) As Boolean
        Try

            ' Create a pipeline with the script file in it
            MyPipeline = MyRunSpace.CreatePipeline
            MyPipeline.Commands.AddScript(scriptText)

            ' execute the script
            EvalResults = MyPipeline.Invoke()
            MyPipeline.Dispose()
            If EvalResults.Count <> 0 Then
                Eval = True
            Else
                Eval = False
            End If

            EvalResults.Clear()

        Catch
            If MyPipeline IsNot Nothing Then MyPipeline.Dispose()
            Return False
        End Try
    End Function


    Public Function IsPowershellInstalled() As Boolean
        Dim value As Double
        value = Convert.ToDouble(My.Computer.Registry.GetValue _
     ("HKEY_LOCAL_MACHINE\Software\Microsoft\Powershell\1", _
         "Install", "0"))
        If value < 1 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Command(sCommand) treats the whole text as a single command name, with nothing parsed out as
    ''' arguments. "Get-Process" runs, but "Get-Process -Name x" is looked up as one command name
    ''' and fails, and the error message comes back as the result.
    ''' </summary>
    Function RunPSCommand(sCommand As String) As String

        Try
            MyPipeline = MyRunSpace.CreatePipeline()
            Dim cmd As New Runspaces.Command(sCommand)
            MyPipeline.Commands.Add(cmd)
            ' Add the output command to make sure we also get results
            ' back as a string.
            MyPipeline.Commands.Add("Out-String")
            ' execute the script
            Dim results As Collections.ObjectModel.Collection(Of PSObject) = MyPipeline.Invoke()
            ' Convert the object to a string
            Dim output As New StringBuilder
            For Each obj As PSObject In results
                output.AppendLine(obj.ToString & vbCrLf)
            Next
            results.Clear()
            MyPipeline.Dispose()
            Return output.ToString.Trim()

        Catch ex As Exception
            If MyPipeline IsNot Nothing Then MyPipeline.Dispose()
            Return ex.Message
        End Try
    End Function

End Class
