# Imports the computer as a new device with -MacAddress (a MAC, or an SMBIOS GUID by its 8-4-4-4-12 shape)
# into the build collection -InputBox1; -OU is kept as the device's OSDDomainOUName variable; -CopyPC puts the
# device also in that computer's collections.
# Rule: build collections are those whose name begins "Build"; every other device collection is a production one.
param($Site, $SiteServer, $Computer, $MacAddress, $OU, $CopyPC, $InputBox1)
try {
    Import-Module ConfigurationManager -ErrorAction Stop
    if (-not $Site -or (Get-PSDrive -Name $Site -ErrorAction SilentlyContinue).Description -ne $SiteServer) { throw "Cannot connect to site '$Site' on '$SiteServer'." }
    Set-Location "$($Site):"
    if (-not $Computer) { throw 'No computer name given.' }
    if (Get-CMDevice -Name $Computer) { throw "A device named $Computer already exists." }
    if ($InputBox1 -notlike 'Build*' -or -not (Get-CMDeviceCollection -Name $InputBox1)) { throw "'$InputBox1' is not a build collection." }
    $copy = @()
    if ($CopyPC) {
        if (-not (Get-CMDevice -Name $CopyPC)) { throw "$CopyPC (Copy PC) is not a device of site $Site." }
        $copy = Get-CMDeviceCollection | Where-Object { $_.Name -ne $InputBox1 -and (Get-CMDevice -CollectionId $_.CollectionID -Name $CopyPC) }
    }
    if ($MacAddress -match '^([0-9A-Fa-f]{2}[:-]){5}[0-9A-Fa-f]{2}$') {
        $device = Import-CMComputerInformation -CollectionName $InputBox1 -ComputerName $Computer -MacAddress ($MacAddress -replace '-', ':').ToUpper()
    } elseif ($MacAddress -match '^[0-9A-Fa-f]{8}(-[0-9A-Fa-f]{4}){3}-[0-9A-Fa-f]{12}$') {
        $device = Import-CMComputerInformation -CollectionName $InputBox1 -ComputerName $Computer -SMBiosGuid $MacAddress
    } else { throw "'$MacAddress' is neither a MAC address nor an SMBIOS GUID." }
    Write-Output "$Computer imported ($MacAddress) into build collection '$InputBox1'."
    if ($OU) {
        New-CMDeviceVariable -DeviceName $Computer -VariableName OSDDomainOUName -VariableValue $OU
        Write-Output "OU '$OU' kept with $Computer."
    }
    foreach ($c in $copy) {
        Add-CMDeviceCollectionDirectMembershipRule -CollectionName $c.Name -ResourceId $device.ResourceID
        Write-Output "$Computer added to '$($c.Name)' (copied from $CopyPC)."
    }
} catch { Write-Output "Error: $($_.Exception.Message)" }
