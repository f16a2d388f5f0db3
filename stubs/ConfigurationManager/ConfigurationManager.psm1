# Stands in for the SCCM site server and its clients (a server that commands other machines, not rebuilt):
# the ConfigurationManager cmdlets the scripts in Scripts\System call, over one plain JSON file named by
# $env:DST_SCCM_SITE that holds the site's code and server, collections (with their direct members),
# devices, deployments and re-runs. Every cmdlet reads the file, and every change is written back at once.
# Importing the module makes the site drive (named by the site code, described by the site server).

function Read-SiteFile {
    if (-not $env:DST_SCCM_SITE) { throw 'Cannot connect to site: DST_SCCM_SITE is not set.' }
    if (-not (Test-Path -LiteralPath $env:DST_SCCM_SITE)) { throw "Cannot connect to site: '$env:DST_SCCM_SITE' not found." }
    Get-Content -Raw -LiteralPath $env:DST_SCCM_SITE | ConvertFrom-Json
}

function Read-Site {
    $site = Read-SiteFile
    if ((Get-Location).Drive.Name -ne $site.SiteCode) { throw "Not connected: set the location to the site drive '$($site.SiteCode):' first." }
    $site
}

function Save-Site($site) { $site | ConvertTo-Json -Depth 10 | Set-Content -LiteralPath $env:DST_SCCM_SITE }

function Get-CMDeviceCollection {
    param($Name, $CollectionId)
    (Read-Site).Collections | Where-Object { ($null -eq $Name -or $_.Name -eq $Name) -and ($null -eq $CollectionId -or $_.CollectionID -eq $CollectionId) }
}

function Get-CMDevice {
    param($Name, $CollectionId)
    $site = Read-Site
    $members = ($site.Collections | Where-Object CollectionID -eq $CollectionId).Members
    $site.Devices | Where-Object { ($null -eq $Name -or $_.Name -eq $Name) -and ($null -eq $CollectionId -or $members -contains $_.Name) }
}

function Add-CMDeviceCollectionDirectMembershipRule {
    param([string]$CollectionName, [int]$ResourceId)
    $site = Read-Site
    $c = $site.Collections | Where-Object Name -eq $CollectionName
    $d = $site.Devices | Where-Object ResourceID -eq $ResourceId
    if (-not $c) { throw "No collection named '$CollectionName'." }
    if (-not $d) { throw "No device with resource ID $ResourceId." }
    if ($c.Members -contains $d.Name) { throw "$($d.Name) is already a direct member of '$CollectionName'." }
    $c.Members = @($c.Members) + $d.Name
    Save-Site $site
}

function Import-CMComputerInformation {
    param([string]$CollectionName, [string]$ComputerName, [string]$MacAddress, [string]$SMBiosGuid)
    $site = Read-Site
    $c = $site.Collections | Where-Object Name -eq $CollectionName
    if (-not $c) { throw "No collection named '$CollectionName'." }
    if ($site.Devices | Where-Object Name -eq $ComputerName) { throw "A device named $ComputerName already exists." }
    $device = [pscustomobject]@{ Name = $ComputerName; ResourceID = [int](1 + ($site.Devices | Measure-Object ResourceID -Maximum).Maximum)
        MACAddress = $MacAddress; SMBIOSGUID = $SMBiosGuid; Variables = @() }
    $site.Devices = @($site.Devices) + $device
    $c.Members = @($c.Members) + $ComputerName
    Save-Site $site
    $device
}

function New-CMDeviceVariable {
    param([string]$DeviceName, [string]$VariableName, [string]$VariableValue)
    $site = Read-Site
    $d = $site.Devices | Where-Object Name -eq $DeviceName
    if (-not $d) { throw "No device named $DeviceName." }
    $d.Variables = @($d.Variables) + [pscustomobject]@{ Name = $VariableName; Value = $VariableValue }
    Save-Site $site
}

# Deployments carry the application's ModelName ("ScopeId_.../Application_...") or the package's PackageID.
function Get-CMDeployment {
    param($CollectionName)
    $site = Read-Site
    $id = ($site.Collections | Where-Object Name -eq $CollectionName).CollectionID
    $site.Deployments | Where-Object { $null -eq $CollectionName -or $_.CollectionID -eq $id }
}

# The stand-in's own verb: the client of DeviceName runs the deployment of SoftwareId (a ModelName or
# PackageID) again, which it can only do when that deployment targets a collection it is a member of.
function Invoke-CMReRunDeployment {
    param([string]$DeviceName, [string]$SoftwareId)
    $site = Read-Site
    if (-not ($site.Devices | Where-Object Name -eq $DeviceName)) { throw "No device named $DeviceName." }
    $ids = ($site.Collections | Where-Object { $_.Members -contains $DeviceName }).CollectionID
    $dep = $site.Deployments | Where-Object { ($_.ModelName -eq $SoftwareId -or $_.PackageID -eq $SoftwareId) -and $ids -contains $_.CollectionID } | Select-Object -First 1
    if (-not $dep) { throw "No deployment of '$SoftwareId' reaches $DeviceName." }
    $run = [pscustomobject]@{ Computer = $DeviceName; SoftwareID = $SoftwareId; SoftwareName = $dep.SoftwareName; Time = (Get-Date).ToString('yyyy-MM-dd HH:mm:ss') }
    $site.ReRuns = @($site.ReRuns) + $run
    Save-Site $site
    $run
}

$site = Read-SiteFile
New-PSDrive -Name $site.SiteCode -PSProvider FileSystem -Root ([IO.Path]::GetTempPath()) -Description $site.SiteServer -Scope Global | Out-Null

Export-ModuleMember -Function *-CM*
