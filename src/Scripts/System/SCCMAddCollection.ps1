# Adds the computer to the collection named by -Collection as a direct member; prints #Success# when it did.
param($Site, $SiteServer, $Collection, $Computer)
try {
    Import-Module ConfigurationManager -ErrorAction Stop
    if (-not $Site -or (Get-PSDrive -Name $Site -ErrorAction SilentlyContinue).Description -ne $SiteServer) { throw "Cannot connect to site '$Site' on '$SiteServer'." }
    Set-Location "$($Site):"
    $device = Get-CMDevice -Name $Computer
    if (-not $device) { throw "$Computer is not a device of site $Site." }
    Add-CMDeviceCollectionDirectMembershipRule -CollectionName $Collection -ResourceId $device.ResourceID
    Write-Output "#Success# $Computer added to '$Collection'."
} catch { Write-Output "Error: $($_.Exception.Message)" }
