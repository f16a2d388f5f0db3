' Stands in for System.Management.Automation.Runspaces.Pipeline, Command and their collections
' (Windows PowerShell's in-process host). Invoke hands the pipeline to pwsh (PowerShell 7): the path
' named by the DST_PWSH variable, else `pwsh` on PATH. The commands are written, joined as
' `A | B | C`, into a temporary .ps1 that pwsh runs with -NoProfile -NonInteractive; that script
' writes each output object's string form, or the message of a terminating error, to a temporary
' result file, which is read back here. Both files are deleted afterwards.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Text

Namespace System.Management.Automation.Runspaces

    Public Class CommandParameter
        Public Property Name As String
        Public Property Value As Object

        Public Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    Public Class CommandParameterCollection
        Inherits Collection(Of CommandParameter)

        Public Overloads Sub Add(name As String, value As Object)
            Add(New CommandParameter(name, value))
        End Sub
    End Class

    Public Class Command
        Public ReadOnly Property CommandText As String
        Public ReadOnly Property IsScript As Boolean
        Public ReadOnly Property Parameters As New CommandParameterCollection

        Public Sub New(command As String)
            Me.New(command, False)
        End Sub

        Public Sub New(command As String, isScript As Boolean)
            CommandText = command
            Me.IsScript = isScript
        End Sub

        ' This command as one element of a PowerShell pipeline.
        Friend Function ToScript() As String
            If IsScript Then Return ". ([scriptblock]::Create(" & Quote(CommandText) & "))"
            ' A missing "dir\X.ps1" would be read by pwsh as a module-qualified name, so script paths
            ' take this system's separator.
            Dim name As String = CommandText
            If name.EndsWith(".ps1", StringComparison.OrdinalIgnoreCase) Then name = name.Replace("\"c, Path.DirectorySeparatorChar)
            Dim sb As New StringBuilder("& " & Quote(name))
            For Each p As CommandParameter In Parameters
                sb.Append(" -" & p.Name & ":")
                If p.Value Is Nothing Then
                    sb.Append("$null")
                ElseIf TypeOf p.Value Is Boolean Then
                    sb.Append(If(CBool(p.Value), "$true", "$false"))
                Else
                    ' Other values reach the command as invariant-culture strings, where the real
                    ' pipeline passes the object itself, so typed parameters rely on PowerShell
                    ' converting the text.
                    sb.Append(Quote(Convert.ToString(p.Value, Globalization.CultureInfo.InvariantCulture)))
                End If
            Next
            Return sb.ToString()
        End Function

        ' A PowerShell single-quoted string: each single quote (plain or typographic) doubled.
        Friend Shared Function Quote(text As String) As String
            Dim sb As New StringBuilder("'")
            For Each c As Char In text
                If "'‘’‚‛".IndexOf(c) >= 0 Then sb.Append(c)
                sb.Append(c)
            Next
            Return sb.Append("'").ToString()
        End Function
    End Class

    Public Class CommandCollection
        Inherits Collection(Of Command)

        Public Overloads Sub Add(command As String)
            Add(New Command(command))
        End Sub

        Public Sub AddScript(scriptContents As String)
            Add(New Command(scriptContents, True))
        End Sub
    End Class

    Public Class Pipeline
        Implements IDisposable

        Public ReadOnly Property Commands As New CommandCollection

        Friend Sub New()
        End Sub

        ''' <summary>
        ''' Each call starts a fresh pwsh process, so variables and functions from one pipeline are
        ''' gone in the next, unlike a real runspace, whose session state persists. A second Invoke
        ''' also works here, where the real pipeline throws.
        ''' </summary>
        Public Function Invoke() As Collection(Of PSObject)
            Dim script As String = Path.Combine(Path.GetTempPath(), "dst-ps-" & Guid.NewGuid().ToString("N") & ".ps1")
            Dim resultFile As String = Path.ChangeExtension(script, ".out")
            Dim elements As New List(Of String)
            For Each c As Command In Commands
                elements.Add(c.ToScript())
            Next
            Dim text As String =
                "$__dstLines = [System.Collections.Generic.List[string]]::new()" & vbLf &
                "try {" & vbLf &
                String.Join(" | ", elements) & " | ForEach-Object { if ($null -eq $_) { $__dstLines.Add('-') } else { $__dstLines.Add('+' + [Convert]::ToBase64String([Text.Encoding]::UTF8.GetBytes(""$_""))) } }" & vbLf &
                "$__dstLines.Insert(0, 'OK')" & vbLf &
                "} catch {" & vbLf &
                "$__dstE = $_.Exception" & vbLf &
                "if ($__dstE.InnerException -is [System.Management.Automation.ParseException]) { $__dstE = $__dstE.InnerException }" & vbLf &
                "$__dstLines = @('ERR', ('+' + [Convert]::ToBase64String([Text.Encoding]::UTF8.GetBytes($__dstE.Message))))" & vbLf &
                "}" & vbLf &
                "[IO.File]::WriteAllLines(" & Command.Quote(resultFile) & ", [string[]]$__dstLines)" & vbLf
            Try
                File.WriteAllText(script, text, New UTF8Encoding(True))
                Dim exe As String = Environment.GetEnvironmentVariable("DST_PWSH")
                If String.IsNullOrEmpty(exe) Then exe = "pwsh"
                Dim psi As New Diagnostics.ProcessStartInfo(exe, "-NoProfile -NonInteractive -File """ & script & """") With {
                    .UseShellExecute = False, .CreateNoWindow = True, .RedirectStandardInput = True,
                    .RedirectStandardOutput = True, .RedirectStandardError = True}
                Dim errText As String
                Using p As Diagnostics.Process = Diagnostics.Process.Start(psi)
                    p.StandardInput.Close()
                    Dim outTask = p.StandardOutput.ReadToEndAsync()
                    Dim errTask = p.StandardError.ReadToEndAsync()
                    p.WaitForExit()
                    outTask.Wait()
                    errText = errTask.Result.Trim()
                    If Not File.Exists(resultFile) Then
                        Throw New Exception(If(errText <> "", errText, "pwsh exited with code " & p.ExitCode & "."))
                    End If
                End Using
                Dim lines As String() = File.ReadAllLines(resultFile)
                Dim items As New List(Of String)
                For i As Integer = 1 To lines.Length - 1
                    If lines(i).StartsWith("+") Then
                        items.Add(Encoding.UTF8.GetString(Convert.FromBase64String(lines(i).Substring(1))).Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf))
                    Else
                        items.Add(Nothing)
                    End If
                Next
                If lines.Length = 0 OrElse lines(0) <> "OK" Then
                    ' Failures surface as a plain Exception carrying only the message, not as the
                    ' RuntimeException subtypes that the real Invoke throws.
                    Throw New Exception(If(items.Count > 0, items(0), "The pipeline failed."))
                End If
                Dim results As New Collection(Of PSObject)
                For Each s As String In items
                    results.Add(If(s Is Nothing, Nothing, New PSObject(s)))
                Next
                Return results
            Finally
                File.Delete(script)
                File.Delete(resultFile)
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
