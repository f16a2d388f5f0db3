# Prints the deployments that reach the computer (deployed to a collection it is a member of) as line pairs:
# the name, then the ID (an application's ModelName "ScopeId_...", or a package's PackageID).
param($Site, $SiteServer, $Computer)
try {
    Import-Module ConfigurationManager -ErrorAction Stop
    if (-not $Site -or (Get-PSDrive -Name $Site -ErrorAction SilentlyContinue).Description -ne $SiteServer) { throw "Cannot connect to site '$Site' on '$SiteServer'." }
    Set-Location "$($Site):"
    $seen = @{}
    foreach ($c in Get-CMDeviceCollection) {
        if (-not (Get-CMDevice -CollectionId $c.CollectionID -Name $Computer)) { continue }
        foreach ($d in Get-CMDeployment -CollectionName $c.Name) {
            $id = if ($d.ModelName) { $d.ModelName } else { $d.PackageID }
            if ($d.SoftwareName -and $id -and -not $seen[$id]) { $seen[$id] = 1; $d.SoftwareName; $id }
        }
    }
} catch { Write-Output "Error: $($_.Exception.Message)" }
