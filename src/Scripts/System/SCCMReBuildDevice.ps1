# Puts the existing computer into the build collection -InputBox1 again, so it is rebuilt.
# Rule: build collections are those whose name begins "Build"; every other device collection is a production one.
param($Site, $SiteServer, $Computer, $InputBox1)
try {
    Import-Module ConfigurationManager -ErrorAction Stop
    if (-not $Site -or (Get-PSDrive -Name $Site -ErrorAction SilentlyContinue).Description -ne $SiteServer) { throw "Cannot connect to site '$Site' on '$SiteServer'." }
    Set-Location "$($Site):"
    $device = Get-CMDevice -Name $Computer
    if (-not $device) { throw "$Computer is not a device of site $Site." }
    $c = Get-CMDeviceCollection -Name $InputBox1
    if ($InputBox1 -notlike 'Build*' -or -not $c) { throw "'$InputBox1' is not a build collection." }
    if (Get-CMDevice -CollectionId $c.CollectionID -Name $Computer) {
        Write-Output "$Computer is already in build collection '$InputBox1'; it will be rebuilt."
    } else {
        Add-CMDeviceCollectionDirectMembershipRule -CollectionName $InputBox1 -ResourceId $device.ResourceID
        Write-Output "$Computer added to build collection '$InputBox1'; it will be rebuilt."
    }
} catch { Write-Output "Error: $($_.Exception.Message)" }
