# Re-runs the deployment -AppID (an application's ModelName or a package's PackageID) on the computer.
param($Site, $SiteServer, $AppID, $Computer)
try {
    Import-Module ConfigurationManager -ErrorAction Stop
    if (-not $Site -or (Get-PSDrive -Name $Site -ErrorAction SilentlyContinue).Description -ne $SiteServer) { throw "Cannot connect to site '$Site' on '$SiteServer'." }
    Set-Location "$($Site):"
    $run = Invoke-CMReRunDeployment -DeviceName $Computer -SoftwareId $AppID
    Write-Output "Re-run of '$($run.SoftwareName)' ($AppID) started on $Computer at $($run.Time)."
} catch { Write-Output "Error: $($_.Exception.Message)" }
